' Lets a user pick a classifier, edit a working copy of its values, and write that copy back to
' the database. editButton_Click copies the matching entry of the shared tableValues into
' temIndices. The drag, order, edit, add and remove handlers change only that copy, redraw it
' through updateValueList and set listchanged. saveFromTable inserts entries whose indexId is
' negative and updates the rest, copies temIndices back into tableValues, then calls
' deleteSaveIndexIds to clear references to and delete each queued id. checkCloseOK reads
' listchanged to warn before leaving with unsaved edits.
Imports System.Data.OleDb
Public Class mClassifierVForm
    Dim temTableValue As ListBox
    ''' <summary>
    ''' Working copy of the selected classifier's values. Array position matches the row in
    ''' valueList, so SelectedIndex indexes it directly; an indexId of -1 marks a value added here
    ''' and not yet saved.
    ''' </summary>
    Dim temIndices() As ClassData.tableValue.indexType
    ''' <summary>
    ''' Position in temIndices chosen by editValueButton_Click and written by enterEditButton_Click.
    ''' </summary>
    Dim editTarget As Integer
    Dim tableName As String
    ''' <summary>
    ''' Set in editButton_Click and read by deleteSaveIndexIds to choose between single-id and
    ''' comma-list cleanup; saveFromTable declares a local of the same name, so its lookup leaves
    ''' this field unchanged.
    ''' </summary>
    Dim tableType As Integer
    Dim tableNumber As Integer
    Dim tableLabel As String
    ''' <summary>
    ''' Row pressed (source) and row released (destination) during a drag in valueList; source
    ''' starts at 0.
    ''' </summary>
    Dim source As Integer
    Dim destination As Integer
    ''' <summary>
    ''' Set by every handler that changes temIndices and cleared only after a successful save;
    ''' checkCloseOK reads it.
    ''' </summary>
    Dim listchanged As Boolean = False
    '**** 200802 begin ******
    Dim tobeDeleted As New List(Of ClassData.tableValue.indexType)
    '**** 200802 end ***********


    Private Sub mClassifierVForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting hte display font and colors
        On Error GoTo ErrorHandler

        ' previousZoomSize is forced to 1 before the test, so the form is resized whenever
        ' currentZoomSize is not 1.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        ' The "--" entry at position 0 lines combo positions 1..n up with tables(1)..tables(n);
        ' editButton_Click treats 0 as nothing chosen and uses SelectedIndex directly as the index
        ' into tables.
        Me.tableCombo.Items.Add("--")
        For i = 1 To tables.Count - 1
            tableCombo.Items.Add(tables.Item(i).getTableLabel)
        Next

        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        Me.valueList.BackColor = Color.FromArgb(ixnonorColors(0))
        Me.Panel1.BackColor = Color.FromArgb(ixnonorColors(5))
        Me.tableCombo.SelectedIndex = 0
        Call displayHeading("Classifier Values")
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(editButton, "Edit the values of the Classifier selected on the right.")
        ToolTip1.SetToolTip(orderButton, "Arrange the display order of the values of the selected classifier by the IXNONOR.")
        ToolTip1.SetToolTip(tableCombo, "Select the classifier.")
        ToolTip1.SetToolTip(editValueButton, "Edit the selected Value.")
        ToolTip1.SetToolTip(enterEditButton, "Enter the edited value.")
        ToolTip1.SetToolTip(addValueButton, "Add new value for the selected Classifier.")
        ToolTip1.SetToolTip(removeSavedButton, "Remove the above selected classfier value.")
        ToolTip1.SetToolTip(saveButton, "Save the classifier values.")
        Return
ErrorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name() & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Pads the heading with dots to 61 characters, the same width updateValueList uses, so
    ''' "[Display Order]" lines up above the order numbers. For example, "Classifier Values" has 17
    ''' characters and gets 44 dots; text of 61 or more characters is not padded.
    ''' </summary>
    Private Sub displayHeading(ByVal temString As String)
        If Len(temString) < 61 Then
            temString = temString & StrDup(61 - Len(temString), ".")
        End If
        temString = temString & "[Display Order]"
        Me.Label4.Text = temString
    End Sub

    Private Sub editButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editButton.Click
        Dim index As Integer
        ' check a classifier table is selected
        On Error GoTo ErrorHandler

        If tableCombo.SelectedIndex = 0 Then
            MsgBox("Please select a classifier")
        Else
            table = tables(tableCombo.SelectedIndex)
            ' object table is set. 
            If table.getTableType = 3 Then
                MsgBox("For numeric classifiers, there are no values to be edited.")
                Exit Sub
            End If
            valueList.Items.Clear()
            ' Clearing the queue drops deletions queued for an earlier classifier that was never
            ' saved.
            tobeDeleted.Clear()
            tableName = table.ToString()
            tableLabel = table.getTableLabel
            displayHeading("Classifier: " & tableLabel)

            '  get the corresponing array of the table values.

            For i = 1 To tableValues.Count - 1
                ' The loop keeps the last matching entry; if nothing matches, index stays at its
                ' default of 0.
                If tableName = tableValues(i).getTableName() Then
                    index = i
                    tableType = tableValues(i).getTableType()
                End If
            Next i
            ' Sized to the same upper bound as the source array, then filled element by element.
            ReDim temIndices(UBound(tableValues(index).values))
            For i = 0 To UBound(tableValues(index).values)
                temIndices(i) = tableValues(index).values(i)
            Next

            Call updateValueList()
        End If
        Exit Sub
ErrorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name() & "::" & Err.Description)

    End Sub

    Private Sub updateValueList()
        valueList.Items.Clear()
        ' Each row is the name padded with dots to 61 characters, then the order in brackets; for
        ' example "Red" with order 4 becomes "Red", 58 dots and "[4]".
        For i = 0 To UBound(temIndices)
            Dim str As String
            str = temIndices(i).indexName
            If Len(str) < 61 Then
                str = (CStr(str) & StrDup(61 - Len(str), "."))
            End If
            str = str & "[" & temIndices(i).indexOrder & "]"
            valueList.Items.Add(str)
        Next
    End Sub

    Private Sub valueList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles valueList.MouseDown
        If valueList.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' Clicking selects the row under the pointer, so SelectedIndex here is the row where the
        ' drag starts.
        source = valueList.SelectedIndex
    End Sub

    ''' <summary>
    ''' Moves the entry at source to destination by shifting the entries in between one place. For
    ''' example, source 1 and destination 3 on [A,B,C,D] hold B, shift C and D up, and give
    ''' [A,C,D,B]; every indexOrder is then renumbered to its array position.
    ''' </summary>
    Private Sub valueList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles valueList.MouseUp
        Dim temIndex As ClassData.tableValue.indexType
        Dim index As Integer
        If valueList.SelectedIndex < 0 Then
            Exit Sub
        ElseIf valueList.Items.Count < 2 Then
            Exit Sub
        ElseIf source < 0 Then
            Exit Sub
        Else
            destination = valueList.SelectedIndex
            temIndex = temIndices(source)
            If source < destination Then
                For index = source To destination - 1
                    temIndices(index) = temIndices(index + 1)
                Next
                temIndices(destination) = temIndex
            ElseIf source > destination Then
                For index = source To destination + 1 Step -1
                    temIndices(index) = temIndices(index - 1)
                Next
                temIndices(destination) = temIndex
            Else
                ' Releasing on the same row changes nothing and leaves listchanged as it was.
                Exit Sub
            End If
            '          reorder display order
            For index = 0 To UBound(temIndices)
                temIndices(index).indexOrder = index
            Next
            Call updateValueList()
            listchanged = True
        End If
    End Sub

    ''' <summary>
    ''' Values with indexId 0 and 1 take orders 0 and 1; all others are sorted by name without
    ''' regard to case, numbered from 2 in that order, and the whole array is then sorted by
    ''' indexOrder. For example, [Zed(5), id 0, Apple(-1), id 1] becomes [id 0, id 1, Apple, Zed].
    ''' </summary>
    Private Sub orderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orderButton.Click
        Dim i As Integer
        Dim j As Integer
        Dim temIndex As ClassData.tableValue.indexType
        On Error GoTo ErrorHandler

        If valueList.Items.Count > 1 Then
            For i = 0 To UBound(temIndices)
                If (temIndices(i).indexId = 0) Then
                    temIndices(i).indexOrder = 0
                ElseIf (temIndices(i).indexId = 1) Then
                    temIndices(i).indexOrder = 1
                Else
                    temIndices(i).indexOrder = -999
                End If
            Next
            For i = 0 To UBound(temIndices) - 1
                For j = i + 1 To UBound(temIndices)
                    ' Only pairs in which both entries are non-system values are compared, so ids
                    ' 0 and 1 stay where they are while the other values swap past them.
                    If (temIndices(i).indexId > 1 Or temIndices(i).indexId < 0) And _
                       (temIndices(j).indexId > 1 Or temIndices(j).indexId < 0) Then
                        If UCase(CStr(temIndices(i).indexName)) > UCase(CStr(temIndices(j).indexName)) Then
                            temIndex = temIndices(i)
                            temIndices(i) = temIndices(j)
                            temIndices(j) = temIndex
                        End If
                    End If
                Next
            Next
            ' Starting at 1 means the first numbered value gets order 2, after the two system
            ' values.
            Dim index As Integer = 1
            For i = 0 To UBound(temIndices)
                If temIndices(i).indexOrder < 0 Then
                    index = index + 1
                    temIndices(i).indexOrder = index
                End If
            Next
            ' Exchange sort by indexOrder puts 0, 1, 2, ... into array positions 0, 1, 2, ..., so
            ' list rows match the display order.
            For i = 0 To UBound(temIndices) - 1
                For j = i + 1 To UBound(temIndices)
                    If temIndices(i).indexOrder > temIndices(j).indexOrder Then
                        temIndex = temIndices(i)
                        temIndices(i) = temIndices(j)
                        temIndices(j) = temIndex
                    End If
                Next
            Next

            Call updateValueList()
            MsgBox("Display Order by System Finished")
            listchanged = True
        Else
            MsgBox("No table selected or No re-order necessary.")
        End If
        Exit Sub
ErrorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub

    Private Sub editValueButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editValueButton.Click
        On Error GoTo ErrorHandler
        If valueList.SelectedIndex < 0 Then
            MsgBox("Please select a value from above first.")
        Else
            Dim temIndex As ClassData.tableValue.indexType = temIndices(valueList.SelectedIndex)
            editedValue.Text = temIndex.indexName
            editTarget = valueList.SelectedIndex()
            ' The entered text is accepted only through enterEditButton_Click, which this enables.
            enterEditButton.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub

    Private Sub enterEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enterEditButton.Click
        On Error GoTo ErrorHandler

        ' Trimmed text must have 1 to 35 characters.
        editedValue.Text = Trim(editedValue.Text)
        If Len(editedValue.Text) = 0 Then
            MsgBox("No value entered")
        ElseIf Len(editedValue.Text) > 35 Then
            MsgBox("max length not > 35")
        Else
            Dim stop_checking As Boolean = False
            Dim i As Integer = 0
            ' ...Check that the changes is not the same as another item
            While Not stop_checking And i <= UBound(temIndices)
                If editTarget <> i Then
                    If UCase(CStr(temIndices(i).indexName)) = UCase(editedValue.Text) Then
                        MsgBox("Value already existed.")
                        stop_checking = True
                        Exit Sub
                    End If
                Else
                    If UCase(CStr(temIndices(i).indexName)) = UCase(editedValue.Text) Then
                        MsgBox("No change detected")
                        stop_checking = True
                        Exit Sub
                    End If
                End If
                i = i + 1
            End While
            ' .... make change to the list box.
            temIndices(editTarget).indexName = editedValue.Text
            Call updateValueList()
            editedValue.Text = ""
            enterEditButton.Enabled = False
            listchanged = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' A non-empty valueList stands for a loaded classifier. The new value is appended with
    ''' indexOrder equal to its position and indexId -1, which makes saveFromTable insert it.
    ''' </summary>
    Private Sub addValueButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addValueButton.Click
        Dim temIndex As ClassData.tableValue.indexType
        Dim temi As Integer
        On Error GoTo ErrorHandler

        newValue.Text = Trim(newValue.Text)
        If Len(newValue.Text) = 0 Then
            MsgBox("No value detected.")
        ElseIf Len(newValue.Text) > 35 Then
            MsgBox("max Length is 35 characters.")
        ElseIf valueList.Items.Count <= 0 Then
            MsgBox("No table selected :")
        Else
            Dim stop_checking As Boolean = False
            Dim i As Integer = 0
            ' The duplicate test ignores case and covers every current entry, including unsaved
            ' ones.
            While Not stop_checking And i <= UBound(temIndices)
                If UCase(CStr(temIndices(i).indexName)) = UCase(newValue.Text) Then
                    MsgBox("Value already existed.")
                    stop_checking = True
                    Exit Sub
                End If
                i = i + 1
            End While
            ReDim Preserve temIndices(UBound(temIndices) + 1)
            temIndices(UBound(temIndices)).indexName = newValue.Text
            temIndices(UBound(temIndices)).indexOrder = UBound(temIndices)
            temIndices(UBound(temIndices)).indexId = -1
            Call updateValueList()
            newValue.Text = ""
            valueList.SelectedIndex = -1
            listchanged = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name() & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Needs the confirmation word typed in passwordText. Ids 0 and 1 are refused. Unsaved entries
    ''' (negative id) are dropped from the array only, while saved entries are also queued in
    ''' tobeDeleted for deleteSaveIndexIds at the next save.
    ''' </summary>
    Private Sub removeSavedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeSavedButton.Click
        Dim myadapter As New OleDbDataAdapter
        Dim temPassword As String
        Dim index As Integer
        On Error GoTo ErrorHandler
        '**********20080218 add password
        If valueList.SelectedIndex < 0 Then
            MsgBox("No value selected.")
            Exit Sub
        Else

            temPassword = Trim(passwordText.Text)
            If (UCase(temPassword)) <> "SURE" Then
                MsgBox("Password Incorrect. Password is: sure")
                Exit Sub
            ElseIf temIndices(valueList.SelectedIndex).indexId = 0 Or temIndices(valueList.SelectedIndex).indexId = 1 Then
                MsgBox("System defined base 2 values can only be edited, not be removed. Sorry.")
                Exit Sub
            ElseIf temIndices(valueList.SelectedIndex).indexId < 0 Then

            Else
                ' 20080218
                tobeDeleted.Add(temIndices(valueList.SelectedIndex))
            End If
            index = valueList.SelectedIndex
            valueList.Items.RemoveAt(index)
            ' Shifts later entries down one place and renumbers only those; entries before the
            ' removed row keep their orders.
            For i = index To UBound(temIndices) - 1
                temIndices(i) = temIndices(i + 1)
                temIndices(i).indexOrder = i
            Next
            ' Removing the last remaining value leaves temIndices and valueList empty, after which
            ' add and save both report that no table is selected.
            ReDim Preserve temIndices(UBound(temIndices) - 1)
            Call updateValueList()
            listchanged = True
        End If
        Exit Sub
ErrorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        Call saveFromTable()
        ' Clears the shared selection list after saving so that it is rebuilt from the new values.
        Module1.currentSelection.Items.Clear()
    End Sub

    '*************20080218 add the delection here. 
    Private Sub saveFromTable()
        Dim str As String = ""
        Dim myadapter As New OleDbDataAdapter
        On Error GoTo ErrorHandler

        If valueList.Items.Count <= 0 Then
            MsgBox("No table selected .")
        Else
            ' get the corresponding value of the table
            Dim temExist As Boolean = False
            Dim i As Integer = 0
            Dim tableType As Integer
            Dim temtable As Integer
            ' This lookup starts at 0 and stops at the first match, while editButton_Click starts
            ' at 1 and keeps the last match.
            While Not temExist And i <= tableValues.Count - 1
                If tableValues(i).getTableName = tableName Then
                    temExist = True
                    tableType = tableValues(i).getTableType
                    temtable = i
                End If
                i = i + 1
            End While
            '   When exits, record the Id
            ' 
            str = "Classifier: " & tableLabel & " values updated." & vbCrLf

            ' ***** create a list to see id no needed any more.
            Dim temIdList As New List(Of Integer)

            ' Scans saved ids in ascending order and collects unused ids below the largest into
            ' temIdList. For ids 0,1,2,5,6 the gaps are [3,4] and newId ends at 6, so new values
            ' get 3, then 4, then 7.
            myadapter.SelectCommand = New OleDbCommand("select indexId from " & tableName & " where indexId >=0 order by indexId ", con)
            Dim oledbDr As OleDbDataReader = myadapter.SelectCommand.ExecuteReader
            Dim temcount As Integer = 0
            ' Holds the largest id read; with no rows it stays 0, so the first fresh id is 1.
            Dim newId As Long
            Do While oledbDr.Read
                While oledbDr(0) > temcount
                    temIdList.Add(temcount)
                    temcount = temcount + 1
                End While
                temcount = temcount + 1
                newId = oledbDr(0)
            Loop
            oledbDr.Close()
            Dim index As Integer
            Dim temId As Integer
            For index = 0 To UBound(temIndices)
                '**** below section change id
                If temIndices(index).indexId < 0 Then
                    ' try to re-use id first then generate new id
                    If temIdList.Count > 0 Then
                        ' Taking gaps from the front reuses the smallest free id first.
                        temId = temIdList(0)
                        temIdList.RemoveAt(0)
                    Else
                        newId = newId + 1
                        temId = CInt(newId)
                    End If

                    ' Id, order and suppress are built into the SQL text; the name is passed as
                    ' the single positional ? parameter.
                    Dim myinsertcommand1 As OleDbCommand = New OleDbCommand("insert into " & tableName & _
                        " (indexId, indexName, indexOrder, suppress) " & _
                        "values (" & temId & ", ? ," & _
                        temIndices(index).indexOrder & "," & _
                        temIndices(index).suppress & ")", con)
                    myinsertcommand1.Parameters.AddWithValue("@indexName", temIndices(index).indexName)
                    myinsertcommand1.ExecuteNonQuery()
                    '***** update the temindicecs with new id.
                    temIndices(index).indexId = temId
                    ' Only inserts are listed in the log text; updates to existing values are
                    ' written without a line of their own.
                    str = str & "Added value:" & temIndices(index).indexName & vbCrLf
                Else
                    ' Existing values are rewritten by indexId with their current name, order and
                    ' suppress, whether or not they changed.
                    Dim myinsertcommand1 As OleDbCommand = New OleDbCommand("Update " & tableName & _
                        " set indexName=?, indexOrder=" & _
                        temIndices(index).indexOrder & ", suppress= " & _
                        temIndices(index).suppress & " where indexId =" & _
                        temIndices(index).indexId, con)
                    myinsertcommand1.Parameters.AddWithValue("@indexName", temIndices(index).indexName)
                    myinsertcommand1.ExecuteNonQuery()
                End If
            Next

            ' Copies the working array, including ids assigned above, back into the shared
            ' tableValues entry so other forms see the saved state.
            tableValue = tableValues(temtable)
            ' update the tableValue from the temIndices
            ReDim tableValue.values(UBound(temIndices))
            For index = 0 To UBound(temIndices)
                tableValue.values(index).indexName = temIndices(index).indexName
                tableValue.values(index).indexId = temIndices(index).indexId
                tableValue.values(index).indexOrder = temIndices(index).indexOrder
                tableValue.values(index).suppress = temIndices(index).suppress
            Next
            tableValues(temtable) = tableValue
            ' The gap scan ran before the queued rows are deleted, so an id removed in this save
            ' is not reused by an insert in the same save.
            Call deleteSaveIndexIds()

            Call logEvent(str, 0)
            MsgBox("... Changes Saved ...")
            valueList.Items.Clear()
            displayHeading("Classifier Values")
            tableCombo.SelectedIndex = 0
            ' Reloads the shared tables so the rest of the program reflects the saved values.
            mainMenuForm.loadTables()
            'reInitialize the listboxes and select main menu only and get ready for the next task

            listchanged = False

            myadapter.Dispose()
        End If
        Exit Sub
ErrorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name() & "::" & Err.Description)

    End Sub
    ''' <summary>
    ''' For each queued id, removes references to it from tIndex, deletes the row from the
    ''' classifier table and logs the removal. The tIndex column is named by replacing the first
    ''' "table" in tableName with "index", ignoring case, so "tableColor" would map to "indexColor".
    ''' </summary>
    Private Sub deleteSaveIndexIds()
        Dim myadapter As New OleDbDataAdapter
        Dim index As Integer
        Dim indexId As Integer
        On Error GoTo ErrorHandler

        For index = 0 To tobeDeleted.Count - 1
            indexId = tobeDeleted(index).indexId

            Dim temIndexName As String = Replace(tableName, "table", "index", , 1, vbTextCompare)
            Dim str As String = ""
            ' With tableType 1 the column holds one id as text, so matching rows are set to '0';
            ' other types hold a comma-wrapped list of ids.
            If tableType = 1 Then
                Dim SetID As OleDbCommand = New OleDbCommand("Update tIndex " & _
                  "set " & temIndexName & " = '0' " & _
                  " where val(" & temIndexName & ")=" & indexId, con)
                SetID.ExecuteNonQuery()
                SetID.Dispose()
            Else
                myadapter.SelectCommand = New OleDbCommand("select docid, " & temIndexName & _
                  " from tIndex where " & temIndexName & " like '%," & indexId & ",%' ", con)
                Dim dstRows As New DataSet
                myadapter.Fill(dstRows, "tIndex")

                ' The command builder supplies the update command that myadapter.Update uses to
                ' write the rebuilt lists back.
                Dim builder As OleDbCommandBuilder = New OleDbCommandBuilder(myadapter)
                For Each temrow In dstRows.Tables("tIndex").Rows
                    Dim temtemSplitedLabel() As String = Split(temrow(temIndexName), ",")
                    Dim temnewIndexString As String = ""
                    For i = 0 To UBound(temtemSplitedLabel)
                        temtemSplitedLabel(i) = Trim(temtemSplitedLabel(i))
                        ' Empty pieces from the wrapping commas are skipped, and Val compares each
                        ' piece to the id as a number.
                        If (Len(temtemSplitedLabel(i)) > 0) And Not (Val(temtemSplitedLabel(i)) = indexId) Then
                            If Len(temnewIndexString) > 0 Then
                                temnewIndexString = temnewIndexString & ","
                            End If
                            temnewIndexString = temnewIndexString & temtemSplitedLabel(i)
                        End If
                    Next i
                    ' The list keeps its wrapping commas, and a list emptied by the removal holds
                    ' "0". For example, ",3,7," with 7 removed gives ",3,", while ",7," gives ",0,".
                    If (Len(temnewIndexString) = 0) Then
                        temnewIndexString = "0"
                    End If
                    temrow(temIndexName) = "," & temnewIndexString & ","
                Next
                myadapter.Update(dstRows, "tIndex")
            End If

            ' The classifier row is deleted only after its references in tIndex have been cleared
            ' or rewritten.
            Dim updateCommand1 As OleDbCommand = New OleDbCommand("Delete from " & tableName & _
                        " where indexId = " & indexId, con)
            updateCommand1.ExecuteNonQuery()
            Call logEvent("Classifier: " & tableLabel & " with value: " & tobeDeleted(index).indexName _
                          & " removed.", 0)
            myadapter.Dispose()
        Next

        ' The queue is cleared only after every id is handled; an error jumps to the handler and
        ' leaves it intact.
        tobeDeleted.Clear()
        Exit Sub
ErrorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name() & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Returns False only when there are unsaved changes and the user answers No.
    ''' </summary>
    Public Function checkCloseOK() As Boolean
        If listchanged Then
            If MsgBox("Changes in Classifier Values not yet saved. Proceed to exit? ", MsgBoxStyle.YesNo) = vbNo Then
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub backButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backButton.Click
        If checkCloseOK() = False Then
            Exit Sub
        Else
            Me.Close()
            ' The main menu is shown only after this form has closed.
            topForm.showMainMenuForm()
        End If
    End Sub
End Class
