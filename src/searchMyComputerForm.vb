Option Explicit On

''' <summary>
''' Searches folders of this computer outside the index. targetDirList, excludeList (directories
''' ending in "\") and candFiles (full file paths) are also filled by includeDForm, excludeDForm and
''' folderExternalForm (callPoint 0).
''' </summary>
Public Class searchMyComputerForm
    ''' <summary>
    ''' Finds files on this computer, outside the index, by words in their name, their content or
    ''' both, and collects their full paths in candFiles. Target and excluded directories come from
    ''' the folder dialog or from saved selections. searchButton_Click walks each target, and its
    ''' subfolders when subDirCheck is ticked, skipping excluded folders and applying the word
    ''' filters. abort is the flag shared by Cancel and the search loop: cancelSearchButton_Click
    ''' sets it, the loop reads it between folders and every 20 files, and fixButtons(1) clears it.
    ''' The list can be saved, viewed, or handed to seeExternalForm through externalSelection.
    ''' </summary>
    Dim abort As Boolean = False

    Private Sub searchMyComputerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        ' maxRecord2 and the combo share one value: choosing an item writes its text back to
        ' maxRecord2.
        maxCombo.SelectedIndex = maxCombo.FindStringExact(maxRecord2)
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(addTargetButton, "Add a directory to be searched.")
        ToolTip1.SetToolTip(removeTargetButton, "Remove the selected target directories.")
        ToolTip1.SetToolTip(retrieveTargetButton, "Retrieve target directories from a saved selection.")
        ToolTip1.SetToolTip(saveTargetButton, "Save the target directories in a selection.")
        ToolTip1.SetToolTip(excludeCheck, "Skip the directories below, and their subdirectories, during the search.")
        ToolTip1.SetToolTip(addExcludeButton, "Add a directory to be excluded.")
        ToolTip1.SetToolTip(removeExcludeButton, "Remove the selected excluded directories.")
        ToolTip1.SetToolTip(retrieveExcludeButton, "Retrieve excluded directories from a saved selection.")
        ToolTip1.SetToolTip(saveExcludeButton, "Save the excluded directories in a selection.")
        ToolTip1.SetToolTip(fileNameText, "Words in the file name, separated by spaces.")
        ToolTip1.SetToolTip(contentText, "Words in the file content, at least 3 characters each. Slow on many files.")
        ToolTip1.SetToolTip(andCheck, "Checked: every word must be found. Unchecked: any word.")
        ToolTip1.SetToolTip(searchButton, "Search.")
        ToolTip1.SetToolTip(seeButton, "See the found files and their formats.")
        ToolTip1.SetToolTip(retrieveButton, "Retrieve files from a saved selection folder or Rename a selection.")
        ToolTip1.SetToolTip(saveButton, "Save the found files in a selection folder.")
        ToolTip1.SetToolTip(numButton, "Get the number of files in the list.")
        ToolTip1.SetToolTip(clearButton, "Clear the list.")
        ToolTip1.SetToolTip(removeButton, "Remove the selected files from the list.")
        ToolTip1.SetToolTip(sortButton, "Sort the files in the list.")
        ToolTip1.SetToolTip(viewButton, "View the selected file with its associated application, if applicable.")
        ToolTip1.SetToolTip(exitButton, "Go to the Main Menu.")
    End Sub

    Private Sub addTargetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addTargetButton.Click
        addDir(targetDirList)
    End Sub

    Private Sub addExcludeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addExcludeButton.Click
        ' The box is ticked only when a folder was really added. A cancelled dialog, or an error
        ' inside addDir, returns False and leaves the box as it is.
        If addDir(excludeList) Then excludeCheck.Checked = True
    End Sub

    Private Function addDir(ByRef dirList As ListBox) As Boolean
        On Error GoTo 888
        If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return False
        Dim dirName As String = FolderBrowserDialog1.SelectedPath
        ' A path without a trailing backslash gets one, so C:\Docs becomes C:\Docs\, the directory
        ' form the class summary gives. A drive root such as C:\ already has one.
        If Strings.Right(dirName, 1) <> "\" Then dirName = dirName & "\"
        addDirectory(dirName, dirList)
        Return True
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Function

    Private Sub removeTargetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeTargetButton.Click
        removeSelected(targetDirList)
    End Sub

    Private Sub removeExcludeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeExcludeButton.Click
        removeSelected(excludeList)
    End Sub

    Private Sub removeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeButton.Click
        removeSelected(candFiles)
    End Sub

    Private Sub removeSelected(ByRef listx As ListBox)
        If listx.SelectedItems.Count < 1 Then
            MsgBox("Nothing selected.")
            Exit Sub
        End If
        ' The selected entries are copied first: under Mono a removal clears the selection.
        For Each x As Object In New ArrayList(listx.SelectedItems)
            listx.Items.Remove(x)
        Next
        PauseProg(messageLabel, "..Removed ...", 1, 1)
    End Sub

    Private Sub retrieveTargetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveTargetButton.Click
        ' The mode is set before ShowDialog so the dialog opens in it. The retrieve buttons pass 1
        ' and the save buttons 0, for includeDForm and excludeDForm alike.
        includeDForm.setMode(1)
        includeDForm.ShowDialog()
        includeDForm.Close()
    End Sub

    Private Sub saveTargetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveTargetButton.Click
        includeDForm.setMode(0)
        includeDForm.ShowDialog()
        includeDForm.Close()
    End Sub

    Private Sub retrieveExcludeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveExcludeButton.Click
        excludeDForm.setMode(1)
        excludeDForm.ShowDialog()
        excludeDForm.Close()
    End Sub

    Private Sub saveExcludeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveExcludeButton.Click
        excludeDForm.setMode(0)
        excludeDForm.ShowDialog()
        excludeDForm.Close()
    End Sub

    Private Sub maxCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles maxCombo.SelectedIndexChanged
        maxRecord2 = maxCombo.Text
    End Sub

    Private Sub cancelSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelSearchButton.Click
        abort = True
    End Sub

    ''' <summary>
    ''' Under Mono, GetDirectories/GetFiles join a name ending in "\" with "/" ("/t/A\/B"), and
    ''' "\/" is collapsed to "/". With toSlash every "\" becomes "/" too, so that excludeList
    ''' entries ("/t/A/B\" from the folder dialog) and walked folders ("/t/A\/B\/C\") compare as
    ''' prefixes, as "C:\A\B\" and "C:\A\B\C\" do on Windows.
    ''' </summary>
    Private Function cleanPath(ByVal pathName As String, ByVal toSlash As Boolean) As String
        ' On Windows no "\/" occurs, so without toSlash the path comes back unchanged and is shown
        ' and stored with its backslashes.
        cleanPath = Replace(pathName, "\/", "/")
        If toSlash Then cleanPath = Replace(cleanPath, "\", "/")
    End Function

    ''' <summary>
    ''' words are upper case. andCheck ticked: all must be in text, otherwise any.
    ''' </summary>
    Private Function hasWords(ByVal text As String, ByVal words() As String) As Boolean
        Dim n As Integer = 0
        For Each w As String In words
            If InStr(UCase(text), w) > 0 Then n += 1
        Next
        ' n counts the words found, so it exceeds UBound(words) only when every word is found.
        ' With 3 words UBound is 2: n = 3 passes with andCheck ticked, while n = 2 passes only
        ' when unticked. Callers skip this for an empty box, since Split then gives one empty
        ' word, which InStr finds in any non-empty text.
        Return n > 0 And (n > UBound(words) Or Not andCheck.Checked)
    End Function

    Private Function listFiles(ByVal dirName As String) As String()
        ' An unreadable directory gives no files instead of stopping the search.
        On Error Resume Next
        ' Assigned first so that when GetFiles fails, Resume Next leaves this empty array as the
        ' result instead of Nothing, which the For Each in searchButton_Click could not walk.
        listFiles = New String() {}
        listFiles = IO.Directory.GetFiles(dirName)
    End Function

    Private Sub searchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchButton.Click
        Dim message As String = ""
        Dim nameWords(), contentWords(), fileName As String
        Dim dirs As New ListBox, exList As New ListBox
        Dim i, k, countI, countD, countX As Integer
        Dim updateIxnonorClass As ClassUpdateIxnonor = Nothing
        On Error GoTo 888

        If targetDirList.Items.Count = 0 Then
            MsgBox("No target directory. Please add one first.")
            Exit Sub
        End If
        ' Line breaks become spaces, and the loops below collapse runs of spaces. One Replace
        ' turns three spaces into two, so it repeats until no double space is left, and Split on "
        ' " then gives no empty words.
        fileNameText.Text = Trim(Replace(fileNameText.Text, vbCrLf, " "))
        contentText.Text = Trim(Replace(contentText.Text, vbCrLf, " "))
        Do While InStr(fileNameText.Text, "  ") > 0
            fileNameText.Text = Replace(fileNameText.Text, "  ", " ")
        Loop
        Do While InStr(contentText.Text, "  ") > 0
            contentText.Text = Replace(contentText.Text, "  ", " ")
        Loop
        If Len(fileNameText.Text) = 0 And Len(contentText.Text) = 0 Then
            MsgBox("Please enter file name words or content words.")
            Exit Sub
        End If
        ' Both word lists are upper-cased once here, and hasWords upper-cases the text it
        ' searches, so matching ignores case. A box left empty yields one empty word, which the
        ' Len checks in the file loop keep from being used.
        nameWords = Split(UCase(fileNameText.Text), " ")
        contentWords = Split(UCase(contentText.Text), " ")
        If Len(contentText.Text) > 0 Then
            For i = 0 To UBound(contentWords)
                If Len(contentWords(i)) < 3 Then
                    MsgBox("At least 3 characters in each content word required.")
                    Exit Sub
                End If
            Next
            ' The extraction class is created only when content words are given. Otherwise it
            ' stays Nothing, and the Len test at the content filter keeps it from being used.
            updateIxnonorClass = New ClassUpdateIxnonor
        End If
        If excludeCheck.Checked Then
            For i = 0 To excludeList.Items.Count - 1
                ' Excluded entries are normalised the same way as each walked folder below, so
                ' shouldExclude compares one separator style both on Windows and under Mono.
                exList.Items.Add(cleanPath(excludeList.Items(i), True))
            Next
        End If

        ' From here until the 666 or 888 exit, every control but the label and Cancel is disabled,
        ' so the lists cannot change while DoEvents lets clicks through.
        fixButtons(0)
        For i = 0 To targetDirList.Items.Count - 1
            ' dirs is reused for each target: it is cleared, given the target itself, then given
            ' its subfolders. A folder reached from two targets is walked twice, but the candFiles
            ' check skips its files the second time.
            dirs.Items.Clear()
            dirs.Items.Add(targetDirList.Items(i).ToString)
            If subDirCheck.Checked Then getSubDirectories(targetDirList.Items(i).ToString, dirs, messageLabel)
            For Each d As String In dirs.Items
                If abort Then
                    message = "Search discontinued." & vbCrLf
                    GoTo 666
                End If
                ' getSubDirectories lists parents before children, and shouldExclude also
                ' matches every folder below an excluded one.
                If excludeCheck.Checked AndAlso shouldExclude(cleanPath(d, True), exList) Then
                    countX += 1
                    Continue For
                End If
                countD += 1
                messageLabel.Text = "Searching: " & cleanPath(d, False)
                Application.DoEvents()
                For Each f As String In listFiles(d)
                    fileName = cleanPath(f, False)
                    ' k counts every file seen across all folders, listed or not, so Cancel is
                    ' honoured at least every 20 files, even inside one large folder.
                    k += 1
                    If k Mod 20 = 0 Then
                        Application.DoEvents()
                        If abort Then
                            message = "Search discontinued." & vbCrLf
                            GoTo 666
                        End If
                    End If
                    ' The filters run from cheapest to dearest: file name words first, then
                    ' whether the path is already listed (FindStringExact ignores case), then text
                    ' extraction. Content is therefore read only for files that passed the first
                    ' two.
                    If Len(fileNameText.Text) > 0 AndAlso Not hasWords(IO.Path.GetFileName(fileName), nameWords) Then Continue For
                    If candFiles.FindStringExact(fileName) >= 0 Then Continue For
                    If Len(contentText.Text) > 0 AndAlso Not hasWords(updateIxnonorClass.getText(-1, fileName, search.getFileType(fileName), 0), contentWords) Then Continue For
                    ' The limits are checked only once a file has matched, so a full list still
                    ' lets the walk run until the next match. With maxRecord2 = 100 and 100 paths
                    ' already listed, from this search or an earlier one, that match ends the
                    ' search without being added.
                    If candFiles.Items.Count >= maxRecord2 Then
                        message = "Max. number of " & maxRecord2 & " reached." & vbCrLf
                        GoTo 666
                    End If
                    If evaluation And candFiles.Items.Count >= maxRecord Then
                        message = "Sorry, Evaluation Copy has a limit of " & maxRecord & " file names only." & vbCrLf
                        GoTo 666
                    End If
                    candFiles.Items.Add(fileName)
                    countI += 1
                Next
            Next
        Next
666:
        ' The normal end and every GoTo 666 both come here. The controls are restored and abort is
        ' cleared whether the search finished, was cancelled or hit a limit; the counts cover only
        ' this run.
        fixButtons(1)
        updateIxnonorClass = Nothing
        MsgBox(message & "Number of Additional File(s) found=" & countI & " Directories searched=" & countD & " Excluded=" & countX)
        Exit Sub
888:
        ' An error also restores the controls; otherwise the form would stay disabled with only
        ' Cancel usable.
        fixButtons(1)
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click
        ' The second argument 0 is the callPoint for this form, as the class summary names it. The
        ' first argument follows the rule of the directory dialogs: 1 to retrieve and 0 to save.
        folderExternalForm.setMode(1, 0)
        folderExternalForm.ShowDialog()
        folderExternalForm.Close()
    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        If candFiles.Items.Count = 0 Then
            ' An empty list may still go on to the dialog, so that a saved selection can be
            ' erased.
            If MsgBox("No files in current selection.(You can proceed to erase a saved selection.) Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        folderExternalForm.setMode(0, 0)
        folderExternalForm.ShowDialog()
        folderExternalForm.Close()
    End Sub

    Private Sub numButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numButton.Click
        MsgBox("Number of files in List: " & candFiles.Items.Count)
    End Sub

    Private Sub clearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearButton.Click
        candFiles.Items.Clear()
        PauseProg(messageLabel, "..Cleared ...", 1, 1)
    End Sub

    Private Sub sortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortButton.Click
        sortListObject(Me, candFiles)
    End Sub

    Private Sub viewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewButton.Click
        ' Exactly one selected file is required, since only one path is passed on to be opened.
        If candFiles.SelectedItems.Count > 1 Then
            MsgBox("Please Select 1 file only.")
            Exit Sub
        ElseIf candFiles.SelectedItems.Count = 0 Then
            MsgBox("No file selected. ")
            Exit Sub
        End If
        search.viewExternalFile(CStr(candFiles.SelectedItem))
    End Sub

    ''' <summary>
    ''' Hands the list to seeExternalForm, which copies externalSelection in its Load; callPoint 1
    ''' shows its Back button (topForm.go01).
    ''' </summary>
    Private Sub seeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seeButton.Click
        On Error GoTo 888
        If candFiles.Items.Count = 0 Then
            MsgBox("No files in the list.")
            Exit Sub
        End If
        If externalSelection.Items.Count > 0 Then
            ' Answering No replaces the earlier selection. Yes keeps it and adds only the paths
            ' not yet in it, compared without regard to case by FindStringExact.
            If MsgBox("Do you want to merge with current selection ? ", MsgBoxStyle.YesNo) = MsgBoxResult.No Then externalSelection.Items.Clear()
        End If
        For i As Integer = 0 To candFiles.Items.Count - 1
            If externalSelection.FindStringExact(candFiles.Items(i)) < 0 Then externalSelection.Items.Add(candFiles.Items(i))
        Next
        seeExternalForm.setCallPoint(1)
        Me.Close()
        topForm.go02()
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Mode 0 disables every top-level control except messageLabel and Cancel. Mode 1 re-enables
    ''' them, then disables Cancel again and clears abort.
    ''' </summary>
    Private Sub fixButtons(ByVal mode As Integer)
        ' Only top-level controls are switched; controls inside a panel or group follow their
        ' container's Enabled state.
        For i As Integer = 0 To Me.Controls.Count - 1
            Me.Controls(i).Enabled = (mode <> 0)
        Next
        If mode = 0 Then
            suppressMenu()
            messageLabel.Visible = True
            messageLabel.Enabled = True
            cancelSearchButton.Enabled = True
        Else
            unSuppressMenu()
            messageLabel.Text = ""
            ' The loop above has just re-enabled Cancel along with everything else, so it is
            ' disabled again here. abort is cleared so the next search does not stop at once.
            cancelSearchButton.Enabled = False
            abort = False
        End If
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
        topForm.showMainMenuForm()
    End Sub
End Class
