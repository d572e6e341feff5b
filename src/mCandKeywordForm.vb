' Maintains two word lists, candidate keywords and words to exclude, which are read from the
' tCandKeywords and tRejectwords tables into list boxes, edited only in memory, and written back
' on Save. Save deletes the stored rows and inserts the current list. The listchanged and
' listchangedEx flags record unsaved edits so that checkCloseOK can warn before the form closes.
' The generate button reads the text of each file in the current selection and adds new words to
' the candidate list. While it runs, the cancel button sets abort, which the loop checks between
' DoEvents calls.
Imports System.Data.OleDb
Public Class mCandKeywordForm

    ''' <summary>
    ''' Set by any edit to the candidate keyword list and cleared only by a successful save;
    ''' checkCloseOK reads it.
    ''' </summary>
    Dim listchanged As Boolean = False
    ''' <summary>
    ''' Same role as listchanged, but for the exclude word list and its save button.
    ''' </summary>
    Dim listchangedEx As Boolean = False
    ''' <summary>
    ''' Cancel request for keyword generation, written by cancelButton_Click and polled inside
    ''' updateCButton_Click; that click can only be handled because the loop calls DoEvents.
    ''' </summary>
    Dim abort As Boolean = False

    Private Sub mcandKeywordForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is laid out at zoom 1.0, so it is rescaled only when the program-wide zoom
        ' differs from that.
        previousZoomSize = 1.0
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        loadReject()
        loadCand()

        ' Setting the index may raise SelectedIndexChanged, but the list is refreshed explicitly
        ' on the next line as well, so it is filled even when the index does not change.
        displayCombo.SelectedIndex = displayFormat
        updateCurrentSelection(currentFiles, displayCombo.SelectedIndex)

        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        TabPage1.BackColor = Color.FromArgb(ixnonorColors(3))
        TabPage2.BackColor = Color.FromArgb(ixnonorColors(4))

        'tooltip
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000 '10 sec display
        ToolTip1.SetToolTip(editCButton, "Edit Candidate Keyword.")
        ToolTip1.SetToolTip(enterCEButton, "Enter Edited Candidate Keyword (Case change allowed).")

        ToolTip1.SetToolTip(aCKWButton, "Add Candidate Keyword.")
        ToolTip1.SetToolTip(rCKWButton, "Remove Candidate Keyword.")
        ToolTip1.SetToolTip(numCKWButton, "Get Number of Candidate Keyword in list.")
        ToolTip1.SetToolTip(sortCKWButton, "Sort Candidate Keyword.")
        ToolTip1.SetToolTip(saveCKWButton, "Save Candidate Keyword.")

        'exclude words
        ToolTip1.SetToolTip(eEWButton, "Edit words to be excluded from Candidate Keyword Generation.")
        ToolTip1.SetToolTip(eEEWButton, "Enter edited exclude words.")
        ToolTip1.SetToolTip(aEKWButton, "Add words to be excluded from Candidate Keyword Generation.")
        ToolTip1.SetToolTip(rEWButton, "Remove words to be excluded from Candidate Keyword Generation.")
        ToolTip1.SetToolTip(numEWButton, "Get number of words to be excluded from Candidate Keyword Generation.")
        ToolTip1.SetToolTip(sortEWButton, "Sort words to be excluded from Candidate Keyword Generation.")
        ToolTip1.SetToolTip(saveEWButton, "Save words to be excluded from Candidate Keyword Generation.")

        'selection criteria
        ToolTip1.SetToolTip(updateCButton, "Generate Candidate Keywords from the current Selection of Files.")

        'update current selection
        ToolTip1.SetToolTip(displayCombo, "Change the display format of Current Selection.")
        ToolTip1.SetToolTip(retrieveButton, "Retrieve selections from a svaed folder and put in Current Selection.")
        ToolTip1.SetToolTip(removeFoundButton, "Remove selected files from Current Selection.")
        ToolTip1.SetToolTip(numFoundButton, "Get number of files in List.")
        ToolTip1.SetToolTip(sortFoundButton, "Sort current selection.")
        ToolTip1.SetToolTip(saveButton, "Save Current Selection in a folder.")
        ToolTip1.SetToolTip(clearFoundButton, "Clear the Current Selection.")
        ToolTip1.SetToolTip(viewFoundButton, "View the selected file with associated application, if applicable.")
    End Sub

    Private Sub loadReject()
        Dim da As New OleDbDataAdapter
        On Error GoTo err_

        ' Clearing first means a reload replaces the list rather than appending to it.
        rejectWordList.Items.Clear()
        ' Sorting in SQL means the list box starts alphabetical without a client-side sort.
        da.SelectCommand = New OleDbCommand("select * from tRejectwords order by rejectWord ", con)
        Dim myreader As OleDbDataReader = da.SelectCommand.ExecuteReader()
        While myreader.Read()
            rejectWordList.Items.Add(myreader("rejectword"))
        End While
        myreader.Close()
        myreader = Nothing

        da.SelectCommand.Dispose()
        da.Dispose()
        Exit Sub
' Any database error ends up here and is shown as form name, method name and error text; the list
' keeps whatever rows were read before the failure.
err_:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub
    Private Sub loadCand()
        Dim da As New OleDbDataAdapter
        On Error GoTo err_

        candidateKeywordList.Items.Clear()
        ' Only rows with id zero or above are loaded, and saveCKWButton_Click deletes only those,
        ' so rows with negative ids are never shown or changed by this form.
        da.SelectCommand = New OleDbCommand("select * from tCandKeywords where candkeywordId >= 0 order by candKeyword ", con)
        Dim myreader As OleDbDataReader = da.SelectCommand.ExecuteReader()
        While myreader.Read()
            candidateKeywordList.Items.Add(myreader("candkeyword"))
        End While
        myreader.Close()
        myreader = Nothing
        da.SelectCommand.Dispose()
        da.Dispose()
        Exit Sub
err_:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    Private Sub displayCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles displayCombo.SelectedIndexChanged
        updateCurrentSelection(currentFiles, displayCombo.SelectedIndex)
    End Sub

    Private Sub editCButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editCButton.Click

        ' Editing is a two-step action: this copies the one selected word into the edit box, and
        ' enterCEButton_Click writes it back.
        If candidateKeywordList.SelectedIndex < 0 Then
            MsgBox("No word selected.")
        ElseIf candidateKeywordList.SelectedItems.Count > 1 Then
            MsgBox("Please select One and Only One word to be edited at a time.")
        Else
            eCKWText.Text = candidateKeywordList.SelectedItem.ToString
        End If

    End Sub

    Private Sub enterCEButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enterCEButton.Click
        Dim i As Integer = 0
        Dim found As Boolean = False
        On Error GoTo err_

        ' Trim runs before the length check, so "  ab  " counts as 2 characters and is rejected.
        eCKWText.Text = Trim(eCKWText.Text)
        If Len(eCKWText.Text) < 3 Then
            MsgBox("Edited Text must be least 3 characters.")
            Exit Sub
        End If

        If candidateKeywordList.SelectedItems.Count = 1 Then
            ' A case-sensitive linear scan, unlike FindStringExact, so "Apple" can replace
            ' "apple". Text identical to the selected item itself is still found and reported as
            ' already existing.
            While Not found And i <= candidateKeywordList.Items.Count - 1
                If candidateKeywordList.Items.Item(i).ToString = eCKWText.Text Then
                    found = True
                End If
                i += 1
            End While
            If found Then
                MsgBox("Already exist.")
            Else
                ' Writes into the slot that is still selected, so the edited word keeps its
                ' position in the list rather than being appended.
                candidateKeywordList.Items.Item(candidateKeywordList.SelectedIndex) = ""
                candidateKeywordList.Items.Item(candidateKeywordList.SelectedIndex) = eCKWText.Text
                listchanged = True
            End If
        Else
            MsgBox("One and only 1 word from above to be edited not selected.")
        End If
        ' The edit box is cleared after every outcome except a too-short entry, so a rejected
        ' duplicate has to be retyped.
        eCKWText.Text = ""
        Exit Sub
err_:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub
    Private Sub aCKWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aCKWButton.Click
        On Error GoTo err_

        nCKWText.Text = Trim(nCKWText.Text)
        If Len(nCKWText.Text) < 3 Then
            MsgBox("New candidate keyword must be at least 3 characters.")
            Exit Sub
        End If

        ' 50000 is the same cap that keyword generation enforces.
        If candidateKeywordList.Items.Count >= 50000 Then
            MsgBox("Max. reached.")
            Exit Sub
        End If
        ' ListBox.FindStringExact ignores case, so adding "Apple" when "apple" exists is refused;
        ' only the edit path can change case.
        If candidateKeywordList.FindStringExact(nCKWText.Text) < 0 Then
            candidateKeywordList.Items.Add(nCKWText.Text)
            listchanged = True
            pauseProg(messageLabel, " Appended at end of list ...", 1, 1)
        Else
            MsgBox("Already existed.")
        End If
        nCKWText.Text = ""
        Exit Sub
err_:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub rCKWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rCKWButton.Click
        If candidateKeywordList.SelectedItems.Count < 1 Then
            MsgBox("No Word selected.")
            Exit Sub
        ElseIf candidateKeywordList.SelectedItems.Count = 1 Then
            candidateKeywordList.Items.RemoveAt(candidateKeywordList.SelectedIndex)
        Else
            ' The last selected item goes first, so the indices of the others stay valid (Mono
            ' does not shift a selection when an earlier item is removed).
            Do While candidateKeywordList.SelectedItems.Count > 0
                candidateKeywordList.Items.Remove(candidateKeywordList.SelectedItems(candidateKeywordList.SelectedItems.Count - 1))
            Loop
        End If
        ' Marked dirty even if the list ends up identical to what is stored.
        listchanged = True

    End Sub

    Private Sub numCKWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numCKWButton.Click
        MsgBox("Num of Items: " & candidateKeywordList.Items.Count)

    End Sub

    Private Sub sortCKWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortCKWButton.Click
        ' Sorting goes through the shared helper; it does not set listchanged, so a sort alone
        ' does not prompt on exit.
        sortListObject(Me, candidateKeywordList)

    End Sub

    Private Sub saveCKWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveCKWButton.Click
        Dim cmdx As OleDbCommand
        Dim i As Integer = 0
        Dim t As Integer = 1
        On Error GoTo err_

        ' DoEvents lets the "Please wait" text paint before the database calls block the UI
        ' thread.
        messageLabel.Visible = True
        messageLabel.Text = "Please wait ... "
        Windows.Forms.Application.DoEvents()

        ' The save is a full rewrite: every loaded row is deleted, then each list item is
        ' inserted. An error partway leaves the table holding only the rows inserted so far.
        cmdx = New OleDbCommand("delete from tCandKeywords where candKeywordId >=0 ", con)
        cmdx.ExecuteNonQuery()
        cmdx.Dispose()

        For i = 0 To candidateKeywordList.Items.Count - 1
            ' Ids are renumbered from list order, not kept: three items save as ids 1, 2 and 3.
            ' The keyword goes through the positional ? placeholder; OleDb binds parameters by
            ' position, so the @candKeyword name is only a label.
            cmdx = New OleDbCommand("insert into tCandKeywords (candKeyword, candKeywordId) values (?," & t & ")", con)
            cmdx.Parameters.AddWithValue("@candKeyword", candidateKeywordList.Items.Item(i).ToString)
            cmdx.ExecuteNonQuery()
            cmdx.Dispose()
            t += 1
        Next
        MsgBox(" ... Saved...")
        messageLabel.Text = ""
        ' Cleared only after every insert succeeds; on error the flag stays set and the exit
        ' warning still appears.
        listchanged = False
        Exit Sub
err_:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub eEWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eEWButton.Click
        If rejectWordList.SelectedIndex < 0 Then
            MsgBox("No selection.")
        ElseIf rejectWordList.SelectedItems.Count > 1 Then
            MsgBox("Only 1 can be selected at a time.")
        Else
            eEWText.Text = rejectWordList.SelectedItem.ToString
        End If
    End Sub

    ''' <summary>
    ''' Unlike candidate keywords, an exclude word needs just one character after trimming.
    ''' </summary>
    Private Sub eEEWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eEEWButton.Click
        On Error GoTo err_

        eEWText.Text = Trim(eEWText.Text)
        If Len(eEWText.Text) = 0 Then
            MsgBox("No word detected.")
            Exit Sub
        End If

        If rejectWordList.SelectedItems.Count = 1 Then
            ' FindStringExact ignores case, so changing only the case of an exclude word,
            ' including the selected one itself, is refused as already existing.
            If rejectWordList.FindStringExact(eEWText.Text) < 0 Then
                rejectWordList.Items.Item(rejectWordList.SelectedIndex) = (eEWText.Text)
                listchangedEx = True
            Else
                MsgBox("Already existed.")
            End If
        Else
            MsgBox("1 word from above need to be selected.")
        End If
        eEWText.Text = ""
        Exit Sub
err_:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub
    Private Sub aEKWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aEKWButton.Click
        On Error GoTo err_

        nEWText.Text = Trim(nEWText.Text)
        If Len(nEWText.Text) = 0 Then
            MsgBox("No text entered.")
            Exit Sub
        End If
        ' A case-insensitive duplicate check; a duplicate also clears the entry box, unlike the
        ' empty-text case.
        If rejectWordList.FindStringExact(nEWText.Text) >= 0 Then
            MsgBox("Already existed.")
            nEWText.Text = ""
            Exit Sub
        End If
        rejectWordList.Items.Add(nEWText.Text)
        listchangedEx = True
        nEWText.Text = ""
        MsgBox(" .. Added ....")
        Exit Sub
err_:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub rEWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rEWButton.Click
        If rejectWordList.SelectedItems.Count < 1 Then
            MsgBox("No Word selected.")
            Exit Sub
        ElseIf rejectWordList.SelectedItems.Count = 1 Then
            rejectWordList.Items.RemoveAt(rejectWordList.SelectedIndex)
        Else
            ' Removes from the end of the selection each pass, as in the candidate list, until
            ' nothing is selected.
            Do While rejectWordList.SelectedItems.Count > 0
                rejectWordList.Items.Remove(rejectWordList.SelectedItems(rejectWordList.SelectedItems.Count - 1))
            Loop
        End If
        listchangedEx = True
    End Sub

    Private Sub numEWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numEWButton.Click
        MsgBox("Number of words to be excluded in list: " & rejectWordList.Items.Count)
    End Sub

    Private Sub sortEWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortEWButton.Click
        sortListObject(Me, rejectWordList)

    End Sub

    Private Sub saveEWButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveEWButton.Click
        Dim cmdx As OleDbCommand
        Dim i As Integer = 0
        On Error GoTo err_

        messageLabel.Visible = True
        messageLabel.Text = "Please wait ... "
        Windows.Forms.Application.DoEvents()

        ' Empties the stored exclude words before writing the list back one row per item; no id
        ' column is written here.
        cmdx = New OleDbCommand("delete from tRejectwords where rejectWord > '' ", con) 'clear reject table
        cmdx.ExecuteNonQuery()
        cmdx.Dispose()

        For i = 0 To rejectWordList.Items.Count - 1
            cmdx = New OleDbCommand("insert into tRejectWords (rejectWord) values (?)", con)
            cmdx.Parameters.AddWithValue("@rejectWord", rejectWordList.Items.Item(i).ToString)
            cmdx.ExecuteNonQuery()
            cmdx.Dispose()
        Next
        MsgBox(" ... Saved...")
        messageLabel.Text = ""
        listchangedEx = False
        Exit Sub
err_:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub updateCButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updateCButton.Click
        Dim da As New OleDbDataAdapter
        Dim i As Integer = 0
        Dim pos As Integer
        On Error GoTo err_

        ' Generation reads files, so with an empty selection there is nothing to do and no
        ' controls are disabled.
        If currentFiles.Items.Count < 1 Then
            MsgBox("No files in current selection.")
            Exit Sub
        End If

        pos = MsgBox("Candidate keywords will be generated from the current selection with " &
                   currentFiles.Items.Count & " files." & vbCrLf &
                   "Words with 3 or less characters will be excluded.  The common words in the excluded word list will also be excluded. " & vbCrLf &
                   "Continue? ", vbYesNo)
        If pos = vbNo Then
            Exit Sub
        End If

        abort = False
        ' Every control on the form is disabled so the lists cannot be edited mid-run. The next
        ' lines re-enable only the message label and the cancel button, so cancel is the only way
        ' to interrupt.
        For i = 0 To Me.Controls.Count - 1
            Me.Controls(i).Enabled = False
        Next
        suppressMenu()

        messageLabel.Visible = True
        messageLabel.Enabled = True
        cancelGenButton.Enabled = True

        ' Reads the row with the highest candidate id; an empty table falls to the else branch and
        ' gives 0.
        da.SelectCommand = New OleDbCommand("select * from tCandkeywords where candkeywordId= (select max (candkeywordId) from tCandkeywords)", con)
        Dim myreader As OleDbDataReader = da.SelectCommand.ExecuteReader
        Dim num As Long
        If myreader.HasRows Then
            myreader.Read()
            num = myreader("candkeywordId")
        Else
            num = 0
        End If
        myreader.Close()
        myreader = Nothing
        da.SelectCommand.Dispose()

        Dim t As Long = 0
        Dim lfc As New ClassUpdateIxnonor
        Dim p As Integer
        Dim text As String
        Dim words() As String
        ' Each iteration handles one file: it checks abort and the 50000 cap, extracts the text,
        ' then filters its words into the candidate list.
        For p = 0 To currentFiles.Items.Count - 1   'currentFiles contain doc found 
            doc = CType(currentSelection.Items(p), ClassData.fileClassFileName)
            t += 1     'progress counter

            ' Checked before any text is extracted, so a cancel made during the previous file's
            ' last DoEvents stops at the next file boundary.
            If abort Then
                Exit For
            End If

            If candidateKeywordList.Items.Count >= 50000 Then
                MsgBox("Max. reached.")
                ' Jumps to the shared cleanup at 666 so the controls and menu are restored on
                ' every early exit.
                GoTo 666
            End If

            messageLabel.Text = "Wait...Extracting: " & doc.getFileFullName
            Windows.Forms.Application.DoEvents()

            ' The text comes from ClassUpdateIxnonor.getText using the document id, full path and
            ' the file type from search.getFileType; an empty result skips the file.
            text = lfc.getText(doc.getDocId, doc.getFileFullName, search.getFileType(doc.getFileFullName), 0)
            If Len(text) > 0 Then
                ' Words are split on single spaces only, so tabs, line breaks and punctuation stay
                ' inside a token. A token is kept only when it passes the length and IsAlphabetic
                ' checks.
                words = Split(text, " ")
                For i = 0 To UBound(words)
                    ' Lowercasing before the lookups means "Keyword" and "KEYWORD" collapse to one
                    ' entry "keyword".
                    words(i) = LCase(Trim(words(i)))
                    ' More than 3 characters: "code" (4) can be added, while "the" (3) is dropped,
                    ' matching the rule stated in the confirmation prompt.
                    If Len(words(i)) > 3 And IsAlphabetic(words(i)) Then
                        'check if the word is in the exclude list, if not check if already in candidateKeywordList, else add to list
                        pos = rejectWordList.FindStringExact(words(i))
                        If pos < 0 Then
                            pos = candidateKeywordList.FindStringExact(words(i))
                            If pos < 0 Then
                                candidateKeywordList.Items.Add(words(i))
                                listchanged = True
                            End If
                        End If
                    End If
                    ' Cancel, the cap and progress are checked every 200 words, at i = 0, 200, 400
                    ' and so on, so a cancel takes effect within about 200 words of the current
                    ' file.
                    If i Mod 200 = 0 Then
                        If abort Then
                            MsgBox("Process discontinued. ")
                            GoTo 666
                        End If
                        If candidateKeywordList.Items.Count >= 50000 Then
                            MsgBox("Max. reached.")
                            GoTo 666
                        End If
                        messageLabel.Text = "Wait...looking at...: " & doc.getFileFullName & " ...word: " & i
                        Windows.Forms.Application.DoEvents()
                    End If
                Next
            End If
        Next

666:
        ' Shared exit for a normal finish, a cancel and the cap: controls and menu come back, and
        ' abort is reset so the next run starts clean.
        For i = 0 To Me.Controls.Count - 1
            Me.Controls(i).Enabled = True
        Next
        unSuppressMenu()
        messageLabel.Text = ""
        abort = False

        lfc = Nothing
        MsgBox("..Candidate KeyWords Generation Finished ...")

        Exit Sub
err_:
888:
        ' The error path repeats the cleanup so that a failure while reading a file does not leave
        ' the form disabled.
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
        For i = 0 To Me.Controls.Count - 1
            Me.Controls(i).Enabled = True
        Next
        unSuppressMenu()
        messageLabel.Text = ""
        abort = False
        lfc = Nothing
    End Sub

    Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click
        ' Mode 1 opens the folder dialog for loading a saved selection; the display is refreshed
        ' afterwards to show what it put in the current selection.
        folderForm.setMode(1)
        folderForm.ShowDialog()
        folderForm.Close()
        updateCurrentSelection(currentFiles, displayCombo.SelectedIndex)
    End Sub

    Private Sub removeFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeFoundButton.Click
        removeDoc(currentFiles)
        messageLabel.Text = ""
    End Sub

    Private Sub numFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numFoundButton.Click
        MsgBox("Number of files in List: " & currentFiles.Items.Count)

    End Sub

    Private Sub sortFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortFoundButton.Click
        sortListDoc(Me, currentFiles, displayCombo.SelectedIndex)

    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        Dim i As Integer
        If currentFiles.Items.Count = 0 Then
            i = MsgBox("No files in current selection.(You can proceed to erase a saved selection.) Continue?", vbYesNo)
            If i = vbNo Then
                Exit Sub
            End If
        End If
        ' Mode 0 opens the same dialog for saving. An empty selection is allowed after
        ' confirmation so that a saved selection can be erased.
        folderForm.setMode(0)
        folderForm.ShowDialog()
        folderForm.Close()
    End Sub

    Private Sub clearFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearFoundButton.Click
        clearDoc(currentFiles)
        messageLabel.Text = ""

    End Sub

    Private Sub viewFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewFoundButton.Click
        If currentFiles.SelectedIndex >= 0 Then
            ' The index chosen in currentFiles is used to look up currentSelection, so the two
            ' lists must hold the same files in the same order.
            doc = CType(currentSelection.Items.Item(currentFiles.SelectedIndex), ClassData.fileClassFileName)
            search.viewFile(doc.getFileFullName)
        Else
            MsgBox("No file selected.")
        End If

    End Sub
    Private Sub cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelGenButton.Click
        ' Only sets the flag; updateCButton_Click notices it at its next file or 200-word
        ' checkpoint.
        abort = True    'stop generating candkeyword
    End Sub

    ''' <summary>
    ''' Returns False as soon as the user declines either warning; the lists are asked about
    ''' separately and in a fixed order, candidates first.
    ''' </summary>
    Public Function checkCloseOK() As Boolean
        Dim msg As Integer
        If listchanged Then
            msg = MsgBox("Changes in Candidate Keywords not yet saved. Proceed to exit? ", vbYesNo)
            If msg = vbNo Then
                Return False
            End If
        End If

        If listchangedEx Then
            msg = MsgBox("Changes in Excluded words not yet saved. Proceed to exit? ", vbYesNo)
            If msg = vbNo Then
                Return False
            End If
        End If

        Return True
    End Function
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        ' Nothing is saved here; a declined warning simply keeps the form open.
        If Not checkCloseOK() Then
            Exit Sub
        End If

        ' After the form closes, control returns to the main menu through topForm.
        Me.Close()
        topForm.showMainMenuForm()

    End Sub

End Class
