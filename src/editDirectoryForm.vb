''' <summary>
''' Lets an administrator pick subdirectories under ixnonorFilesDir from a folder tree and build,
''' for each user in tUser, the list of subdirectories that user is restricted to. On load, the tree
''' gets the first level of folders and the combo gets one userType per tUser row. Choosing a user
''' splits that user's restrictedTo string into the list box. Adding, removing, clearing or pruning
''' entries calls updateRestrictedTo, which rebuilds the comma-wrapped string on the selected
''' userType in memory only. saveButton then writes every user's string back to tUser, and tree
''' levels below the first are filled in as nodes are expanded.
''' </summary>
Public Class editDirectoryForm
    Private Sub editDirectoryForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        ' Resetting previousZoomSize to 1.0 means resizeForm runs only when currentZoomSize is
        ' something other than 1.0.
        previousZoomSize = 1.0F
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        BackColor = Color.FromArgb(ixnonorColors(0))
        headLabel.BackColor = Color.FromArgb(ixnonorColors(5))

        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(selectButton, "Click here to copy the selected directory on the left to the Right.")
        ToolTip1.SetToolTip(removeButton, "Remove the selected Item from the list.")
        ToolTip1.SetToolTip(clearButton, "Clear the above items.")
        ToolTip1.SetToolTip(saveButton, "Save the above selected subdirectories as the search scope for the above user.")
        ToolTip1.SetToolTip(updateButton, "Remove the directories that are no longer valid.")

        ' Users are loaded last because loadUsers selects index 0, and the SelectedIndexChanged
        ' handler then fills restrictedList for the first user.
        loadIxnonorTree()
        loadUsers()
        Return
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub
    Private Sub loadUsers()
        Dim command_ As System.Data.OleDb.OleDbCommand
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter
        Dim datareader As System.Data.OleDb.OleDbDataReader
        On Error GoTo err_
        loginIDCombo.Items.Clear()

        ' The shared connection con must already be open, since ExecuteReader needs an open
        ' connection.
        command_ = New System.Data.OleDb.OleDbCommand("select * from tUser order by loginID ", con)
        adapter.SelectCommand = command_

        datareader = adapter.SelectCommand.ExecuteReader
        While datareader.Read()
            ' These userType objects are the working copies that updateRestrictedTo edits and
            ' saveButton writes, so no changes are stored until Save.
            loginIDCombo.Items.Add(New ClassData.userType(CStr(datareader("loginId")), CInt(datareader("userId")), CStr(datareader("restrictedTo"))))
        End While
        datareader.Close()
        adapter.Dispose()
        ' With an empty tUser this line raises an error, which the handler reports; otherwise it
        ' fires the SelectedIndexChanged handler.
        loginIDCombo.SelectedIndex = 0
        Return
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub
    Private Sub loadIxnonorTree()
        IxnonorTreeView.Nodes.Clear()
        ' The root node gets no Tag, and selectButton relies on that to refuse the top directory.
        Dim rootNode As System.Windows.Forms.TreeNode = IxnonorTreeView.Nodes.Add(ixnonorFilesDir, ixnonorFilesDir)
        GetFolders(rootNode, ixnonorFilesDir, IxnonorTreeView)
    End Sub
    ''' <summary>
    ''' Adds only the immediate subfolders of Root, sorted by path and skipping those with the
    ''' System attribute. Each added node carries its DirectoryInfo in Tag for the expand and select
    ''' handlers. When Node is Nothing, a new root node is created.
    ''' </summary>
    Private Sub GetFolders(ByVal Node As System.Windows.Forms.TreeNode, ByVal Root As String, ByVal Tree As System.Windows.Forms.TreeView)
        Dim SubFolder As System.IO.DirectoryInfo
        Dim Folders() As String
        Dim SubNode As System.Windows.Forms.TreeNode
        If Node Is Nothing Then
            Node = Tree.Nodes.Add(Root, System.IO.Path.GetDirectoryName(Root))
        End If
        ' There is no error handler here, so a missing or unreadable Root goes up to the Load
        ' handler's message box.
        Folders = System.IO.Directory.GetDirectories(Root, "*", System.IO.SearchOption.TopDirectoryOnly)
        System.Array.Sort(Folders)
        For Each SubFolderName As String In Folders
            SubFolder = New System.IO.DirectoryInfo(SubFolderName)
            If (SubFolder.Attributes And System.IO.FileAttributes.System) <> System.IO.FileAttributes.System Then
                SubNode = Node.Nodes.Add(SubFolderName, SubFolder.Name)
                SubNode.Tag = SubFolder
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills Node's entire subtree, not just one level, and does not sort it. Clearing first stops
    ''' a repeated expand from adding duplicates, and Resume Next skips folders that cannot be read.
    ''' </summary>
    Private Sub GetFolderChildren(ByVal Folder As String, ByRef Node As System.Windows.Forms.TreeNode)
        On Error Resume Next ' Ignore invalid folders
        Dim SubFolder As System.IO.DirectoryInfo
        Dim SubFolders() As String
        Dim SubNode As System.Windows.Forms.TreeNode

        Node.Nodes.Clear()
        SubFolders = System.IO.Directory.GetDirectories(Folder, "*", System.IO.SearchOption.TopDirectoryOnly)
        For Each SubFolderName As String In SubFolders
            SubFolder = New System.IO.DirectoryInfo(SubFolderName)
            If (SubFolder.Attributes And System.IO.FileAttributes.System) <> System.IO.FileAttributes.System Then
                SubNode = Node.Nodes.Add(SubFolderName, SubFolder.Name)
                SubNode.Tag = SubFolder
                ' The recursion goes as deep as the folder structure, so large trees are read from
                ' disk in full here.
                GetFolderChildren(SubFolder.FullName, SubNode)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Expanding a node rebuilds the subtree of each child, so the children show expand markers.
    ''' Every expand reads the disk again, which picks up folders added since the last expand.
    ''' </summary>
    Private Sub IxnonorTreeView_afterExpand(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles IxnonorTreeView.AfterExpand
        Dim Folder As System.IO.DirectoryInfo
        For Each SubNode As System.Windows.Forms.TreeNode In e.Node.Nodes
            Folder = CType(SubNode.Tag, System.IO.DirectoryInfo)
            GetFolderChildren(Folder.FullName, SubNode)
        Next
    End Sub
    Private Sub dirNameText_Click(sender As Object, e As System.EventArgs)
        MsgBox("Ixnonor Files Dir: " & ixnonorFilesDir)
    End Sub

    ''' <summary>
    ''' Only an empty selection is acted on; choosing a node has no other effect.
    ''' </summary>
    Private Sub IxnonorTreeView_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles IxnonorTreeView.AfterSelect
        If IxnonorTreeView.SelectedNode Is Nothing Then
            MsgBox("No directory on the left selected.")
            Dim docDir As String = ""
        Else
        End If
    End Sub

    Private Sub selectButton_Click(sender As System.Object, e As System.EventArgs) Handles selectButton.Click
        On Error GoTo err_
        Dim selectedNode As System.Windows.Forms.TreeNode = IxnonorTreeView.SelectedNode
        If selectedNode Is Nothing Then
            MsgBox("No directory on the left selected.")
        Else
            Dim Folder As System.IO.DirectoryInfo
            Dim dirString As String
            ' Tag is Nothing only on the root node created by loadIxnonorTree.
            Folder = CType(selectedNode.Tag, System.IO.DirectoryInfo)
            If Folder Is Nothing Then
                MsgBox("Top Directory cannot be selected. It is by default selected.")
                Return
            Else
                dirString = Replace(Folder.FullName, IO.Path.DirectorySeparatorChar, "\")
                ' Only the first occurrence of the base folder is removed, ignoring case, so the
                ' stored entry is relative to ixnonorFilesDir. If ixnonorFilesDir is "C:\Ixnonor\", then
                ' "C:\Ixnonor\Reports" becomes "Reports". Both are compared with backslashes.
                dirString = Replace(dirString, Replace(ixnonorFilesDir, IO.Path.DirectorySeparatorChar, "\"), "", 1, 1, CompareMethod.Text)
                ' Selecting a folder whose path equals ixnonorFilesDir leaves an empty string, and
                ' nothing is added.
                If Len(Trim(dirString)) > 0 Then
                    ' The trailing backslash is part of the stored entry, and the Update check
                    ' rebuilds the full path as ixnonorFilesDir followed by the entry.
                    dirString = dirString & "\"
                    ' FindStringExact ignores case, so "reports\" counts as a duplicate of
                    ' "Reports\" and is not added.
                    If restrictedList.FindStringExact(dirString) < 0 Then
                        addDirectory(dirString, restrictedList, 0)
                    End If
                End If
            End If
        End If
        ' Runs even when nothing was added, which simply rewrites the same string.
        updateRestrictedTo()
        Return

err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Entries are joined with a leading comma and a comma after each one, which is the shape the
    ''' SelectedIndexChanged handler expects. For example, "Reports\" and "Old\" give
    ''' ",Reports\,Old\,". An empty list gives "".
    ''' </summary>
    Private Sub updateRestrictedTo()
        Dim currentUser As ClassData.userType = loginIDCombo.SelectedItem
        Dim restrictedDirString As String = ""
        If restrictedList.Items.Count > 0 Then
            restrictedDirString = ","
        End If
        For c As Integer = 0 To restrictedList.Items.Count - 1
            restrictedDirString = restrictedDirString & restrictedList.Items(c) & ","
        Next
        currentUser.setStrictedTo(restrictedDirString)
    End Sub

    Private Sub loginIDCombo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles loginIDCombo.SelectedIndexChanged
        Dim adapter As New System.Data.OleDb.OleDbDataAdapter
        On Error GoTo err_
        Dim currentUser As ClassData.userType = loginIDCombo.SelectedItem
        Dim restrictedTo As String = currentUser.getRestrictedTo()
        ' Splitting ",Reports\,Old\," gives "", "Reports\", "Old\", "", so UBound is 3 and the
        ' loop reads indices 1 and 2. The first and last pieces are never read, and an empty
        ' string gives UBound 0, so the loop does not run.
        Dim subRestrictedTo() As String = Split(restrictedTo, ",")

        restrictedList.Items.Clear()
        For c As Integer = 1 To UBound(subRestrictedTo) - 1
            If Len(subRestrictedTo(c)) > 0 Then
                restrictedList.Items.Add(subRestrictedTo(c))
            End If
        Next
        Return

err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name() & "::" & Err.Description)
    End Sub

    Private Sub saveButton_Click(sender As System.Object, e As System.EventArgs) Handles saveButton.Click
        Dim command_ As System.Data.OleDb.OleDbCommand
        On Error GoTo err_
        Dim user As ClassData.userType

        ' Every user in the combo is written, whether or not that user's list was changed.
        For c As Integer = 0 To loginIDCombo.Items.Count - 1
            user = loginIDCombo.Items(c)
            command_ = New System.Data.OleDb.OleDbCommand("update tUser set restrictedTo=? where userId = ?", con)
            command_.Parameters.AddWithValue("@restrictedTo", user.getRestrictedTo())
            command_.Parameters.AddWithValue("@userId", user.getuserId())
            command_.ExecuteNonQuery()
            command_.Dispose()
            ' When the saved row belongs to the signed-in userId, the global restrictedTo is also
            ' set to the value just written.
            If user.getuserId() = userId Then
                restrictedTo = user.getRestrictedTo()
            End If
        Next
        MsgBox("Saved .. Restriction ....")
        Return
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub

    Private Sub clearButton_Click(sender As System.Object, e As System.EventArgs) Handles clearButton.Click
        restrictedList.Items.Clear()
        updateRestrictedTo()
    End Sub

    Private Sub removeButton_Click(sender As System.Object, e As System.EventArgs) Handles removeButton.Click
        If restrictedList.SelectedItems.Count <= 0 Then
            MsgBox("No item selected.")
            Return
        End If

        ' Removing from the highest selected index down leaves the lower selected indices in place.
        For i As Integer = restrictedList.SelectedIndices.Count - 1 To 0 Step -1
            restrictedList.Items.RemoveAt(restrictedList.SelectedIndices(i))
        Next
        updateRestrictedTo()
    End Sub

    Private Sub updateButton_Click(sender As System.Object, e As System.EventArgs) Handles updateButton.Click
        If restrictedList.Items.Count <= 0 Then
            MsgBox("No restricted items.")
            Return
        End If
        restrictedList.ClearSelected()
        For c As Integer = 0 To restrictedList.Items.Count - 1
            ' The existence check is ixnonorFilesDir joined to the entry. Invalid entries are
            ' marked by selecting them, so the selection becomes the removal list.
            If Not System.IO.Directory.Exists(ixnonorFilesDir & restrictedList.Items(c)) Then
                restrictedList.SetSelected(c, True)
            End If
        Next
        Dim noItemRemoved As Integer = restrictedList.SelectedItems.Count

        ' Removal runs from the highest selected index down, as in removeButton, so the lower
        ' selected indices stay valid.
        For i As Integer = noItemRemoved - 1 To 0 Step -1
            restrictedList.Items.RemoveAt(restrictedList.SelectedIndices(i))
        Next
        If noItemRemoved > 0 Then
            MsgBox("Number of Invalid Subdirectories removed: " & noItemRemoved & vbCrLf & "You need to save the change.")
            ' The user's string is rebuilt only when an entry was removed, and the database is
            ' still not touched until Save.
            updateRestrictedTo()
        Else
            MsgBox("Number of Invalid Subdirectories removed: " & noItemRemoved)
        End If
    End Sub

    Private Sub acceptExitButton_Click(sender As System.Object, e As System.EventArgs) Handles acceptExitButton.Click
        ' The main menu is shown before this form closes. Unsaved list changes stay only in the
        ' combo's userType objects.
        topForm.showMainMenuForm()
        Me.Close()
    End Sub
End Class
