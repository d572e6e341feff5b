' Narrows the current selection, a list of files held twice: as display entries in currentFiles
' and as ClassData.fileClassFileName objects in currentSelection, both at the same indices. The
' content search reads each file's text through ClassUpdateIxnonor.getText and removes files that
' contain the words, or with removeCombo4b at index 1 those that do not. The folder filter reads a
' comma-separated id list saved in tSelection for this user and folder, and removes files whose id
' is in it, or with removeCombo4c at index 1 those whose id is not. Both loops call fixButtons(0)
' before they start and fixButtons(1) when they end, and they poll the shared abort flag that
' cancelSearchButton sets. The other handlers count, sort, view and clear list entries, and save
' or retrieve selections through folderForm.
Imports System.Data.OleDb
Partial Public Class SearchwithinForm
    Inherits System.Windows.Forms.Form

    ' form SEARCH WITHIN CURRENT SELECTION
    Private Sub contentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contentButton.Click
        ' On conentent in currently selected excel/pdf files
        ' turns current selection into selected records
        On Error GoTo 888
        Dim number As Integer
        ' convert
        contentText.Text = Replace(contentText.Text, vbCrLf, " ")
        contentText.Text = Trim(contentText.Text)
        Do While InStr(contentText.Text, "  ") > 0
            contentText.Text = Replace(contentText.Text, "  ", " ")
        Loop
        Dim words() As String
        Dim i As Integer
        words = Split(contentText.Text, " ")
        For i = 0 To UBound(words)
            If Len(words(i)) < 3 Then
                MsgBox("At least 3 characters in each search word required.")
                Exit Sub
            End If
        Next i

        ' test if currentselection has record(s)
        If currentFiles.Items.Count < 1 Then
            MsgBox("No files in Current Selection.")
            Exit Sub
        End If


        If Len(contentText.Text) < 3 Then
            MsgBox("At least 3 characters.")
            Exit Sub
        End If

        ' Words are upper-cased here and the text at the matching step is upper-cased too, so
        ' matching ignores case and finds substrings: "CAT" matches "concatenate".
        words = Split(UCase(contentText.Text), " ")
        For i = 0 To UBound(words)
            If Len(words(i)) < 3 Then
                MsgBox("At least 3 characters in each search word required.")
                Exit Sub
            End If
        Next i
        ' initialize updateIxnonorClass
        Dim updateIxnonorClass As New ClassUpdateIxnonor
        ' Disables the form's controls and leaves Cancel enabled; abort is reset next so an
        ' earlier cancel cannot stop this run.
        fixButtons(0)

        abort = False
        i = 0
        Dim doc As ClassData.fileClassFileName
        Dim j As Integer
        ' i advances only when a file is kept, because RemoveAt shifts the next file into position
        ' i; the bound is re-read on every pass.
        Do While i <= currentFiles.Items.Count - 1
            If abort Then
                MsgBox("Search discontinued.")
                GoTo 666
            End If
            ' The index from currentFiles is used on currentSelection, so the two lists must stay
            ' aligned, and the removals below keep them so by removing at the same index from
            ' both.
            doc = currentSelection.Items(i)

            ' from and/or or without minus
            Dim retreivedText As String
            retreivedText = updateIxnonorClass.getText(doc.getDocId, doc.getFileFullName, search.getFileType(doc.getFileFullName), 0)

            Dim removalCriterium, foundAnd, foundAnyWord As Boolean
            removalCriterium = False
            ' foundAnd starts True and is cleared by any missing word, while foundAnyWord is set
            ' by any word that is present; with words CAT DOG and text holding only CAT, the file
            ' matches only when andCheck is off.
            foundAnd = True
            foundAnyWord = False
            For j = 0 To UBound(words)
                If Len(Trim(words(j))) > 2 Then
                    If InStr(UCase(retreivedText), UCase(words(j))) > 0 Then
                        foundAnyWord = True
                    Else
                        foundAnd = False
                    End If
                End If
            Next
            ' current criteria?   and or in all text
            If andCheck.Checked And foundAnd Or Not andCheck.Checked And foundAnyWord Then
                removalCriterium = True
            End If

            ' complement?   without minus
            If removeCombo4b.SelectedIndex = 1 Then
                removalCriterium = Not removalCriterium
            End If

            If removalCriterium Then
                currentSelection.Items.RemoveAt(i)
                currentFiles.Items.RemoveAt(i)
                number = number + 1
            Else
                i += 1
            End If
            ' Runs whenever i is a multiple of 200, including 0, and can run several times in a
            ' row while removals leave i unchanged; DoEvents lets a Cancel click set abort.
            If i Mod 200 = 0 Then
                If abort Then
                    MsgBox("Search discontinued.")
                    GoTo 666
                End If
                Me.messageLabel.Text = "Searching .." & CStr(i)
                Application.DoEvents()
            End If

        Loop

        ' The search text is added to freeWords only after the loop finishes; a cancelled search
        ' jumps past this step.
        If Len(contentText.Text) > 0 Then
            If (freeWords.FindStringExact(contentText.Text) < 0) Then
                freeWords.Items.Add(contentText.Text)
            End If
        End If

        ' on exit from big loop
666:
        ' Label 666 is reached both when the loop finishes and when it is cancelled, so the
        ' removed count covers files handled up to that point.
        fixButtons(1)

        updateIxnonorClass = Nothing
        MsgBox("Number of files removed: " & CStr(number))
        Exit Sub

888:
        ' On a runtime error the controls are restored and Cancel is disabled, but no removed
        ' count is shown.
        fixButtons(1)
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
        messageLabel.Text = ""
        cancelSearchButton.Enabled = False
        updateIxnonorClass = Nothing
    End Sub


    Private Sub removeFolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeFolderButton.Click
        'on remove from current selection the files of a certain folder
        Dim number As Integer
        ' The OleDbDataAdapter is used only to hold the select command.
        Dim updateIxnonorClass As New OleDbDataAdapter
        On Error GoTo 888

        If currentFiles.Items.Count < 1 Then
            MsgBox("No files in current selection.")
            Exit Sub
        End If

        ' Index 0 of folderCombo counts as no folder chosen.
        If folderCombo.SelectedIndex = 0 Then
            MsgBox("No folder selected.")
            Exit Sub
        End If
        ' select command
        updateIxnonorClass.SelectCommand = New OleDbCommand("select * from tSelection where userId = ? and folderName=? ", con)
        updateIxnonorClass.SelectCommand.Parameters.AddWithValue("@userId", userId)
        updateIxnonorClass.SelectCommand.Parameters.AddWithValue("@folderName", folderCombo.Text)
        Dim dtrIxnonorTable As OleDbDataReader
        ' ExecuteReader needs con to be open already, since the connection is not opened here.
        dtrIxnonorTable = updateIxnonorClass.SelectCommand.ExecuteReader
        Dim currentSelectionString As String
        fixButtons(0)
        If dtrIxnonorTable.HasRows Then
            ' Only the first matching row is read.
            dtrIxnonorTable.Read()

            'surround list with commas
            currentSelectionString = "," & dtrIxnonorTable.Item("selection") & ","

            Dim removalCriterium As Boolean
            Dim i As Integer
            Dim doc As ClassData.fileClassFileName
            i = 0
            number = 0
            Do While i <= currentFiles.Items.Count - 1
                doc = currentSelection.Items.Item(i)
                If InStr(currentSelectionString, "," & doc.getDocId & ",") > 0 Then
                    removalCriterium = True
                Else
                    removalCriterium = False
                End If
                ' Index 1 inverts the test, so files not in the saved folder are removed.
                If removeCombo4c.SelectedIndex = 1 Then
                    removalCriterium = Not removalCriterium
                End If
                If removalCriterium Then
                    number = number + 1
                    currentSelection.Items.RemoveAt(i)
                    currentFiles.Items.RemoveAt(i)
                Else
                    i += 1
                End If
                ' Polls every 300 positions; unlike the content search, a cancel here jumps to 666
                ' without its own message.
                If i Mod 300 = 0 Then
                    If abort Then
                        GoTo 666
                    End If
                    Me.messageLabel.Text = "Searching .." & CStr(i)
                    Application.DoEvents()
                End If
            Loop
        End If

        dtrIxnonorTable.Close()
        ' Setting the reader to Nothing after closing it stops label 666 from closing it a second
        ' time.
        dtrIxnonorTable = Nothing
        updateIxnonorClass.SelectCommand.Dispose()
        ' on end while
666:
        ' On the cancel path the reader is still open and is closed here.
        If dtrIxnonorTable IsNot Nothing Then dtrIxnonorTable.Close()
        fixButtons(1)
        MsgBox("Number of files removed: " & CStr(number))
        Exit Sub

888:
        If dtrIxnonorTable IsNot Nothing Then dtrIxnonorTable.Close()
        fixButtons(1)
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub


    Private Sub clearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        currentFiles.Items.Clear()
    End Sub

    Private Sub removeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Select Case currentFiles.SelectedItems.Count
            Case 0
                Exit Sub
            Case 1
                currentFiles.Items.Remove(currentFiles.SelectedItem)
            Case Else
                Do While currentFiles.SelectedItems.Count > 0
                    currentFiles.Items.Remove(currentFiles.SelectedItems.Item(0))
                Loop
        End Select
    End Sub


    Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click
        ' Mode 1 opens folderForm to retrieve a saved selection; afterwards the current selection
        ' and the folder list are reloaded.
        folderForm.setMode(1)
        folderForm.ShowDialog()
        folderForm.Close()

        updateCurrentSelection()
        loadFolderCombo()

    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        If currentFiles.Items.Count = 0 Then
            Dim i As Integer
            ' An empty list may still be saved after the user confirms, which lets a saved
            ' selection be erased.
            i = MsgBox("No files in current selection.(You can proceed to erase a saved selection.) Continue?", vbYesNo)

            If i = vbNo Then
                Exit Sub
            End If
        End If
        ' Mode 0 opens folderForm to save; only the folder list is reloaded afterwards.
        folderForm.setMode(0)

        folderForm.ShowDialog()
        folderForm.Close()

        loadFolderCombo()
    End Sub


    Private Sub numFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numFoundButton.Click
        MsgBox("Number of files in List: " & CStr(currentFiles.Items.Count))
    End Sub

    Private Sub clearFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearFoundButton.Click
        clearDoc(currentFiles)
        messageLabel.Text = ""
    End Sub

    Private Sub removeFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeFoundButton.Click
        removeDoc(currentFiles)
        messageLabel.Text = ""
    End Sub

    Private Sub sortFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortFoundButton.Click
        sortListDoc(Me, currentFiles, displayCombo.SelectedIndex)
    End Sub

    Private Sub viewFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewFoundButton.Click
        Select Case currentFiles.SelectedItems.Count

            Case Is > 1
                MsgBox("Please Select 1 file to view only.")
            Case Is = 0
                MsgBox("No file selected. ")
            Case Else
                ' A single selected entry is looked up in currentSelection at the same index to
                ' get the full file path.
                doc = currentSelection.Items.Item(currentFiles.SelectedIndex)
                search.viewFile(doc.getFileFullName)

        End Select

    End Sub

    Private Sub currentFiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles currentFiles.KeyDown
        ' Both key events pass through the click handler, so moving through the list with the
        ' keyboard updates the label.
        currentFiles_Click(sender, e)
    End Sub

    Private Sub currentFiles_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles currentFiles.KeyUp
        currentFiles_Click(sender, e)
    End Sub

    Private Sub currentFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles currentFiles.Click
        On Error GoTo 888
        If currentFiles.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' For entries longer than 50 characters, Mid starting at Len - 50 shows the last 51
        ' characters: a 60-character entry is shown from position 10.
        If Len(currentFiles.SelectedItem.ToString) > 50 Then
            messageLabel.Text = ".. " & Mid(currentFiles.SelectedItem.ToString, Len(currentFiles.SelectedItem.ToString) - 50)
        Else
            messageLabel.Text = ""
        End If
        messageLabel.Visible = True
        Exit Sub

888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub cancelSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelSearchButton.Click
        ' Only sets the flag; the loops stop at their next polling point.
        abort = True
    End Sub





    '================================
    ' fix buttons and menu during process
    Private Sub fixButtons(ByVal mode As Integer)
        ' mode = 0 --> going in;   mode non 0 --> going out

        Dim i As Integer
        ' Mode 0 disables every top-level control on the form and then re-enables the label and
        ' Cancel; controls inside containers follow the state of their container.
        If mode = 0 Then
            Me.messageLabel.Visible = True
            Me.messageLabel.Text = "Searching ..."
            Application.DoEvents()
            For i = 0 To Controls.Count - 1
                Me.Controls.Item(i).Enabled = False
            Next
            messageLabel.Enabled = True
            cancelSearchButton.Enabled = True
            suppressMenu()
        Else 'mode = 1
            ' Any mode other than 0 re-enables every top-level control, disables Cancel and clears
            ' abort so the next search starts fresh.
            For i = 0 To Controls.Count - 1
                Me.Controls.Item(i).Enabled = True
            Next
            cancelSearchButton.Enabled = False
            unSuppressMenu()
            messageLabel.Text = ""
            abort = False
        End If


    End Sub


    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        ' The form is closed before topForm takes over, and seeCurrentForm is given call point 4
        ' first.
        seeCurrentForm.setCallPoint(4)
        Me.Close()
        topForm.go25()
    End Sub
    Private Sub acceptExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles acceptExitButton.Click
        ' Closes the form and returns to the main menu through topForm.
        Me.Close()
        topForm.showMainMenuForm()

    End Sub

End Class
