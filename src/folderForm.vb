''' <summary>
''' Lets a user store the file list shown in `currentSelection` as named folders in the `tSelection`
''' table, and later load those files back. `updatelist` reloads the current user's folders into
''' `folderList` and, in the same loop and order, into the `folders` array. The handlers then turn
''' `folderList.SelectedIndex` into a `folderId` through that array. A folder's files are kept as
''' one comma-separated string of docIds, and retrieving a folder looks up each docId in `tIndex`.
''' `setMode` picks the retrieve layout (1) or the save layout (any other value) and reloads the
''' list. Each handler that writes a folder sets `ixnonorFolderName` before reloading, so
''' `updatelist` can select that folder again.
''' </summary>
Public Class folderForm
    ''' <summary>
    ''' A `mode` of 1 means the form retrieves folders, and any other value means it saves them.
    ''' `folderId` holds the id of the folder the last handler acted on, taken from `folders`.
    ''' </summary>
    Private mode As Integer, folderId As Integer
    ''' <summary>
    ''' Holds the comma-separated docId string being built for saving; for example, documents with
    ''' ids 12, 40 and 7 give "12,40,7".
    ''' </summary>
    Private currentSelection2 As String
    ''' <summary>
    ''' The `SelectCommand` of this shared adapter is replaced for each query and disposed when that
    ''' query is finished.
    ''' </summary>
    Private da As New OleDb.OleDbDataAdapter
    Private dr As OleDb.OleDbDataReader
    ''' <summary>
    ''' Runs in step with `folderList`: entry i in the list is `folders(i)`, because both are filled
    ''' by the same loop. Every handler depends on this to turn `SelectedIndex` into a `folderId`.
    ''' </summary>
    Private folders() As folderType

    Private Structure folderType
        Public folderName As String, folderId As Integer
    End Structure


    Private Sub folderForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim maxRecord As Integer, j As Integer
        ' Setting this to 1 means the form is resized only when `currentZoomSize` is something
        ' other than 1.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        updatelist()
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        Me.modeLabel.BackColor = Color.FromArgb(ixnonorColors(1))
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(Me.saveButton, "Save FileNames to a selection folder.")
        ToolTip1.SetToolTip(Me.retrieveButton, "Retrieve FileNames from a saved selection folder.")
        ToolTip1.SetToolTip(Me.renameButton, "Rename a saved selection folder.")
        ToolTip1.SetToolTip(Me.save2Button, "Save selected FileNames in a new selection folder.")
        ToolTip1.SetToolTip(Me.deleteButton, "Delete a saved selection folder.")


    End Sub

    ''' <summary>
    ''' Rebuilds the folder list from the `tSelection` rows of `userId`, sorted by `folderName`. In
    ''' retrieve mode nothing is selected afterwards. Otherwise, any entry whose name matches
    ''' `ixnonorFolderName`, ignoring case, is selected and copied into `existingFolderText`. Any
    ''' error is shown in a message box.
    ''' </summary>
    Private Sub updatelist()
        Dim ds As New DataSet, rw As Object, index As Integer, i As Integer

        On Error GoTo errorHandler
        folderList.Items.Clear()

        da.SelectCommand = New OleDb.OleDbCommand("select * from tSelection where userId = " & _
           userId & " order by folderName ", con)

        da.Fill(ds, "tSelection")
        ' With zero rows the upper bound is -1, so the array is empty and the loop below does not
        ' run.
        ReDim folders(ds.Tables("tSelection").Rows.Count - 1)
        index = 0
        For Each rw In ds.Tables("tSelection").Rows
            folders(index).folderName = rw("folderName")
            folders(index).folderId = rw("folderId")
            folderList.Items.Add(rw("folderName"))
            index = index + 1
        Next
        ds.Dispose()
        da.SelectCommand.Dispose()
        If mode = 1 Then
            folderList.SelectedIndex = -1
            existingFolderText.Text = ""
        Else
            ' The match ignores case, so a stored "Default" matches "DEFAULT". If nothing matches,
            ' `SelectedItem` is Nothing and the existing-name box is left empty.
            For i = 0 To folderList.Items.Count - 1
                If UCase(folderList.Items.Item(i)) = UCase(ixnonorFolderName) Then
                    folderList.SetSelected(i, True)
                End If
            Next
            existingFolderText.Text = folderList.SelectedItem
        End If
        ' The new-name box is cleared on every reload, so after a rename or a new save it no
        ' longer holds the name just used.
        newFolderText.Text = ""
        Exit Sub
errorHandler:
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Mode 1 shows Retrieve and Rename, and locks `existingFolderText` so the folder name can only
    ''' come from the list. Any other mode shows Save, Save-new and `CheckBox2`. The list is then
    ''' reloaded so its selection matches the mode.
    ''' </summary>
    Public Sub setMode(ByVal _mode As Integer)
        mode = _mode

        If mode = 1 Then
            save2Button.Visible = False
            CheckBox2.Visible = False
            existingFolderText.Enabled = False
            modeLabel.Text = "Retrieving selections"
            saveButton.Visible = False
            retrieveButton.Visible = True
            renameButton.Visible = True
        Else
            save2Button.Visible = True
            CheckBox2.Visible = True
            existingFolderText.Enabled = True
            modeLabel.Text = "Save selections"
            saveButton.Visible = True
            retrieveButton.Visible = False
            renameButton.Visible = False
        End If
        updatelist()
    End Sub

    ''' <summary>
    ''' Renames the selected folder. It needs a folder to be selected and a new name that is not
    ''' empty and does not match any listed name, ignoring case. After the update it stores the new
    ''' name and reloads the list.
    ''' </summary>
    Private Sub renameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles renameButton.Click
        Dim index As Integer, nextId As Integer
        Dim found As Boolean, cmd As OleDb.OleDbCommand
        On Error GoTo errorHandler
        If folderList.SelectedIndex < 0 Then
            MsgBox("No Selection folder selected.")
            Exit Sub
        End If
        newFolderText.Text = Trim(newFolderText.Text)
        If Len(newFolderText.Text) = 0 Then
            MsgBox("No new Selection folder Name entered")
            Exit Sub
        End If
        found = False
        index = 0
        ' This check includes the selected folder itself, so a rename that only changes letter
        ' case is refused as a duplicate.
        Do While found = False And index <= folderList.Items.Count - 1
            If UCase(newFolderText.Text) = UCase(folderList.Items.Item(index).ToString) Then
                MsgBox("Selection Folder name already exists")

                found = True
                Exit Sub
            Else
                index = index + 1
            End If
        Loop
        folderId = folders(folderList.SelectedIndex).folderId
        ' Only the new name is passed as a parameter; the row is found by the `folderId` taken
        ' from `folders`.
        cmd = New OleDb.OleDbCommand("update tSelection set folderName=? where folderId=" & _
            folderId, con)
        cmd.Parameters.AddWithValue("@folderName", newFolderText.Text)
        cmd.ExecuteNonQuery()
        ixnonorFolderName = newFolderText.Text
        cmd.Dispose()

        updatelist()

        Exit Sub
errorHandler:
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Loads the chosen folder's saved docId string and splits it on commas. Each id is looked up
    ''' in `tIndex`, and rows that are not suppressed are added to `currentSelection`. The user then
    ''' gets a count of files added and a count of files missing or suppressed.
    ''' </summary>
    Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click
        Dim ans As Integer, str1() As String, rd As OleDb.OleDbDataReader
        Dim previousLen As Integer, j As Integer, docid As Long, cmd2 As OleDb.OleDbDataAdapter
        Dim suppressCount As Integer = 0, extraCount As Integer = 0, i As Integer
        Dim doc As ClassData.fileClassFileName
        On Error GoTo errorHandler
        existingFolderText.Text = Trim(existingFolderText.Text)
        If Len(existingFolderText.Text) = 0 Then
            MsgBox("No Selection folder selected.")
            Exit Sub
        End If
        folderId = folders(folderList.SelectedIndex).folderId
        If currentSelection.Items.Count > 0 Then
            ' Answering No clears the current list first. Answering Yes keeps it, and entries
            ' already shown are skipped further down.
            ans = MsgBox("Do you want to merge with current selection ? ", vbYesNo)
            If ans = vbNo Then
                currentSelection.Items.Clear()
            Else
            End If
        End If
        messageLabel.Visible = True
        da.SelectCommand = New OleDb.OleDbCommand("select * from tSelection where userId = " & _
           userId & " and folderId = " & folderId, con)
        dr = da.SelectCommand.ExecuteReader()
        If dr.HasRows Then
            dr.Read()
            ' If the `selection` column is NULL, no files are loaded and no summary is shown.
            If Not IsDBNull(dr("selection")) Then
                ixnonorFolderName = dr("folderName")
                ' "12,,40" splits into "12", "" and "40"; the blank piece is skipped, and `Val`
                ' turns "40" into 40.
                str1 = Split(dr("selection"), ",")
                Dim da2 As New OleDb.OleDbDataAdapter
                For i = 0 To UBound(str1)
                    If Len(Trim(str1(i))) > 0 Then
                        docid = Val(str1(i))
                        da2.SelectCommand = New OleDb.OleDbCommand("select * from tIndex where docId = " & docid, con)

                        Dim dr2 As OleDb.OleDbDataReader = da2.SelectCommand.ExecuteReader()
                        If dr2.HasRows Then
                            dr2.Read()
                            ' A row marked `suppress` = 1 and a docId with no row in `tIndex` both
                            ' increase `suppressCount`, so the summary's second number covers both
                            ' cases.
                            If dr2("suppress") = 1 Then
                                suppressCount = suppressCount + 1
                            Else
                                ' A file is added only if its `fileFullName` does not exactly
                                ' match an entry already shown in the list, so merging does not
                                ' add the same file twice.
                                If currentSelection.FindStringExact(dr2("fileFullName")) < 0 Then
                                    doc = New ClassData.fileClassFileName(dr2)
                                    currentSelection.Items.Add(doc)
                                    extraCount = extraCount + 1
                                End If
                            End If
                        Else
                            suppressCount = suppressCount + 1
                        End If
                        dr2.Close()
                    End If
                    ' This runs whenever `extraCount` is a multiple of 100, including 0. So the
                    ' label refreshes on every id until the first file is added, and `DoEvents`
                    ' keeps the window responsive during long loads.
                    If extraCount Mod 100 = 0 Then
                        messageLabel.Text = "Retrieving .." & extraCount
                        Application.DoEvents()
                    End If
                Next
                da2.Dispose()
                existingFolderText.Text = ""

                MsgBox("Number of Additional files Retrieved: " & extraCount & vbCrLf & _
                       "Number of files Not found or Suppressed: " & suppressCount)
            End If
        Else
            MsgBox("No files Retrived. ")
        End If
        messageLabel.Text = ""
        ' The reader is closed here on success; the error handler below closes it on failure.
        dr.Close()
        dr = Nothing
        da.SelectCommand.Dispose()

        ' When `CheckBox1` is ticked, the form closes after a successful retrieve.
        If CheckBox1.Checked Then
            exitButton_Click(sender, e)
        End If
        Exit Sub
errorHandler:
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
        If Not dr Is Nothing Then dr.Close()

    End Sub

    ''' <summary>
    ''' Overwrites the selected folder's name and its docId string with the current list. The name
    ''' typed in `existingFolderText` replaces the stored one, limited to 40 characters.
    ''' </summary>
    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        Dim i As Integer, cmd As New OleDb.OleDbCommand, found As Boolean
        Dim j As Integer, doc As ClassData.fileClassFileName

        On Error GoTo errorHandler
        existingFolderText.Text = Trim(existingFolderText.Text)
        If folderList.SelectedIndex < 0 Then
            MsgBox("No Selection folder selected.")
            Exit Sub
        End If

        If Len(existingFolderText.Text) = 0 Then
            MsgBox("No folder name selected.")
            Exit Sub
        End If

        folderId = folders(folderList.SelectedIndex).folderId
        If Len(existingFolderText.Text) > 40 Then
            MsgBox("Max. 40 chars only.")
            Exit Sub
        End If
        found = False
        i = 0
        ' The selected folder's own entry is skipped, so saving under its current name, or with
        ' only a change of case, is allowed.
        Do While found = False And i <= folderList.Items.Count - 1
            If i = folderList.SelectedIndex Then
            Else
                If UCase(existingFolderText.Text) = UCase(folderList.Items.Item(i).ToString) Then
                    MsgBox("Selection Folder name already exists.")
                    found = True
                    Exit Sub
                End If
            End If
            i = i + 1
        Loop

        folderId = folders(folderList.SelectedIndex).folderId
        currentSelection2 = ""
        ' An evaluation copy refuses to save when the list holds more than `maxRecord` files.
        If evaluation And currentSelection.Items.Count > maxRecord Then
            MsgBox("Sorry, Evaluation Copy has a limit of " & maxRecord & " file names only.")
            Exit Sub
        End If
        messageLabel.Visible = True
        ' Builds the docId string, putting a comma before every item except the first. The
        ' progress label refreshes every 200 items, starting at item 0.
        For i = 0 To currentSelection.Items.Count - 1
            If Len(currentSelection2) > 0 Then
                currentSelection2 = currentSelection2 & ","
            End If
            doc = currentSelection.Items.Item(i)
            currentSelection2 = currentSelection2 & doc.getDocId
            If i Mod 200 = 0 Then
                messageLabel.Text = "Saving ..." & i
                Application.DoEvents()
            End If
        Next
        ' The update is limited to both `userId` and `folderId`, so only the current user's row is
        ' changed.
        cmd = New OleDb.OleDbCommand("Update tSelection set folderName=? , selection=? where userId = " & userId & _
           " and folderId = " & folderId, con)
        cmd.Parameters.AddWithValue("@foldername", existingFolderText.Text)
        cmd.Parameters.AddWithValue("@selection", currentSelection2)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' The name is stored before `updatelist` runs, so the saved folder is selected again after
        ' the reload.
        ixnonorFolderName = existingFolderText.Text
        updatelist()
        messageLabel.Text = ""
        MsgBox("Selection Folder Saved.")
        If CheckBox1.Checked Then
            exitButton_Click(sender, e)
        End If
        Exit Sub
errorHandler:
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Copies the clicked name into `existingFolderText`. Save uses it as the folder's new name,
    ''' and Retrieve checks it is not empty before going on.
    ''' </summary>
    Private Sub folderList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles folderList.Click
        existingFolderText.Text = folderList.SelectedItem
    End Sub

    ''' <summary>
    ''' Creates a new folder row holding the current list. The name must not be empty, must be at
    ''' most 40 characters, and must not match an existing name, ignoring case. An empty list is
    ''' saved only after the user confirms.
    ''' </summary>
    Private Sub save2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save2Button.Click
        Dim i As Integer, found As Boolean, ans As Integer

        Dim cmd As OleDb.OleDbCommand, nextId As Integer
        On Error GoTo errorHandler
        newFolderText.Text = Trim(newFolderText.Text)
        If Len(newFolderText.Text) = 0 Then
            MsgBox("No new Selection folder name entered.")
            Exit Sub
        End If
        If Len(newFolderText.Text) > 40 Then
            MsgBox("Max. 40 chars only ")
            Exit Sub
        End If

        found = False
        i = 0
        Do While found = False And i <= folderList.Items.Count - 1
            If UCase(newFolderText.Text) = UCase(folderList.Items.Item(i).ToString) Then
                MsgBox("Selection Folder name already exists.")
                found = True
                Exit Sub
            End If
            i = i + 1
        Loop
        If currentSelection.Items.Count = 0 Then
            ans = MsgBox("No current selection, i.e. saving an empty folder. Continue?", vbYesNo)
            If ans = vbNo Then Exit Sub
        End If

        currentSelection2 = ""
        If evaluation And currentSelection.Items.Count > maxRecord Then
            MsgBox("Sorry, Evaluation Copy has a limit of " & maxRecord & " file names only.")
            Exit Sub
        End If
        messageLabel.Visible = True
        For i = 0 To currentSelection.Items.Count - 1
            If Len(currentSelection2) > 0 Then
                currentSelection2 = currentSelection2 & ","
            End If
            doc2 = currentSelection.Items.Item(i)
            currentSelection2 = currentSelection2 & doc2.getDocId
            If i Mod 200 = 0 Then
                messageLabel.Text = "Saving ... " & i
                Application.DoEvents()
            End If
        Next
        Dim recordFound As Boolean = False

        ' Reads the `folderId` of every row in the table, for all users, in ascending order. It
        ' passes them to `getNextId` with 1, and uses the result as the new row's `folderId`.
        da.SelectCommand = New OleDb.OleDbCommand("select folderId from tSelection order by folderId ", con)
        dr = da.SelectCommand.ExecuteReader()
        nextId = getNextId(dr, 1)

        cmd = New OleDb.OleDbCommand("insert into tSelection (folderName, selection,userId, folderId ) " & _
            "Values (?, ?," & userId & ", " & nextId & " ) ", con)
        cmd.Parameters.AddWithValue("@foldername", newFolderText.Text)
        cmd.Parameters.AddWithValue("@selection", currentSelection2)
        cmd.ExecuteNonQuery()
        ' The id reader stays open until the insert has run, and only then is it closed.
        dr.Close()
        dr = Nothing
        cmd.Dispose()
        da.SelectCommand.Dispose()
        ixnonorFolderName = newFolderText.Text
        updatelist()
        MsgBox("New Selection Folder Saved.")
        messageLabel.Text = ""
        ' This handler closes the form when `CheckBox2` is ticked, while Save and Retrieve check
        ' `CheckBox1`.
        If CheckBox2.Checked Then
            exitButton_Click(sender, e)
        End If
        Exit Sub
errorHandler:
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Deletes the selected folder row for this user. Folder 1 can never be deleted, and the typed
    ''' word must equal "SURE", ignoring case.
    ''' </summary>
    Private Sub deleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteButton.Click
        Dim cmd As OleDb.OleDbCommand
        On Error GoTo errorHandler
        If folderList.SelectedIndex < 0 Then
            MsgBox("No Selection folder selected.")
            Exit Sub
        End If

        folderId = folders(folderList.SelectedIndex).folderId
        If folderId = 1 Then
            MsgBox("Default Selection folder cannot be deleted")
            Exit Sub
        End If
        If UCase(passwordText.Text) <> "SURE" Then
            MsgBox("Password Incorrect. Password is: sure")
            Exit Sub
        End If

        cmd = New OleDb.OleDbCommand("Delete from tSelection where userId=" & userId & _
           " and folderId=" & folderId, con)
        cmd.ExecuteNonQuery()

        ' After the reload, the deleted folder is gone from both `folderList` and `folders`. In
        ' save mode, nothing is selected unless `ixnonorFolderName` still names an existing
        ' folder.
        updatelist()

        cmd.Dispose()
        MsgBox("Selection Folder deleted ")
        Exit Sub
errorHandler:
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Closes the form; the other handlers also call it when their close-after checkbox is ticked.
    ''' </summary>
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub
End Class
