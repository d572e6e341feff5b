''' <summary>
''' Lets the user save, rename, delete, check and reload named sets of directories to exclude from
''' the search, kept as rows of texcludeD for the current user. Each set's directories are one
''' string joined with Chr(30) and are copied to or from searchMyComputerForm.excludeList.
''' updatelist reloads the rows into folderList and the parallel folders array, so a list index maps
''' to that row's folderId. setMode picks mode 1 (retrieve and rename) or any other value (save and
''' save as new), and each handler that changes a row calls updatelist again so the list and array
''' stay in step.
''' </summary>
Public Class excludeDForm
    ' this form performs the saving and retreiving of a set of directories selected 
    ' for exclusion during the file search functions.
    Private Structure folderType
        ''' <summary>
        ''' Row's display name and key; element i of folders belongs to item i of folderList.
        ''' </summary>
        Public folderName As String
        Public folderId As Integer
    End Structure
    ''' <summary>
    ''' 1 means retrieve mode; any other value, including the default 0 before setMode runs, means
    ''' save mode.
    ''' </summary>
    Private mode As Integer
    ''' <summary>
    ''' Key of the set the last handler acted on, taken from folders at the list's selected index.
    ''' </summary>
    Private folderId As Integer
    ''' <summary>
    ''' Exclude-list entries joined with Chr(30), built just before a save or insert.
    ''' </summary>
    Dim currentSelection2 As String
    ''' <summary>
    ''' Shared adapter; each query puts a new SelectCommand on it and disposes it when done.
    ''' </summary>
    Dim da As New OleDb.OleDbDataAdapter
    Dim dr As OleDb.OleDbDataReader
    Dim folders() As folderType

    Private Sub folderExternalForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' activated upon loading of form.
        previousZoomSize = 1
        ' previousZoomSize is set to 1 just above, so the form is resized only when
        ' currentZoomSize is not 1.
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        updatelist()
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        modeLabel.BackColor = Color.FromArgb(ixnonorColors(7))
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(updateButton, "Update Directory validity. Directory movements may caused previous selected Directory names invalid.")
        ToolTip1.SetToolTip(saveButton, "Save DirectoryNames to a selection.")
        ToolTip1.SetToolTip(retrieveButton, "Retrieve DirectoryNames from a selection folder.")
        ToolTip1.SetToolTip(renameButton, "Rename a selection folder.")
        ToolTip1.SetToolTip(save2Button, "Save selected DirectoryNames in a selection folder.")
        ToolTip1.SetToolTip(deleteButton, "Delete a Selection.")
    End Sub

    Private Sub updatelist()
        ' upon loading of form, this procedure is called to update the list of selected directories stored
        On Error GoTo 888
        folderList.Items.Clear()
        ' Sorting by folderName here is what keeps the list items and the folders array in the
        ' same order.
        da.SelectCommand = New OleDb.OleDbCommand("select * from texcludeD where userId = " & userId & " order by folderName ", con)
        Dim ds As New DataSet
        da.Fill(ds, "texcludeD")
        ' With no rows this makes a zero-length array, the loop adds nothing, and the list is left
        ' empty.
        ReDim folders(ds.Tables("texcludeD").Rows.Count - 1)
        Dim i As Integer = 0
        For Each row In ds.Tables("texcludeD").Rows
            folders(i).folderName = row("folderName")
            folders(i).folderId = row("folderId")
            folderList.Items.Add(row("folderName"))
            i = i + 1
        Next
        ' In retrieve mode nothing is preselected, so the user must pick a set first; otherwise
        ' the set named by the shared mySearchExcludeFolderName is selected.
        If mode = 1 Then
            folderList.SelectedIndex = -1
            existingFolderText.Text = ""
        Else
            For i = 0 To folderList.Items.Count - 1
                ' Names are matched case-insensitively; if none matches, nothing is selected.
                If UCase(folderList.Items(i)) = UCase(mySearchExcludeFolderName) Then
                    folderList.SelectedIndex = i
                End If
            Next
            existingFolderText.Text = folderList.SelectedItem
        End If
        ds.Dispose()
        da.SelectCommand.Dispose()
        newFolderText.Text = ""
        Exit Sub
888:
        ' Every handler ends with this label: any runtime error skips the remaining steps and
        ' shows the form name, method name and error text.
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Public Sub setMode(ByVal _mode As Integer)
        ' this routine is used to set up the form in which mode. 1 = for searching
        ' else for saving. The form displayed will be different
        ' in the setting mode, the 3 parts on creatin a new selection set can be accessed.
        ' in the searching mode, saving is hidden and retrieving is shown. The "name" of a selection
        ' set can be changed here.
        mode = _mode
        ' Only one button group is shown per mode, so save and retrieve can't both be reached from
        ' a single opening of the form.
        If mode = 1 Then
            save2Button.Visible = False
            CheckBox2.Visible = False
            existingFolderText.Enabled = False
            modeLabel.Text = "Retrieving Specified Directories to be Excluded."

            saveButton.Visible = False
            retrieveButton.Visible = True
            renameButton.Visible = True
        Else
            save2Button.Visible = True
            CheckBox2.Visible = True
            existingFolderText.Enabled = True
            modeLabel.Text = "Save Specified Directories to be Excluded."

            saveButton.Visible = True
            retrieveButton.Visible = False
            renameButton.Visible = False
        End If
        ' Reloading after the mode is set lets updatelist apply that mode's selection rule.
        updatelist()
    End Sub

    Private Sub renameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles renameButton.Click
        ' this routine is called when the renameButton is clicked. A folder must be chosen before this is activated
        ' this button is displayed only in search mode. It changes only the "name" of the selection set.
        On Error GoTo 888
        If folderList.SelectedIndex < 0 Then
            MsgBox("No Selection folder selected.")
            Exit Sub
        End If

        newFolderText.Text = Trim(newFolderText.Text)
        If Len(newFolderText.Text) = 0 Then
            MsgBox("No new Selection folder Name entered")
            Exit Sub
        End If
        Dim found As Boolean = False
        Dim i As Integer = 0
        ' The new name is checked against every set, including the selected one, so renaming a set
        ' to its own name, even with different case, is refused.
        While Not found And i <= folderList.Items.Count - 1
            If UCase(newFolderText.Text) = UCase(folderList.Items(i).ToString) Then
                MsgBox("Selection Folder name already exists")
                found = True
                Exit Sub
            End If
            i = i + 1
        End While
        folderId = folders(folderList.SelectedIndex).folderId
        ' The row is matched by folderId alone, and the name is passed as a parameter.
        Dim cmd As New OleDb.OleDbCommand("update texcludeD set folderName=? where folderId=" & folderId, con)
        cmd.Parameters.AddWithValue("@folderName", newFolderText.Text)
        cmd.ExecuteNonQuery()
        ' The shared name is updated so other code sees the renamed set as the current one.
        mySearchExcludeFolderName = newFolderText.Text
        cmd.Dispose()
        updatelist()
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click
        ' this routine is activated only in the search mode. It adds the selected set of directories to the
        'selected list and reset the search flag.
        On Error GoTo 888
        existingFolderText.Text = Trim(existingFolderText.Text)
        If Len(existingFolderText.Text) = 0 Then
            MsgBox("No folder selected")
            Exit Sub
        End If
        ' The key comes from the list's selected index, which indexes into folders in parallel.
        folderId = folders(folderList.SelectedIndex).folderId
        Dim ans As Integer
        If searchMyComputerForm.excludeList.Items.Count > 0 Then
            ans = MsgBox("Do you want to merge with current selection ? ", MsgBoxStyle.YesNo)
            ' Answering No replaces the current exclude list; Yes merges the set into it.
            If ans = DialogResult.No Then
                searchMyComputerForm.excludeList.Items.Clear()
            End If
        End If
        da.SelectCommand = New OleDb.OleDbCommand("select * from texcludeD where userId = " & userId & " and folderId = " & folderId, con)
        dr = da.SelectCommand.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            If Not IsDBNull(dr("excludeD")) Then
                Dim folder() As String
                ' For example, "C:\A" & Chr(30) & "C:\B" splits into two paths; if C:\B no longer
                ' exists, only C:\A is added.
                folder = Split(dr("excludeD"), Chr(30))
                For i = 0 To UBound(folder)
                    If Len(Trim(folder(i))) > 0 Then
                        If System.IO.Directory.Exists(folder(i)) Then
                            ' FindStringExact ignores case, so a path already in the list under
                            ' any casing is not added twice.
                            If searchMyComputerForm.excludeList.FindStringExact(folder(i)) < 0 Then
                                searchMyComputerForm.excludeList.Items.Add(folder(i))
                                ' The exclude check box is ticked only when at least one path was
                                ' actually added.
                                searchMyComputerForm.excludeCheck.Checked = True
                            End If
                        End If
                    End If
                Next
                ' A row whose excludeD is null adds nothing, keeps the shared name unchanged and
                ' shows no message.
                mySearchExcludeFolderName = dr("folderName")
                MsgBox(" Directories to be excluded Retrived.")
            End If
        Else
            MsgBox("No Dirs Retrived. ")
        End If
        dr.Close()
        dr = Nothing
        da.SelectCommand.Dispose()
        ' CheckBox1 closes the form after a successful retrieve or save.
        If CheckBox1.Checked Then
            exitButton_Click(sender, e)
        End If
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        On Error GoTo 888
        ' this routine is executed when the button saveButton is clicked. It updates the selection 
        ' set with the new set of directories to be excluded. This button is displayed only in the 
        ' save mode
        If folderList.SelectedIndex < 0 Then
            MsgBox("No folder selected.")
            Exit Sub
        End If

        existingFolderText.Text = Trim(existingFolderText.Text)

        If Len(existingFolderText.Text) = 0 Then
            MsgBox("No folder name selected.")
            Exit Sub
        End If
        folderId = folders(folderList.SelectedIndex).folderId
        Dim found As Boolean = False
        Dim i As Integer = 0
        ' The selected row is skipped, so a set can be saved under its own current name; only a
        ' clash with another set is refused.
        While Not found And i <= folderList.Items.Count - 1
            If Not i = folderList.SelectedIndex Then
                If UCase(existingFolderText.Text) = UCase(folderList.Items(i).ToString) Then
                    MsgBox("Folder name already exists")
                    found = True
                    Exit Sub
                End If
            End If
            i = i + 1
        End While
        folderId = folders(folderList.SelectedIndex).folderId
        currentSelection2 = ""
        ' The whole current exclude list overwrites the selected set's directories, and its name
        ' is taken from existingFolderText.
        For i = 0 To searchMyComputerForm.excludeList.Items.Count - 1
            If Len(currentSelection2) > 0 Then
                currentSelection2 = currentSelection2 & Chr(30)
            End If
            currentSelection2 = currentSelection2 & searchMyComputerForm.excludeList.Items(i)
        Next
        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand("update tExcludeD set folderName=?, excludeD=? where userId = " & userId & " and folderId = " & folderId, con)
        cmd.Parameters.AddWithValue("@folderName", existingFolderText.Text)
        cmd.Parameters.AddWithValue("@excludeD", currentSelection2)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' Setting the shared name before updatelist makes the saved set stay selected after the
        ' reload.
        mySearchExcludeFolderName = existingFolderText.Text
        updatelist()
        MsgBox("Selection of Direcotries to be excluded Saved.")
        If CheckBox1.Checked Then
            exitButton_Click(sender, e)
        End If
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub folderList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles folderList.Click
        ' when a list is clicked, the name of the selection set is displayed in the selected name box.
        existingFolderText.Text = folderList.SelectedItem
    End Sub

    Private Sub save2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save2Button.Click
        On Error GoTo 888
        'this routine is called when save2Button is clicked. It saves the current selection as a new selection set
        newFolderText.Text = Trim(newFolderText.Text)
        If Len(newFolderText.Text) = 0 Then
            MsgBox("No new folder entered")
            Exit Sub
        End If
        Dim found As Boolean = False
        Dim i As Integer = 0
        ' Any existing name, compared without case, blocks creating the new set.
        While Not found And i <= folderList.Items.Count - 1
            If UCase(newFolderText.Text) = UCase(folderList.Items(i).ToString) Then
                MsgBox("Folder name already exists")
                found = True
                Exit Sub
            End If
            i = i + 1
        End While
        Dim ans As Integer
        ' Saving an empty list needs a Yes; the stored excludeD is then an empty string.
        If searchMyComputerForm.excludeList.Items.Count = 0 Then
            ans = MsgBox("No current selection, i.e. saving an empty folder. Continue?", MsgBoxStyle.YesNo)
            If ans = DialogResult.No Then
                Exit Sub
            End If
        End If
        currentSelection2 = ""
        For i = 0 To searchMyComputerForm.excludeList.Items.Count - 1
            If Len(currentSelection2) > 0 Then
                currentSelection2 = currentSelection2 & Chr(30)
            End If
            currentSelection2 = currentSelection2 & searchMyComputerForm.excludeList.Items(i).ToString
        Next
        Dim id As Integer

        Dim displaySelect As Boolean = False
        ' The key is chosen from every folderId in the table, across all users, by passing the
        ' sorted ids to getNextId with 1.
        da.SelectCommand = New OleDb.OleDbCommand("select folderId from texcludeD order by folderId ", con)
        dr = da.SelectCommand.ExecuteReader
        id = getNextId(dr, 1)
        dr.Close()
        ' The name and paths are parameters, while userId and the new id are put into the SQL
        ' text.
        Dim cmd As New OleDb.OleDbCommand("Insert into tExcludeD (folderName, excludeD, userId, folderId) values (?,?, " & _
            userId & "," & id & ")" _
        , con)
        cmd.Parameters.AddWithValue("@folderName", newFolderText.Text)
        cmd.Parameters.AddWithValue("@excludeD", currentSelection2)

        cmd.ExecuteNonQuery()
        mySearchExcludeFolderName = newFolderText.Text
        cmd.Dispose()
        dr = Nothing
        da.SelectCommand.Dispose()
        updatelist()
        MsgBox("New Folder Saved")
        ' CheckBox2 closes the form after a set is saved as new.
        If CheckBox2.Checked Then
            exitButton_Click(sender, e)
        End If
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub deleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteButton.Click
        On Error GoTo 888
        ' this procedure is called when deleteButton is clicked. All selected foldersets can be 
        'deleted except the default set.
        ' a password is required to avoid accidential deletion
        If folderList.SelectedIndex < 0 Then
            MsgBox("No folder selected.")
            Exit Sub
        End If

        passwordText.Text = Trim(passwordText.Text)
        ' Deletion needs a fixed confirmation word typed in passwordText, compared after trimming
        ' and ignoring case.
        If UCase(passwordText.Text) <> "SURE" Then
            MsgBox("Wrong password. Passowrd is: sure")
            Exit Sub
        End If

        folderId = folders(folderList.SelectedIndex).folderId

        ' The set whose folderId is 1 is protected and can never be deleted.
        If folderId = 1 Then
            MsgBox("Default folder cannot be deleted")
            Exit Sub
        End If
        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand("Delete from tExcludeD where userId=" & userId & " and folderId=" & folderId, con)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' Deleting removes the selected item, and reloading keeps the list and the folders array
        ' aligned.
        updatelist()
        MsgBox("Folder deleted ")
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub updateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updateButton.Click
        ' this procedure is activated when the updateButton is clicked. It updates all the 
        ' directories in the selection sets to make sure all strings are valid directory paths
        ' Should the path no longer be valid, e.g. deleted thru movements, it will be taken off
        ' from the selection set.
        Dim folder As String
        ' Total number of paths removed across all of the user's sets, shown at the end.
        Dim numRemoved = 0
        ' Number of paths dropped from the current row; the row is written back only when this is
        ' above zero.
        Dim updateOk As Integer = 0
        On Error GoTo 888
        da.SelectCommand = New OleDb.OleDbCommand("select * from texcludeD where userId = " & userId, con)
        dr = da.SelectCommand.ExecuteReader
        ' This local array hides the folderList list box for the rest of the method.
        Dim folderList() As String
        Dim i As Integer
        Dim cmd As OleDb.OleDbCommand
        ' Each set of the user is checked in turn while the reader stays open.
        While dr.Read

            updateOk = 0
            ' A null or empty excludeD is left as it is and counts nothing.
            If IsDBNull(dr("excludeD")) Then folder = "" Else folder = dr("excludeD")
            If Len(folder) > 0 Then
                folderList = Split(folder, Chr(30))
                folder = ""
                For i = 0 To UBound(folderList)
                    ' Missing paths are dropped and existing ones rejoined with Chr(30); for
                    ' example, A, B, C with B missing becomes A and C, counting 1. An empty piece
                    ' between two separators fails the check and also counts as removed.
                    If Not System.IO.Directory.Exists(folderList(i)) Then
                        folderList(i) = ""
                        updateOk = updateOk + 1
                    Else
                        If Len(folder) > 0 Then
                            folder = folder & Chr(30)
                        End If
                        folder = folder & folderList(i)
                    End If
                Next
            End If
            numRemoved = numRemoved + updateOk
            If updateOk > 0 Then
                ' The row is matched by the folderId of the reader's current row.
                cmd = New OleDb.OleDbCommand("Update texcludeD set excludeD=? where folderid=" & dr("folderId"), con)
                cmd.Parameters.AddWithValue("@excludeD", folder)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        End While
        MsgBox("Updated. Number of Invalid directories removed= " & numRemoved)

        dr.Close()
        dr = Nothing
        da.SelectCommand.Dispose()
        Exit Sub
888:
        ' On error the reader is closed if still open, so the shared dr is not left holding an
        ' open reader.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' The other handlers also call this directly to close the form when their close check box is
    ''' ticked.
    ''' </summary>
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub

End Class
