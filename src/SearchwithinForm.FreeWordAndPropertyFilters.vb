' Narrows the current selection of documents by removing entries that match one of three nested
' searches: stored keywords, free words in the file name or abstract, or date and size limits. The
' selection is held in two parallel lists, currentFiles and currentSelection. Each search handler
' walks them with the same loop, asks a predicate whether the document matches, may invert the
' answer through a remove combo, and removes both entries together so the lists stay aligned.
' initialiseLabels builds the classifier controls at run time and wires shared click handlers that
' recover a classifier index from each control's name. fixButtons(0) is called before each search
' loop and fixButtons(1) after it.
Partial Public Class SearchwithinForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parallel arrays filled by initialiseLabelsSub and indexed by classifier number; the handlers
    ''' here only use slots from 1 upward. Elements are Object, so the lowercase .enabled calls on
    ''' them are late-bound.
    ''' </summary>
    Dim classifierValues() As Object
    Dim classifierValues2() As Object
    Dim classifierCheckBoxes() As CheckBox
    Dim classifierExpands() As Button
    Dim classifierOrCombos() As ComboBox

    Private Sub searchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchButton.Click
        Dim ad As New OleDb.OleDbDataAdapter
        On Error GoTo 888
        ' currentFiles and currentSelection must hold the same documents in the same order,
        ' because the loop counts one list but reads documents from the other.
        If currentFiles.Items.Count < 1 Then
            MsgBox("No Files in current selection. No nested search applicable.")
            Exit Sub
        End If
        If Len(searchWordText.Text) < 1 Then
            MsgBox("No research entered")
            Exit Sub
        End If
        fixButtons(0)
        Dim allFiles(0) As String
        Dim docIds As String = ""
        Dim words() As String
        ' Keywords are separated by a semicolon followed by Chr(30), the ASCII record separator,
        ' so a single keyword gives a one-element array.
        words = Split(searchWordText.Text, ";" & Chr(30))
        Dim i As Integer
        For i = 0 To UBound(words)
            ad.SelectCommand = New OleDb.OleDbCommand("select * from tkeywords where keyword=? ", con)
            ad.SelectCommand.Parameters.AddWithValue("@keyword", words(i))
            Dim ds As New DataSet
            ad.Fill(ds, "tKeywords")
            ' A keyword with no row in tkeywords makes Rows(0) raise, which jumps to 888, restores
            ' the buttons and shows the error; no file is removed in that case.
            Dim row As DataRow = ds.Tables("tKeywords").Rows(0)
            docIds = row("docIds")
            If row("overflow") = 1 Then
                docIds = docIds & getOverflows(row("keywordId"))
            End If
            ' Slot 0 of allFiles stays empty, which is why both matching loops below start j at 1.
            ReDim Preserve allFiles(UBound(allFiles) + 1)
            allFiles(UBound(allFiles)) = docIds
            ds.Dispose()
            ad.SelectCommand.Dispose()
        Next
        Dim removed As Integer = 0
        Dim index As Integer = 0
        Dim sat As Boolean = True
        Dim j As Integer
        ' The index only advances when the current entry is kept, because RemoveAt shifts the next
        ' entry into the same position.
        Do While index <= currentFiles.Items.Count - 1
            doc = currentSelection.Items(index)
            ' Combo index 1 means a document matches if any keyword's id list contains it;
            ' otherwise it must appear in every list. A hit needs the id wrapped in commas, so
            ' with the list ",12,45," id 45 matches but id 4 does not.
            If andorCombo1.SelectedIndex = 1 Then
                sat = False
                j = 1
                Do While j <= UBound(allFiles) And Not sat
                    If InStr(allFiles(j), "," & doc.getDocId() & ",") > 0 Then
                        sat = True
                    End If
                    j = j + 1
                Loop
            Else
                sat = True
                j = 1
                Do While j <= UBound(allFiles) And sat
                    If InStr(allFiles(j), "," & doc.getDocId() & ",") > 0 Then
                    Else
                        sat = False
                    End If
                    j = j + 1
                Loop
            End If
            ' With remove combo index 1 the test is inverted, so matching documents are kept and
            ' all the others are removed.
            If removeCombo1.SelectedIndex = 1 Then
                sat = Not sat
            End If
            If sat Then
                removed = removed + 1
                currentSelection.Items.RemoveAt(index)
                currentFiles.Items.RemoveAt(index)
            Else
                index = index + 1
            End If
            ' Progress and abort are checked every 300 positions; while removals keep the index at
            ' 0 this runs on every pass. DoEvents lets other events run so that the abort flag can
            ' change mid-search.
            If index Mod 300 = 0 Then
                ' Leaving the loop falls through to 666, so the count removed so far is still
                ' reported.
                If abort Then Exit Do
                messageLabel.Text = " Searching ..." & index
                Application.DoEvents()
            End If
        Loop
666:
        fixButtons(1)
        MsgBox("Number of files removed: " & removed)
        Exit Sub
888:
        fixButtons(1)
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    Private Sub clearfButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearfButton.Click
        freeKeyText.Text = ""
    End Sub
    Private Sub sizeCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sizeCheck.Click
        If sizeCheck.Checked Then
            sizeCombo1.Enabled = True
            sizeCombo2.Enabled = True
        Else
            sizeCombo1.Enabled = False
            sizeCombo2.Enabled = False
        End If
    End Sub
    Private Sub cDateCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cDateCheck.Click
        If cDateCheck.Checked Then
            cDateCombo1.Enabled = True
            cDateText2.Enabled = True
            DateTimePicker1.Enabled = True
        Else
            cDateCombo1.Enabled = False
            cDateText2.Enabled = False
            DateTimePicker1.Enabled = False
        End If
    End Sub
    Private Sub lMDCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lMDCheck.Click
        If lMDCheck.Checked Then
            lMDCombo1.Enabled = True
            lMDText2.Enabled = True
            DateTimePicker2.Enabled = True
        Else
            lMDCombo1.Enabled = False
            lMDText2.Enabled = False
            DateTimePicker2.Enabled = False
        End If
    End Sub
    Private Sub lADCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lADCheck.Click
        If lADCheck.Checked Then
            lADCombo1.Enabled = True
            lADText2.Enabled = True
            DateTimePicker3.Enabled = True
        Else
            lADCombo1.Enabled = False
            lADText2.Enabled = False
            DateTimePicker3.Enabled = False
        End If
    End Sub
    Private Sub DateTimePicker1_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.CloseUp
        Dim today As Date = DateTimePicker1.Value
        ' Writes the picked day as text through convertDate into the box that search2BButton
        ' validates with correctDate and fitsize compares. The other two pickers do the same for
        ' their own boxes.
        cDateText2.Text = datetimeObject.convertDate(today.Year, today.Month, today.Day)
    End Sub
    Private Sub DateTimePicker2_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.CloseUp
        Dim today As Date = DateTimePicker2.Value
        lMDText2.Text = datetimeObject.convertDate(today.Year, today.Month, today.Day)
    End Sub
    Private Sub DateTimePicker3_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker3.CloseUp
        Dim today As Date = DateTimePicker3.Value
        lADText2.Text = datetimeObject.convertDate(today.Year, today.Month, today.Day)
    End Sub
    Private Sub search2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles search2Button.Click
        On Error GoTo 888
        Dim freeTextWords() As String
        If currentFiles.Items.Count < 1 Then
            MsgBox("No Files in current selection. No nested search applicable.")
            Exit Sub
        End If
        ' Normalises the free text before it is split: line breaks become spaces, the ends are
        ' trimmed, and double spaces are collapsed until none remain. satisFile then splits the
        ' same text on single spaces.
        freeKeyText.Text = Replace(freeKeyText.Text, vbCrLf, " ")
        freeKeyText.Text = Trim(freeKeyText.Text)
        Do While InStr(freeKeyText.Text, "  ", vbBinaryCompare) > 0
            freeKeyText.Text = Replace(freeKeyText.Text, "  ", " ")
        Loop
        Dim i As Integer
        freeTextWords = Split(freeKeyText.Text, " ")
        ' Empty input still yields one empty word of length 0, so it is rejected here, as is any
        ' text with a word shorter than 3 characters, e.g. "ab cd".
        For i = 0 To UBound(freeTextWords)
            If Len(freeTextWords(i)) < 3 Then
                MsgBox("At least 3 characters in each free text word required.")
                Exit Sub
            End If
        Next
        Dim removed As Integer = 0
        Dim index As Integer = 0
        Dim sat As Boolean = True
        fixButtons(0)
        Do While index <= currentFiles.Items.Count - 1
            doc = currentSelection.Items(index)
            sat = satisFile(doc)
            If removeCombo2.SelectedIndex = 1 Then
                sat = Not sat
            End If
            If sat Then
                removed = removed + 1
                currentSelection.Items.RemoveAt(index)
                currentFiles.Items.RemoveAt(index)
            Else
                index = index + 1
            End If
            If index Mod 300 = 0 Then
                ' Unlike the other searches, abort jumps straight to 666, which skips adding the
                ' text to the freeWords history.
                If abort Then GoTo 666
                messageLabel.Text = "Searching ... " & index
                Application.DoEvents()
            End If
        Loop
        If Len(freeKeyText.Text) > 0 Then
            ' The search text is added to the history only once, using an exact string match.
            If freeWords.FindStringExact(freeKeyText.Text) < 0 Then
                freeWords.Items.Add(freeKeyText.Text)
            End If
        End If
666:
        fixButtons(1)
        MsgBox("Number of file Names removed: " & removed)
        Exit Sub
888:
        fixButtons(1)
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Returns True when the document's indexed text contains the free words. It is matched
    ''' case-insensitively by substring, so "port" matches "Report.txt". On any error it shows a
    ''' message and returns False, the function's default value.
    ''' </summary>
    Private Function satisFile(ByVal doc As ClassData.fileClassFileName) As Boolean
        Dim ad As New OleDb.OleDbDataAdapter
        Dim target As String = ""
        On Error GoTo 888
        Dim docId As Long = doc.getDocId()
        Dim reader As OleDb.OleDbDataReader
        If Len(freeKeyText.Text) > 2 Then
            ' The docId comes from the document object as a Long and is joined directly into the
            ' SQL text.
            ad.SelectCommand = New OleDb.OleDbCommand("select * from tIndex where docId =" & docId, con)
            reader = ad.SelectCommand.ExecuteReader()
            Dim matchFile() As String
            ' With no tIndex row, target stays empty, so no word can match and both the AND and OR
            ' branches return False.
            If reader.HasRows Then
                reader.Read()
                target = ""
                If filenameCheck.Checked Then
                    target = reader("fileFullName")
                    ' When pathCheck is checked, only the part after the last backslash is
                    ' searched, e.g. "C:\docs\report.txt" gives "report.txt".
                    If pathCheck.Checked Then
                        matchFile = Split(target, "\")
                        target = matchFile(UBound(matchFile))
                    End If
                End If
                If abstractCheck.Checked Then
                    ' The abstract is appended after a space, so a word cannot match across the
                    ' end of the file name and the start of the abstract.
                    target = target & " " & reader("abstract")
                End If
            End If
            reader.Close()
            Dim wordFiles() As String
            wordFiles = Split(freeKeyText.Text, " ")
            ' Combo index 0 requires every word to occur in target and returns False at the first
            ' word that is missing. Any other index falls to the loop below, which returns True at
            ' the first word found.
            If andOrCombo2.SelectedIndex = 0 Then ' and 
                satisFile = True
                Dim i As Integer
                For i = 0 To UBound(wordFiles)
                    If InStr(UCase(target), UCase(wordFiles(i))) > 0 Then
                    Else
                        Return False
                    End If
                Next
                Return True
            End If
            Dim j As Integer
            For j = 0 To UBound(wordFiles)
                If InStr(UCase(target), UCase(wordFiles(j))) > 0 Then
                    Return True
                End If
            Next
            Return False
        End If
        reader = Nothing
        ad.SelectCommand.Dispose()
        Exit Function
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Function
    Private Sub search2BButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles search2BButton.Click
        Dim banner As Boolean = False
        Dim removed As Integer = 0
        On Error GoTo 888
        If currentFiles.Items.Count < 1 Then
            MsgBox("No Files in current selection. No nested search applicable.")
            Exit Sub
        End If
        ' At least one of the four criteria must be checked, and each checked date must pass
        ' correctDate before any file is touched.
        If cDateCheck.Checked Then
            banner = True
        End If
        If sizeCheck.Checked Then
            banner = True
        End If
        If lMDCheck.Checked Then
            banner = True
        End If
        If lADCheck.Checked Then
            banner = True
        End If
        If Not banner Then
            MsgBox("Please specify at least 1 search criterion.")
            Exit Sub
        End If
        If lMDCheck.Checked And Not datetimeObject.correctDate(lMDText2.Text) Then
            MsgBox("Invalid Last Modified date.")
            Exit Sub
        End If
        If cDateCheck.Checked And Not datetimeObject.correctDate(cDateText2.Text) Then
            MsgBox("Invalid Created date.")
            Exit Sub
        End If
        If lADCheck.Checked And Not datetimeObject.correctDate(lADText2.Text) Then
            MsgBox("Invalid Last Accessed date.")
            Exit Sub
        End If
        ' A size limit needs a selected size item, because fitsize multiplies that item by 1024.
        If sizeCheck.Checked And sizeCombo2.SelectedIndex < 0 Then
            MsgBox("File Size not selected.")
            Exit Sub
        End If
        Dim index As Integer = 0
        Dim sat As Boolean = True
        fixButtons(0)
        Do While index <= currentFiles.Items.Count - 1
            doc = currentSelection.Items(index)
            ' fitsize reads the file on disk when realTimeCheck is checked and the stored values
            ' otherwise. Its True result means removal unless removeCombo2b inverts it.
            sat = fitsize(doc, realTimeCheck.Checked)
            If removeCombo2b.SelectedIndex = 1 Then
                sat = Not sat
            End If
            If sat Then
                removed = removed + 1
                currentSelection.Items.RemoveAt(index)
                currentFiles.Items.RemoveAt(index)
            Else
                index = index + 1
            End If
            If index Mod 300 = 0 Then
                If abort Then Exit Do
                messageLabel.Text = "Searching ... " & index
                Application.DoEvents()
            End If

        Loop
666:
        fixButtons(1)
        MsgBox("Number of file names removed: " & removed)
        Exit Sub
888:
        fixButtons(1)
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)

    End Sub
    ''' <summary>
    ''' Returns True only when the file passes every checked date and size limit, starting from True
    ''' and returning False at the first limit it fails. On an error it shows a message and returns
    ''' False.
    ''' </summary>
    Private Function fitsize(ByVal fileName As ClassData.fileClassFileName, ByVal realTime As Boolean) As Boolean
        fitsize = True
        On Error GoTo 888
        Dim creationTime As Double
        Dim lastWriteTime As Double
        Dim lastAccessTime As Double
        Dim sizeOfFile As Double
        Dim tempCD As Date
        Dim tempWD As Date
        Dim tempAD As Date
        If realTime Then
            ' In real-time mode the stored name is joined to ixnonorFilesDir. A file that is not
            ' there returns False, so it is kept unless the remove combo inverts the test.
            Dim fileInQuestionFullName As String = ixnonorFilesDir & fileName.getFileFullName
            If IO.File.Exists(fileInQuestionFullName) Then
                Dim SInfo As New System.IO.FileInfo(fileInQuestionFullName)
                tempCD = SInfo.CreationTime
                creationTime = datetimeObject.convertDateTime(tempCD.Year, tempCD.Month, tempCD.Day, tempCD.Hour, tempCD.Minute, tempCD.Second)
                tempWD = SInfo.LastWriteTime()
                lastWriteTime = datetimeObject.convertDateTime(tempWD.Year, tempWD.Month, tempWD.Day, tempWD.Hour, tempWD.Minute, tempWD.Second)
                tempAD = SInfo.LastAccessTime
                lastAccessTime = datetimeObject.convertDateTime(tempAD.Year, tempAD.Month, tempAD.Day, tempAD.Hour, tempAD.Minute, tempAD.Second)
                sizeOfFile = SInfo.Length
            Else
                Return False
            End If
        Else
            ' Stored mode reads only the three times here; the size is read later, and only when
            ' the size check is on.
            creationTime = fileName.getCreationTime()
            lastWriteTime = fileName.getlastWriteTime()
            lastAccessTime = fileName.getlastAccessTime()
        End If
        If cDateCheck.Checked Then
            ' Combo index 0 keeps as a match only times before the limit; any other index keeps
            ' times at or after it. The limit is the date text followed by six zeros, converted to
            ' a number for the comparison, so text "N" becomes the number N000000.
            If cDateCombo1.SelectedIndex = 0 Then
                If creationTime >= (cDateText2.Text & "000000") Then
                    Return False
                End If
            Else
                If creationTime < cDateText2.Text & "000000" Then
                    Return False
                End If
            End If
        End If
        If lMDCheck.Checked Then
            If lMDCombo1.SelectedIndex = 0 Then
                If lastWriteTime >= (lMDText2.Text & "000000") Then
                    Return False
                End If
            Else
                If lastWriteTime < lMDText2.Text & "000000" Then
                    Return False
                End If
            End If
        End If
        If lADCheck.Checked Then
            If lADCombo1.SelectedIndex = 0 Then
                If lastAccessTime >= (lADText2.Text & "000000") Then
                    Return False
                End If
            Else
                If lastAccessTime < lADText2.Text & "000000" Then
                    Return False
                End If
            End If
        End If
        If sizeCheck.Checked Then
            If Not realTime Then sizeOfFile = CDbl(fileName.getlength())
            If sizeCombo1.SelectedIndex = 0 Then
                ' The selected size item counts in units of 1024 bytes, so an item "100" sets a
                ' limit of 102400 bytes. Index 0 needs a smaller file; any other index needs one
                ' at least that large.
                If sizeOfFile >= sizeCombo2.SelectedItem.ToString * 1024 Then
                    Return False
                End If
            Else
                If sizeOfFile < sizeCombo2.SelectedItem.ToString * 1024 Then
                    Return False
                End If
            End If
        End If
        Exit Function
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
        fitsize = False
    End Function
    Private Sub previousButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles previousButton.Click
        ' Points the shared freeWordsForm at the free-text box so a word picked from the history
        ' goes there. Close is called after the modal dialog returns.
        freeWordsForm.setTextBox(freeKeyText)
        freeWordsForm.ShowDialog()
        freeWordsForm.Close()
    End Sub
    Private Sub previousButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles previous2Button.Click
        ' Same as above but targets contentText, so both buttons share one dialog instance.
        freeWordsForm.setTextBox(contentText)
        freeWordsForm.ShowDialog()
        freeWordsForm.Close()
    End Sub
    Private Sub allcheckBoxes_click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As CheckBox = CType(sender, CheckBox) 'cast sender back to a CheckBox
        ' The index comes from the characters of the checkbox name from position 10 on, read by
        ' Val, so a name made of a nine-character prefix plus "7" gives 7. Names must follow that
        ' pattern for the right classifier to react.
        Dim index As Integer = Val(Mid(c.Name, 10)) 'extract the index based on the name
        ' Sets the form-level table to this classifier's table. Type 3 also toggles the second
        ' value control, and type 2 toggles the expand button and the or-combo.
        table = tables(index)
        If classifierCheckBoxes(index).Checked Then
            classifierValues(index).enabled = True
            If table.getTableType = 3 Then
                classifierValues2(index).enabled = True
            End If
            If tables(index).getTableType = 2 Then
                classifierExpands(index).Enabled = True
                classifierOrCombos(index).Enabled = True
            End If
        Else
            classifierValues(index).enabled = False
            If table.getTableType = 3 Then
                classifierValues2(index).enabled = False
            End If
            If tables(index).getTableType = 2 Then
                classifierExpands(index).Enabled = False
                classifierOrCombos(index).Enabled = False
            End If
        End If
    End Sub
    Public Sub initialiseLabels()
        ' Initialises the classifier value or combos array acc to number of user classifiers and their names.
        ' does the same for the checkboxes and the labels
        On Error GoTo 888
        Call initialiseLabelsSub(classifiercheckBox, classifierValueCombo, ListBox1, classifyPanel, classifierCheckBoxes,
                   classifierValues, classifierValues2, toLabel, classifierExpands, classifierOrCombos)
        Dim i As Integer
        ' Slot 0 gets no handlers. Each call adds handlers again, so running this more than once
        ' makes one click run the handler more than once.
        For i = 1 To UBound(classifierCheckBoxes)
            AddHandler classifierCheckBoxes(i).Click, AddressOf allcheckBoxes_click
            ' Only some classifiers have an expand button, so empty slots are skipped.
            If Not classifierExpands(i) Is Nothing Then
                AddHandler classifierExpands(i).Click, AddressOf expandButtonClickHandler
            End If
        Next
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    Private Sub expandButtonClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedButton As Button = DirectCast(sender, Button)
        ' Removes only the first "EButton" from the button name, and Val reads the rest, so
        ' "EButton4" gives index 4.
        Dim tag As String = Replace(clickedButton.Name, "EButton", "", , , 1)
        Dim index As Integer = Val(tag)
        ' Passes that classifier's value control and its checkbox caption to the shared
        ' expandListForm, then shows it modally.
        expandListForm.setListBox(classifierValues(index), classifierCheckBoxes(index).Text)
        expandListForm.ShowDialog()
    End Sub

End Class
