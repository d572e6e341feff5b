' Narrows the form's current selection of documents, either by classifier values or by how each
' document relates to one chosen document. Matches are removed from the parallel currentSelection
' and currentFiles lists. The classifier search first checks the ticked classifier controls and
' stores them in the three relevant* fields. It then turns those fields into one SQL condition and
' runs it against tIndex once for each document. The relation search compares each document with
' the one picked in currentFiles, using saved tSelection rows, a bit array from getDocIdBits, or
' both. Both searches wrap their work in fixButtons(0) and fixButtons(1), check the abort flag at
' multiples of 300 and report how many files were removed.
Partial Public Class SearchwithinForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each classifier position, the index id chosen in a single-choice classifier, or -1 when
    ''' its check box is cleared; rebuilt on each classifier search.
    ''' </summary>
    Private relevantIds() As Integer
    ''' <summary>
    ''' For each classifier position, the chosen ids of a multi-choice classifier, sorted ascending
    ''' and joined with commas (e.g. "3,5,7"), or "-1" when unchecked.
    ''' </summary>
    Private relevantBIds() As String
    ''' <summary>
    ''' Column 0 holds the lower bound and column 1 the upper bound of a numeric range. An unchecked
    ''' classifier gets the inverted pair 100000000 / -100000000, which a user can never enter
    ''' because validation rejects a first number above the second.
    ''' </summary>
    Private relevantCRanges(,) As Single

    ''' <summary>
    ''' Unchecks every classifier from position 1 upward and disables its value controls. Type 1
    ''' goes back to its first entry, type 2 is cleared and then set to its first entry, and any
    ''' other type is a two-box range whose texts are emptied.
    ''' </summary>
    Private Sub resButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resButton.Click
        Dim n, i, j As Integer

        j = 1
        n = UBound(classifierCheckBoxes)
        For i = j To n
            classifierCheckBoxes(i).Checked = False
            If tables(i).getTableType = 1 Then
                classifierValues(i).selectedIndex = 0
                classifierValues(i).enabled = False
            ElseIf tables(i).getTableType = 2 Then
                ' Setting -1 before 0 clears any earlier selections, so earlier picks do not
                ' survive the reset.
                classifierValues(i).selectedIndex = -1
                classifierValues(i).selectedIndex = 0
                classifierValues(i).enabled = False
            Else
                classifierValues(i).text = ""
                classifierValues2(i).text = ""
                classifierValues(i).enabled = False
                classifierValues2(i).enabled = False
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Checks every ticked classifier, builds one SQL condition from them, then tests each document
    ''' in the current selection against tIndex. Documents with a matching row are removed, or those
    ''' without one when removeCombo3 shows its second entry. Any validation failure shows a message
    ''' and returns before a document is touched.
    ''' </summary>
    Private Sub searchclassifierButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchclassifierButton.Click
        Dim i As Integer, n, j As Integer
        Dim bMessage As Boolean
        Dim bConditionValues As Object
        Dim bConditionTotalValue As String
        Dim bMatchClassifierIds() As Integer
        Dim bValue As Integer

        ' Any runtime error jumps to 888, which restores the buttons with fixButtons(1) and shows
        ' the form name, method name and error text.
        On Error GoTo 888

        If currentFiles.Items.Count < 1 Then
            MsgBox("No Files in Current Selection. ")
            Return
        End If

        ' ReDim throws away the previous search's values, so each relevantBIds entry starts empty
        ' and the joining loop below can spot the first id by its zero length.
        ReDim relevantIds(0 To tables.Count - 1)
        ReDim relevantBIds(0 To tables.Count - 1)
        ReDim relevantCRanges(0 To tables.Count - 1, 1)


        ' bMessage records whether at least one classifier is ticked; without one, no filter can
        ' be built.
        bMessage = False
        j = 1
        n = UBound(classifierCheckBoxes)
        Dim iTemp As Integer
        Dim k As Integer

        For i = j To n
            table = tables.Item(i)
            If table.getTableType = 1 Then
                If classifierCheckBoxes(i).Checked = False Then
                    relevantIds(i) = -1
                Else
                    bMessage = True
                    ' A ticked single-choice classifier must have an entry chosen; its list
                    ' position is mapped to the stored index id through tableValues.
                    If classifierValues(i).selectedIndex < 0 Then
                        MsgBox("No value selected for classifier:" & i & ": " & tables(i).getTableLabel)
                        Return
                    End If
                    relevantIds(i) = tableValues(i).values(classifierValues(i).SelectedIndex).indexId
                End If
            ElseIf table.getTableType = 2 Then
                If classifierCheckBoxes(i).Checked = False Then
                    relevantBIds(i) = "-1"
                Else
                    bMessage = True
                    If classifierValues(i).selectedItems.count < 1 Then
                        MsgBox("No value selected for classifier:" & i & ": " & tables(i).getTableLabel)
                        Return
                    End If
                    ' Collects the index id behind each selected list position, then sorts the ids
                    ' ascending with an exchange sort, so picking 7, 3 and 5 in any order gives 3,
                    ' 5, 7.
                    ReDim bMatchClassifierIds(classifierValues(i).SelectedItems.Count - 1)
                    For k = 0 To classifierValues(i).SelectedItems.Count - 1
                        bMatchClassifierIds(k) = tableValues(i).values(classifierValues(i).SelectedIndices(k)).indexId
                    Next

                    'Sort the selected ids
                    For k = 0 To UBound(bMatchClassifierIds) - 1
                        For iTemp = k + 1 To UBound(bMatchClassifierIds)
                            If bMatchClassifierIds(k) > bMatchClassifierIds(iTemp) Then
                                bValue = bMatchClassifierIds(k)
                                bMatchClassifierIds(k) = bMatchClassifierIds(iTemp)
                                bMatchClassifierIds(iTemp) = bValue
                            End If
                        Next
                    Next

                    ' Joins the sorted ids with commas; the first id is stored alone because the
                    ' entry is still empty, giving e.g. "3,5,7".
                    For Each bValue In bMatchClassifierIds
                        If Len(relevantBIds(i)) = 0 Then
                            relevantBIds(i) = bValue
                        Else
                            relevantBIds(i) = relevantBIds(i) & "," & bValue
                        End If
                    Next
                End If
            Else
                If classifierCheckBoxes(i).Checked = False Then
                    relevantCRanges(i, 0) = 100000000.0
                    relevantCRanges(i, 1) = -100000000.0
                Else
                    bMessage = True
                    ' A range classifier needs both boxes filled with numbers and the first not
                    ' above the second. For example, 5 and 2 is rejected, while 2 and 5 is stored
                    ' as bounds 2 and 5.
                    If Len(Trim(classifierValues(i).text)) = 0 Or Len(Trim(classifierValues2(i).text)) = 0 Then
                        MsgBox("Range values empty for classifier:" & i & ": " & tables(i).getTableLabel)
                        Return
                    End If
                    If Not IsNumeric(classifierValues(i).text) Or Not IsNumeric(classifierValues2(i).text) Then
                        MsgBox("Not numeric values detected for classifier:" & i & ": " & tables(i).getTableLabel)
                        Return
                    End If
                    If Val(classifierValues(i).text) > Val(classifierValues2(i).text) Then
                        MsgBox("Error in Range (1st number > 2nd number) detected for classifier:" & i & ": " & tables(i).getTableLabel)
                        Return
                    End If
                    relevantCRanges(i, 0) = Val(classifierValues(i).Text)
                    relevantCRanges(i, 1) = Val(classifierValues2(i).Text)
                End If
            End If
        Next i
        If bMessage = False Then
            MsgBox("At least one relevant classifier needed.")
            Return
        End If

        Dim sqlCommand As String
        Dim sqlClassifier As String
        Dim sqlClassifier2 As String
        Dim sqlRelevantRangeClassifier As String
        Dim fieldName As String

        sqlCommand = ""
        sqlClassifier = ""
        sqlClassifier2 = ""
        sqlRelevantRangeClassifier = ""

        j = 1
        n = UBound(classifierCheckBoxes)
        For i = j To n
            ' Second pass: each active classifier becomes a condition on its own tIndex field,
            ' collected by kind into three strings that are joined with "and" further down.
            fieldName = tableValues(i).getFieldName
            If tableValues(i).getTableType = 1 Then
                If relevantIds(i) > -1 Then
                    If Len(sqlClassifier) > 0 Then
                        sqlClassifier = sqlClassifier & " and "
                    End If
                    ' Single-choice test, e.g. id 12 on field F gives " val(F) = 12"; several such
                    ' tests are chained with "and".
                    sqlClassifier = sqlClassifier & " val(" & fieldName & ") = " & relevantIds(i)
                End If
            ElseIf tableValues(i).getTableType = 2 Then
                ' An unticked multi-choice classifier still holds "-1" from the first pass.
                If relevantBIds(i) > -1 Then
                    If Len(sqlClassifier2) > 0 Then
                        sqlClassifier2 = sqlClassifier2 & " and "
                    End If
                    Dim bTempIds() As String
                    ' Each stored id becomes a like test with the id wrapped in commas, so for id
                    ' 3 a field containing ",13," does not match. The tests are joined with "or"
                    ' when classifierOrCombos shows its first entry, and with "and" otherwise.
                    bTempIds = Split(relevantBIds(i), ",")
                    ' sqlCommand serves here as scratch text for one classifier; it is rebuilt
                    ' from the three parts before the query.
                    sqlCommand = ""
                    For k = 0 To UBound(bTempIds)
                        If k > 0 Then
                            If classifierOrCombos(i).SelectedIndex = 0 Then
                                sqlCommand = sqlCommand & " or "
                            Else
                                sqlCommand = sqlCommand & " and "
                            End If
                        End If
                        sqlCommand = sqlCommand & " " & fieldName & " like '%," & bTempIds(k) & ",%'"
                    Next
                    ' The parentheses stop one classifier's "or" terms from mixing with the "and"
                    ' that joins it to the other conditions and to the docId test.
                    sqlClassifier2 = sqlClassifier2 & "(" & sqlCommand & ")"
                End If
            Else
                ' Skips classifiers that still hold the unchecked pair; a range of 2 to 5 on field
                ' F becomes " ( val(F) >= 2 and val(F) <=5)".
                If Not (relevantCRanges(i, 0) = 100000000.0 And relevantCRanges(i, 1) = -100000000.0) Then
                    If Len(sqlRelevantRangeClassifier) > 0 Then
                        sqlRelevantRangeClassifier = sqlRelevantRangeClassifier & " and "
                    End If
                    sqlRelevantRangeClassifier = sqlRelevantRangeClassifier _
                      & " ( val(" _
                      & fieldName & ") >= " _
                      & relevantCRanges(i, 0) & " and val(" _
                      & fieldName & ") <=" _
                      & relevantCRanges(i, 1) & ")"
                End If
            End If
        Next i

        Dim currentRemain, currentTrue, currentRemoved As Integer
        Dim oleAdapter As New OleDb.OleDbDataAdapter
        Dim rowIndex As Integer
        Dim addCurrent As Boolean

        currentRemain = 0
        currentTrue = 0
        currentRemoved = 0
        'init the messages 
        On Error GoTo 888
        ' Shows progress and processes pending events so the form repaints before the slow
        ' per-document loop.
        messageLabel.Visible = True
        messageLabel.Text = "Searching ..."
        Application.DoEvents()


        ' Joins the three parts with "and", placing the connector only between parts that are not
        ' empty.
        sqlCommand = sqlClassifier
        If Len(sqlCommand) > 0 And Len(sqlClassifier2) > 0 Then
            sqlCommand = sqlCommand & " and "
        End If
        sqlCommand = sqlCommand & sqlClassifier2

        If Len(sqlCommand) > 0 And Len(sqlRelevantRangeClassifier) > 0 Then
            sqlCommand = sqlCommand & " and "
        End If
        sqlCommand = sqlCommand & sqlRelevantRangeClassifier
        ' fixButtons(0) here is paired with fixButtons(1) on both the normal exit and the error
        ' exit.
        Call fixButtons(0)
        i = 0
        addCurrent = True
        currentRemoved = 0

        ' currentSelection and currentFiles are parallel lists, so both drop the same index. After
        ' a removal, i stays put because the next item has moved into that slot.
        Do While i <= (currentFiles.Items.Count - 1)
            doc = currentSelection.Items(i)

            ' One query per document: the classifier condition plus this document's docId; any
            ' returned row counts as a match.
            oleAdapter.SelectCommand = New OleDb.OleDbCommand("select * from tIndex where " & sqlCommand & " and docId =" & doc.getDocId, con)
            Dim dataSetA As New DataSet
            oleAdapter.Fill(dataSetA, "tIndex")
            If dataSetA.Tables("tIndex").Rows.Count > 0 Then
                addCurrent = True
            Else
                addCurrent = False
            End If
            oleAdapter.SelectCommand.Dispose()
            dataSetA.Dispose()

            ' The second entry of removeCombo3 inverts the test, so documents without a matching
            ' row are removed instead.
            If removeCombo3.SelectedIndex = 1 Then
                addCurrent = Not addCurrent
            End If

            If addCurrent = True Then
                currentRemoved = currentRemoved + 1
                currentSelection.Items.RemoveAt(i)
                currentFiles.Items.RemoveAt(i)
            Else
                i = i + 1
            End If

            ' Runs whenever i is a multiple of 300, including repeatedly while removals hold it at
            ' one value such as 0. It checks the abort flag and refreshes the progress text.
            If (i Mod 300) = 0 Then
                If abort = True Then
                    Exit Do
                Else
                    messageLabel.Text = "Searching ... " & i
                    Application.DoEvents()
                End If
            End If
        Loop

666:
        ' Reached when the loop finishes or is aborted; reports how many documents were dropped.
        Call fixButtons(1)
        MsgBox("Number of Files removed: " & currentRemoved)

        Exit Sub

888:
        Call fixButtons(1)
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Removes documents related to the one selected in currentFiles (the right document), or
    ''' unrelated ones when removeCombo4 shows its second entry. relateCombo entry 1 uses saved
    ''' tSelection rows, entry 0 uses the bit array, and entry 2 runs both in turn, the second pass
    ''' working on what the first left. The right document itself is never removed.
    ''' </summary>
    Private Sub relateSearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles relateSearchButton.Click
        Dim oleAdapter As New OleDb.OleDbDataAdapter
        Dim numberRemove As Integer


        On Error GoTo 888

        'Get the relevant data.
        If currentFiles.Items.Count < 1 Then
            MsgBox("No file in Current Selection. ")
            Return
        End If

        If currentFiles.SelectedIndex < 0 Then
            MsgBox("No file on the right selected. ")
            Return
        End If

        doc = currentSelection.Items(currentFiles.SelectedIndex)
        Dim rightId As Long
        rightId = doc.getDocId
        Dim rightIdS As String

        ' Wrapping the id in commas makes the InStr tests match whole ids only, e.g. ",12," is not
        ' found in ",112,5,".
        rightIdS = "," & rightId & ","

        Dim rowIndex As Integer
        Dim bIsRightSelected As Boolean
        Dim currentRemove As Boolean
        Dim rightSelected As String
        Dim bIsCurrent As Boolean
        Dim selectionIndex As Integer
        Dim dataRowS As DataRow

        numberRemove = 0
        Call fixButtons(0)
        If relateCombo.SelectedIndex = 1 Or relateCombo.SelectedIndex = 2 Then

            ' Loads every saved selection of the current user once; the same rows are searched for
            ' each document in the loop.
            oleAdapter.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM tSelection where userId = " & userId, con)
            Dim dataSetA As New DataSet
            oleAdapter.Fill(dataSetA, "tSelection")

            rowIndex = 0
            Do While rowIndex <= (currentFiles.Items.Count - 1)

                doc2 = currentSelection.Items(rowIndex)
                Dim currentId As Long

                currentId = doc2.getDocId
                Dim currentIdS As String
                currentIdS = "," & currentId & ","

                If rightId <> currentId Then

                    bIsRightSelected = False
                    selectionIndex = 0
                    ' Scans rows until one holds both ids, so a document counts as related only
                    ' when both ids share a row. Rows whose selection text has no comma are
                    ' skipped.
                    Do While selectionIndex <= (dataSetA.Tables("tSelection").Rows.Count - 1) And Not bIsRightSelected
                        dataRowS = dataSetA.Tables("tSelection").Rows(selectionIndex)
                        If InStr(dataRowS.Item("selection"), ",") > 0 Then
                            'past out if we have right and  current in the same selection
                            rightSelected = "," & dataRowS.Item("selection") & ","
                            ' The row text has commas added at both ends, so its first and last
                            ' ids also match the comma-wrapped search strings.
                            If InStr(rightSelected, rightIdS) > 0 And InStr(rightSelected, currentIdS) > 0 Then
                                bIsRightSelected = True
                            Else
                                bIsRightSelected = False
                            End If
                        End If
                        selectionIndex = selectionIndex + 1
                    Loop

                    If removeCombo4.SelectedIndex = 1 Then
                        bIsRightSelected = Not bIsRightSelected
                    End If

                    ' rowIndex moves forward only when the item stays, keeping the two parallel
                    ' lists aligned after a removal.
                    If bIsRightSelected = True Then
                        currentRemove = True
                        currentSelection.Items.RemoveAt(rowIndex)
                        currentFiles.Items.RemoveAt(rowIndex)
                        numberRemove = numberRemove + 1
                    Else
                        rowIndex = rowIndex + 1
                    End If
                Else
                    rowIndex = rowIndex + 1
                End If

                ' On abort this jumps straight to the summary at 666, skipping the bit-array pass
                ' even when relateCombo asked for both.
                If (rowIndex Mod 300) = 0 Then
                    If abort = True Then
                        GoTo 666
                    Else
                        messageLabel.Text = "Searching ..." & rowIndex
                        Application.DoEvents()
                    End If
                End If
            Loop

            dataSetA.Dispose()
            oleAdapter.SelectCommand.Dispose()
        End If

        Dim rightSelected3 As Object
        rightSelected3 = "," & rightId & ","

        If relateCombo.SelectedIndex = 0 Or relateCombo.SelectedIndex = 2 Then

            Dim currentSelected As Boolean

            Dim bits As BitArray
            ' The bit array is read as one bit per docId: a set bit at a document's id marks it as
            ' related to the right document.
            bits = getDocIdBits(rightId)


            rowIndex = 0
            Do While rowIndex <= (currentFiles.Items.Count - 1)

                doc2 = currentSelection.Items(rowIndex)
                Dim currentId As Long

                If doc2.getDocId <> rightId Then
                    ' Ids past the array's last position count as unrelated, which also avoids
                    ' indexing beyond its end.
                    If doc2.getDocId > (bits.Length - 1) Then
                        currentSelected = False
                    Else
                        If bits(doc2.getDocId) = True Then
                            currentSelected = True
                        Else
                            currentSelected = False
                        End If
                    End If

                    ' As in the first pass, the second entry of removeCombo4 removes unrelated
                    ' documents instead.
                    If removeCombo4.SelectedIndex = 1 Then
                        currentSelected = Not currentSelected
                    End If

                    If currentSelected = True Then
                        currentRemove = True
                        currentSelection.Items.RemoveAt(rowIndex)
                        currentFiles.Items.RemoveAt(rowIndex)
                        numberRemove = numberRemove + 1
                    Else
                        rowIndex = rowIndex + 1
                    End If
                Else
                    rowIndex = rowIndex + 1
                End If

                ' Abort here only ends this loop; the summary below still runs.
                If (rowIndex Mod 300) = 0 Then
                    If abort = True Then
                        Exit Do
                    Else
                        messageLabel.Text = "Searching ..." & rowIndex
                        Application.DoEvents()
                    End If
                End If
            Loop
        End If

666:
        ' Shared end point for normal completion and for abort from either pass; numberRemove adds
        ' up removals from both passes.
        Call fixButtons(1)
        MsgBox("Number of Files removed: " & numberRemove)
        Return

888:

        Call fixButtons(1)
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Empties only the content text box; resButton resets the classifier controls separately.
    ''' </summary>
    Private Sub clearCButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearCButton.Click
        contentText.Text = ""
    End Sub
End Class
