' Lets the user maintain the keyword table through a form: keywords are loaded into keywordList,
' edited, added, removed or pulled in from a text file or from tCandKeywords, and nothing reaches
' the database until Save. Each list item is a ClassData.keywordType: a keywordId below -99 marks
' a row not yet stored, and a flag of 1 marks a stored row whose text was edited. Removed items
' are parked in deleteKeywordIdList so Save can delete them. Save writes inserts, updates and
' deletes, then reloads everything. listChanged records unsaved work so that closing can ask
' before it is lost.
Imports System.IO
Imports System.Data.OleDb

Public Class mKeywordForm
    ''' <summary>
    ''' Full path chosen in the browse dialog; the label kwfileName may show only a shortened tail
    ''' of it, so the import reads this field.
    ''' </summary>
    Dim keywordFileName As String
    ''' <summary>
    ''' Holding list for items removed from keywordList, created in Load and never placed on the
    ''' form; saveButton_Click deletes their rows and then clears it.
    ''' </summary>
    Dim deleteKeywordIdList As ListBox
    ''' <summary>
    ''' Set by any edit, add, remove or move that changes keywordList, and cleared only after a
    ''' successful save; checkCloseOK reads it.
    ''' </summary>
    Dim listChanged As Boolean = False

    Private Sub mKeywordForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        TabPage1.BackColor = Color.FromArgb(ixnonorColors(3))
        TabPage2.BackColor = Color.FromArgb(ixnonorColors(4))
        ' previousZoomSize is forced to 1 so the form is rescaled whenever the current zoom is
        ' anything other than 1.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If
        ' Must exist before any removal, because removeButton_Click and saveButton_Click use it
        ' unguarded.
        deleteKeywordIdList = New ListBox
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(editButton, "Edit the selected Keyword.")
        ToolTip1.SetToolTip(enterEditedButton, "Enter the Edited Keyword (Case change allowed).")
        ToolTip1.SetToolTip(addButton, "Add a new Keyword.")
        ToolTip1.SetToolTip(removeButton, "Remove the selected Keyword from list.")
        ToolTip1.SetToolTip(numButton, "Get the number of keywords in list.")
        ToolTip1.SetToolTip(sortButton, "Sort the Keywords.")
        ToolTip1.SetToolTip(saveButton, "Save the Keywords.")
        ToolTip1.SetToolTip(browseButton, "Browse to select an external keyword file.")
        ToolTip1.SetToolTip(examImportButton, "Load the selected keyword file.")
        ToolTip1.SetToolTip(moveButton, "Move the selected words on the right to the keyword list on the left. " & vbCrLf & "After moved, the selected words on the right will be removed, but can be reloaded.")
        ToolTip1.SetToolTip(numIKWButton, "Number of Keywords in the list.")
        ToolTip1.SetToolTip(sortIKWButton, "Sort the keywords.")
        ToolTip1.SetToolTip(removeIKWButton, "Remove the selected Keywords from the list.")
        ToolTip1.SetToolTip(eCandidateButton, "Load and View Candidate Keywords.")
        ToolTip1.SetToolTip(numCandButton, "Get the number of Candidate Keywords.")
        ToolTip1.SetToolTip(sortCandButton, "Sort the Candidate Keywords.")
        ToolTip1.SetToolTip(removeCandButton, "Remove the selected Candidate Keywords.")
        ' The shared keywords collection is refreshed here and then copied into keywordList, so
        ' the form starts from what is stored.
        loadKeywords(2, 0)
        updateKeywordList()
    End Sub
    ''' <summary>
    ''' Rebuilds keywordList from the shared keywords collection, dropping any unsaved edits in the
    ''' visible list.
    ''' </summary>
    Private Sub updateKeywordList()
        Dim i As Integer
        keywordList.Items.Clear()
        For i = 0 To keywords.Items.Count - 1
            keywordList.Items.Add(keywords.Items(i))
        Next
    End Sub

    Private Sub editButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editButton.Click
        ' On any runtime error, the handler at 888 shows the form name, the method name and the
        ' error text, then returns; the other handlers in this form follow the same pattern.
        On Error GoTo 888

        If keywordList.SelectedIndex < 0 Then
            MsgBox("No keyword selected")
            editedKeyword.Text = ""
            Exit Sub
        End If
        If keywordList.SelectedItems.Count > 1 Then
            MsgBox("One and only and One Keyword can be selected and edited at a time.")

            Exit Sub
        End If

        ' Copies the keyword into the edit box only; nothing changes until enterEditedButton_Click
        ' runs.
        editedKeyword.Text = keywordList.SelectedItem.ToString

        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    Private Sub enterEditedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enterEditedButton.Click
        On Error GoTo 888
        Dim i As Integer
        Dim k As Boolean
        Dim keywType1 As ClassData.keywordType
        ' trim
        editedKeyword.Text = Trim(editedKeyword.Text)
        ' The selection is checked again because it may have changed since Edit was pressed.
        If keywordList.SelectedItems.Count <> 1 Then
            MsgBox("Select 1 Keyword from above to be edited.")
            editedKeyword.Text = ""
            Exit Sub
        End If

        If Len(editedKeyword.Text) < 3 Then
            MsgBox("Edited text must be at least 3 characters.")
            Exit Sub
        End If

        i = 0
        k = False
        ' The comparison with ToString is case-sensitive, so changing only the case of the
        ' selected keyword passes, while text identical to any item, including the selected one,
        ' is rejected.
        While Not (k) And i <= keywordList.Items.Count - 1

            If keywordList.Items(i).ToString = editedKeyword.Text Then k = True
            i += 1
        End While

        If k <> False Then
            MsgBox("Already exist.")
            Exit Sub
        End If
        ' The item keeps its keywordId; flag 1 makes Save issue an UPDATE for it. An item that is
        ' still new (id below -99) is inserted with the edited text instead.
        keywType1 = keywordList.SelectedItem
        keywType1.setFlag(1)
        keywType1.setKeyword(editedKeyword.Text)

        ' The item is swapped for a placeholder and back so the list box re-reads the text of the
        ' changed object.
        keywordList.Items(keywordList.SelectedIndex) = ""
        keywordList.Items(keywordList.SelectedIndex) = keywType1
        listChanged = True
        editedKeyword.Text = ""
        PauseProg(messageLabel, "Keyword Edited.", 1, 1)

        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    Private Sub addButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addButton.Click
        On Error GoTo 888


        ' trim
        newKeyword.Text = Trim(newKeyword.Text)
        If Len(newKeyword.Text) < 3 Then
            MsgBox("New keyword must be at least 3 characters.")
            Exit Sub
        End If
        ' Cap of 50000 items; the move routines enforce the same limit.
        If keywordList.Items.Count >= 50000 Then
            MsgBox("Max. reached.")
            Exit Sub
        End If

        ' FindStringExact ignores case, so "Abc" is refused when "abc" is already listed. The id
        ' -999 marks the item as not yet stored.
        If keywordList.FindStringExact((newKeyword.Text)) < 0 Then
            keywordList.Items.Add(New ClassData.keywordType(newKeyword.Text, -999))
            listChanged = True
            newKeyword.Text = ""
            PauseProg(messageLabel, "New Keyword added at end of list ...", 1, 1)
        Else
            MsgBox("Already existed.")
        End If

        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    Private Sub removeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeButton.Click
        If keywordList.SelectedItems.Count = 0 Then
            MsgBox("No keywords selected.")
            Exit Sub
        End If

        ' Always takes the last remaining selected item, so the indices of the others stay valid
        ' (Mono does not shift a selection when an earlier item is removed).
        While keywordList.SelectedItems.Count > 0
            deleteKeywordIdList.Items.Add(keywordList.SelectedItems(keywordList.SelectedItems.Count - 1))
            keywordList.Items.RemoveAt(keywordList.SelectedIndices(keywordList.SelectedIndices.Count - 1))
        End While
        listChanged = True
        Exit Sub
    End Sub

    Private Sub numButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numButton.Click
        MsgBox("Number of Keywords in list: " & CStr(keywordList.Items.Count))
        Exit Sub
    End Sub

    Private Sub sortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortButton.Click
        sortListObject(Me, keywordList)
        Exit Sub
    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        Dim comm As OleDbCommand
        Dim reader As OleDbDataReader
        Dim i As Integer
        Dim rnum As Integer
        Dim numOfItems As Long
        Dim delflag As ClassData.keywordType

        On Error GoTo 888
        ' Answering No throws away all unsaved changes and reloads from the database; Yes
        ' continues, and every stored row that was removed is then deleted.
        If keywordList.Items.Count < 1 Then
            If MsgBox("Warning: No keywords found. Continue?", vbYesNo) = vbNo Then
                loadKeywords(2, 0)
                updateKeywordList()
                Exit Sub
            End If
        End If

        messageLabel.Visible = True
        messageLabel.Text = "Please wait ... "
        Application.DoEvents()
        Dim idList As List(Of Integer) = New List(Of Integer)


        ' Reads the stored ids in ascending order to find gaps, which new keywords fill first.
        adapter.SelectCommand = New OleDbCommand("select keywordId from tKeywords where keywordId > 0 order by keywordId ", con)

        reader = adapter.SelectCommand.ExecuteReader()
        ' i tracks the next id expected. For stored ids 1, 2 and 5, ids 3 and 4 go into idList, i
        ' ends at 6 and numOfItems at 5, so new keywords get 3, then 4, then 6, 7 and so on.
        i = 1
        While reader.Read()
            While reader(0) > i
                idList.Add(i)
                i += 1
            End While
            i += 1
            numOfItems = reader.Item(0)
        End While

        reader.Close()
        reader = Nothing
        adapter.SelectCommand.Dispose()

        ' add the new ones, update the edited ones
        For i = 0 To keywordList.Items.Count - 1
            delflag = keywordList.Items(i)

            ' Both -999 (typed in) and -998 (moved from a list) fall below -99, so both are
            ' inserted.
            If delflag.getKeywordId < -99 Then
                If idList.Count > 0 Then
                    rnum = idList(0)
                    idList.RemoveAt(0)
                Else
                    ' With no gaps left, ids continue after the highest stored id.
                    numOfItems += 1
                    rnum = numOfItems
                End If
                comm = New OleDbCommand("insert into tKeywords (keywordId, keyword ) values (?, ?)", con)
                comm.Parameters.AddWithValue("@keywordId", rnum)
                comm.Parameters.AddWithValue("@keyword", (delflag.ToString))
                comm.ExecuteNonQuery()
                comm.Dispose()

            Else
                ' Stored items without flag 1 are unchanged and cause no SQL.
                If delflag.getFlag = 1 Then
                    comm = New OleDbCommand("update tKeywords set keyword=? where keywordId= ?", con)
                    comm.Parameters.AddWithValue("@keyword", (delflag.ToString))
                    comm.Parameters.AddWithValue("@keywordId", delflag.getKeywordId)
                    comm.ExecuteNonQuery()
                    comm.Dispose()
                End If
            End If
            comm = Nothing
        Next i

        ' remove the deleted ones

        For i = 0 To deleteKeywordIdList.Items.Count - 1
            delflag = deleteKeywordIdList.Items(i)
            ' Items that were new and removed before saving have negative ids and never existed in
            ' the table, so they are skipped.
            If delflag.getKeywordId > -1 Then
                comm = New OleDbCommand("delete from tkeywords where keywordId= ?", con)
                comm.Parameters.AddWithValue("@keywordId", delflag.getKeywordId)
                comm.ExecuteNonQuery()
                comm.Dispose()
            End If

        Next i
        ' update datetime

        Dim kwdt As String = datetimeObject.getDateTimeString
        ' The row with keywordId -4 holds a timestamp string in its keyword column rather than a
        ' keyword; it is rewritten on every save.
        comm = New OleDbCommand("Update tKeywords set keyword=? where keywordid =-4", con)
        comm.Parameters.AddWithValue("@keyword", kwdt)
        comm.ExecuteNonQuery()
        comm.Dispose()
        messageLabel.Text = ""
        MsgBox(" Keywords Updated .. ")
        logEvent("Keywords Updated.", 0)
        listChanged = False
        ' The lists are cleared and reloaded so new items pick up their real database ids and
        ' flags, and later saves do not insert them again.
        keywordList.Items.Clear()
        deleteKeywordIdList.Items.Clear()
        loadKeywords(2, 0)
        updateKeywordList()
        adapter.Dispose()
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
        If reader IsNot Nothing Then reader.Close()
        adapter.Dispose()
    End Sub

    Private Sub reIndexButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo 888

        Exit Sub

888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub browseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles browseButton.Click
        Dim varFolder As String
        ' import from keyword file folder only
        varFolder = Application.StartupPath & "\database\keywords"
        OpenFileDialog1.InitialDirectory = varFolder
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        keywordFileName = OpenFileDialog1.FileName
        ' Mid starting at Len - 50 yields the last 51 characters; for an 80-character path the
        ' label shows "..." plus characters 30 to 80.
        If Len(keywordFileName) > 50 Then
            kwfileName.Text = "..." & Mid(keywordFileName, Len(keywordFileName) - 50)
        Else
            kwfileName.Text = keywordFileName
        End If
    End Sub

    Private Sub kwFileLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PauseProg(messageLabel, keywordFileName, 3, 1)
    End Sub

    Private Sub examImportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles examImportButton.Click
        On Error GoTo 888
        ' The label text, rather than keywordFileName, is tested; it is empty until a file has
        ' been chosen.
        If Len(kwfileName.Text) = 0 Then
            MsgBox("No keyword file selected.")
            Exit Sub
        End If
        ' Each import replaces the previous one.
        importedKWList.Items.Clear()

        Dim strmRead As New StreamReader(keywordFileName)
        Dim linex As String
        Do While Not strmRead.EndOfStream
            linex = strmRead.ReadLine
            linex = Trim(linex)
            ' Trimmed lines longer than one character are listed, but moveButton_Click moves only
            ' words longer than two.
            If Len(linex) > 1 Then
                importedKWList.Items.Add(linex)
            End If
        Loop
        strmRead.Close()
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    Private Sub moveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moveButton.Click
        On Error GoTo 888
        Dim movedCount As Integer
        Dim complexItem As ClassData.keywordType
        ' Tab 0 holds the imported words; any other tab moves candidate keywords instead.
        If TabControl1.SelectedIndex = 0 Then
            If importedKWList.SelectedIndex < 0 Then
                MsgBox("No keywords selected")
                Exit Sub
            End If
            movedCount = 0
            ' The last selected word goes first, as in removeButton_Click.
            While importedKWList.SelectedItems.Count > 0
                If keywordList.Items.Count >= 50000 Then
                    MsgBox("Max. reached.")
                    ' On reaching the cap, the remaining selected words stay on the right, and the
                    ' count so far is still reported.
                    GoTo 666
                End If


                ' Words already in keywordList, compared without regard to case, or too short, are
                ' still removed from the right list but are not counted as moved.
                If keywordList.FindStringExact(CStr(importedKWList.SelectedItems(importedKWList.SelectedItems.Count - 1))) < 0 And Len(importedKWList.SelectedItems(importedKWList.SelectedItems.Count - 1)) > 2 Then
                    ' The id -998 marks a moved word as new, so Save inserts it.
                    complexItem = New ClassData.keywordType(CStr(importedKWList.SelectedItems(importedKWList.SelectedItems.Count - 1)), -998)
                    keywordList.Items.Add(complexItem)
                    movedCount += 1
                End If

                importedKWList.Items.RemoveAt(importedKWList.SelectedIndices(importedKWList.SelectedIndices.Count - 1))

            End While
666:
            If movedCount > 0 Then
                listChanged = True
            End If
            MsgBox("Num of keywords moved:" & CStr(movedCount))
        Else
            moveCandButton()
        End If
        Exit Sub

888:

        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub


    Private Sub numIKWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numIKWButton.Click
        MsgBox("Number of External Keywords in list: " & CStr(importedKWList.Items.Count))
    End Sub

    Private Sub sortIKWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortIKWButton.Click
        sortListObject(Me, importedKWList)
    End Sub

    Private Sub removeIKWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeIKWButton.Click
        If importedKWList.SelectedItems.Count = 0 Then
            MsgBox("No keywords selected.")
            Exit Sub
        End If

        ' Only the imported list changes; nothing here touches keywordList or listChanged.
        While importedKWList.SelectedItems.Count > 0

            importedKWList.Items.RemoveAt(importedKWList.SelectedIndices(importedKWList.SelectedIndices.Count - 1))
        End While
    End Sub
    ''' <summary>
    ''' Works like the tab 0 branch of moveButton_Click for candidateKeywordList, except that there
    ''' is no minimum length check.
    ''' </summary>
    Private Sub moveCandButton()
        On Error GoTo 888
        Dim movedCount As Integer
        Dim complexItem As ClassData.keywordType
        If candidateKeywordList.SelectedIndex < 0 Then
            MsgBox("No Candidate keywords selected")
            Exit Sub
        End If
        movedCount = 0
        ' The last selected word goes first, as in removeButton_Click.
        While candidateKeywordList.SelectedItems.Count > 0
            If keywordList.Items.Count >= 50000 Then
                MsgBox("Max. reached.")
                GoTo 666
            End If


            If keywordList.FindStringExact(CStr(candidateKeywordList.SelectedItems(candidateKeywordList.SelectedItems.Count - 1))) < 0 Then
                complexItem = New ClassData.keywordType(CStr(candidateKeywordList.SelectedItems(candidateKeywordList.SelectedItems.Count - 1)), -998)
                keywordList.Items.Add(complexItem)
                movedCount += 1
            End If

            candidateKeywordList.Items.RemoveAt(candidateKeywordList.SelectedIndices(candidateKeywordList.SelectedIndices.Count - 1))

        End While
666:
        If movedCount > 0 Then
            listChanged = True
        End If
        MsgBox("Num of Candidate keywords moved:" & CStr(movedCount))

        Exit Sub

888:

        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    Private Sub eCandidateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eCandidateButton.Click
        On Error GoTo 888
        Dim reader As OleDbDataReader
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter
        Dim numCandKeywords As Integer
        candidateKeywordList.Items.Clear()

        ' view tCandKeywords

        adapter.SelectCommand = New OleDbCommand("select * from tCandKeywords where candkeywordId >= 0 order by candKeyword ", con)

        reader = adapter.SelectCommand.ExecuteReader()
        While reader.Read()
            numCandKeywords += 1
            candidateKeywordList.Items.Add(reader("candkeyword"))
        End While
        MsgBox("Number of Candidate Keywords loaded: " & numCandKeywords)
        reader.Close()
        reader = Nothing
        adapter.SelectCommand.Dispose()
        adapter.Dispose()
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    Private Sub numCandButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numCandButton.Click
        MsgBox("Number of Candidate Keywords in list: " & CStr(candidateKeywordList.Items.Count))
    End Sub

    Private Sub sortCandButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortCandButton.Click
        sortListObject(Me, candidateKeywordList)
    End Sub

    Private Sub removeCandButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeCandButton.Click
        If candidateKeywordList.SelectedItems.Count = 0 Then
            MsgBox("No Candidate keywords selected.")
            Exit Sub
        End If

        While candidateKeywordList.SelectedItems.Count > 0

            candidateKeywordList.Items.RemoveAt(candidateKeywordList.SelectedIndices(candidateKeywordList.SelectedIndices.Count - 1))
        End While
    End Sub
    ''' <summary>
    ''' Returns False only when there are unsaved changes and the user answers No; otherwise closing
    ''' may go ahead.
    ''' </summary>
    Public Function checkCloseOK() As Boolean
        If listChanged Then
            If MsgBox("Changes in Keywords not yet saved. Proceed to exit? ", vbYesNo) = vbNo Then
                Return False
            End If
        End If
        Return True
    End Function
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        If Not checkCloseOK() Then
            Exit Sub
        End If
        ' The form closes first, and then the main menu is shown.
        Me.Close()
        topForm.showMainMenuForm()
    End Sub

End Class
