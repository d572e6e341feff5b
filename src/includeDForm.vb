' Keeps named lists of target directories for the current user in table tIncludeD, where each row
' holds a folderName, a folderId and an includeD string of paths joined by ChrW(30). setMode picks
' save or retrieve mode, and updatelist then refills folderList and the parallel folders array
' from the database. The button handlers turn folderList.SelectedIndex into a folderId through
' that array. Saving reads the targetDirList of searchMyComputerForm and retrieving writes into
' it. mySearchFolderName records the last used name, so a save-mode refresh can reselect it.
Option Explicit On

Imports System.Data.OleDb

Public Class includeDForm

    ''' <summary>
    ''' 1 means retrieve mode; any other value means save mode. Set only through setMode.
    ''' </summary>
    Private mode As Integer
    ''' <summary>
    ''' Scratch id of the selected row, copied from folders just before each update or delete.
    ''' </summary>
    Private folderId As Integer
    ''' <summary>
    ''' Paths from targetDirList joined with ChrW(30), built just before a save or insert.
    ''' </summary>
    Private currentSelection2 As String

    ''' <summary>
    ''' Shared adapter; each handler replaces its SelectCommand with a new query and disposes it
    ''' afterwards.
    ''' </summary>
    Private da As New OleDbDataAdapter

    Private dr As OleDbDataReader
    Private Structure folderType
        Dim folderName As String
        Dim folderId As Integer
    End Structure

    ''' <summary>
    ''' Filled in the same order as folderList.Items, so a list index maps straight to that row's
    ''' folderId; rebuilt on every updatelist.
    ''' </summary>
    Private folders() As folderType

    Private Sub folderExternalForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' previousZoomSize is forced to 1, so the form is rescaled whenever the global zoom is
        ' anything other than 1.
        previousZoomSize = 1
        If (previousZoomSize <> currentZoomSize) Then
            reSizeObject.resizeForm(Me)
        End If
        updatelist()
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        modeLabel.BackColor = Color.FromArgb(ixnonorColors(7))

        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(updateButton, _
        "Update Directory validity. Directory movements may caused previous selected Directory names invalid.")
        ToolTip1.SetToolTip(saveButton, _
        "Save DirectoryNames to a selection.")
        ToolTip1.SetToolTip(retrieveButton, _
        "Retrieve DirectoryNames from a selection.")
        ToolTip1.SetToolTip(renameButton, _
        "Rename a selection.")
        ToolTip1.SetToolTip(save2Button, _
        "Save selected DirectoryNames in a new Selection.")
        ToolTip1.SetToolTip(deleteButton, _
        "Delete a Selection.")


    End Sub

    ''' <summary>
    ''' Reloads this user's rows sorted by folderName into both folders and folderList, then sets
    ''' the selection by mode. Any error shows the form name, method name and error text instead of
    ''' propagating.
    ''' </summary>
    Private Sub updatelist()
        On Error GoTo 888
        folderList.Items.Clear()

        Dim x As New DataSet
        da.SelectCommand = New OleDbCommand( _
            "select * from tIncludeD where userId = " & _
            userId & " order by folderName ", con)
        da.Fill(x, "tIncludeD")

        ' With zero rows the bound is -1 and ReDim gives an empty array, so the loop below adds
        ' nothing.
        ReDim folders(x.Tables("tIncludeD").Rows.Count - 1)
        Dim i As Integer = 0
        For Each r In x.Tables("tIncludeD").Rows
            folders(i).folderName = r("folderName")
            folders(i).folderId = r("folderId")
            folderList.Items.Add(r("folderName"))
            i += 1
        Next
        ' In retrieve mode nothing is preselected. In save mode the entry named mySearchFolderName
        ' is chosen.
        If (mode = 1) Then
            folderList.SelectedIndex = -1
            existingFolderText.Text = ""
        Else
            For i = 0 To folderList.Items.Count - 1
                ' Case-insensitive match; if several names match, the last one wins. If none
                ' matches, the selection stays at -1 and existingFolderText ends up empty.
                If UCase(folderList.Items(i)) = UCase(mySearchFolderName) Then
                    folderList.SelectedIndex = i
                End If
            Next
            existingFolderText.Text = folderList.SelectedItem
        End If
        x.Dispose()
        da.SelectCommand.Dispose()
        newFolderText.Text = ""
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)


    End Sub

    ''' <summary>
    ''' Shows either the save controls or the retrieve and rename controls, then refreshes so the
    ''' list selection follows the new mode's rule.
    ''' </summary>
    Public Sub setMode(ByVal _mode As Integer)
        mode = _mode
        If mode = 1 Then
            save2Button.Visible = False
            CheckBox2.Visible = False
            existingFolderText.Enabled = False
            modeLabel.Text = "Retrieving Target Directories."
            saveButton.Visible = False
            retrieveButton.Visible = True
            renameButton.Visible = True
        Else
            save2Button.Visible = True
            CheckBox2.Visible = True
            existingFolderText.Enabled = True
            modeLabel.Text = "Save Specified Target Directories."
            saveButton.Visible = True
            retrieveButton.Visible = False
            renameButton.Visible = False

        End If
        updatelist()

    End Sub

    ''' <summary>
    ''' Renames the selected row to the trimmed newFolderText and records the new name in
    ''' mySearchFolderName.
    ''' </summary>
    Private Sub renameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles renameButton.Click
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

        Dim valid As Boolean = False
        Dim i As Integer
        i = 0
        ' Compared against every entry, including the selected one, so a rename that only changes
        ' letter case is refused.
        While Not valid And i <= folderList.Items.Count - 1
            If UCase(newFolderText.Text) = UCase(folderList.Items(i).ToString) Then
                MsgBox("Selection Folder name already exists")
                valid = True
                Exit Sub
            End If
            i += 1
        End While
        folderId = folders(folderList.SelectedIndex).folderId

        Dim cmd As New OleDbCommand("update tIncludeD set folderName=? where folderId=" & folderId, con)
        cmd.Parameters.AddWithValue("@folderName", newFolderText.Text)
        cmd.ExecuteNonQuery()
        mySearchFolderName = newFolderText.Text
        cmd.Dispose()

        updatelist()
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Loads the selected row's paths into targetDirList and closes the form afterwards if
    ''' CheckBox1 is ticked.
    ''' </summary>
    Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click
        On Error GoTo 888
        existingFolderText.Text = Trim(existingFolderText.Text)
        If Len(existingFolderText.Text) = 0 Then
            MsgBox("No folder selected")
            Exit Sub
        End If

        ' The check above is on existingFolderText, but the id comes from the list selection,
        ' which folderList_Click keeps in step with that text.
        folderId = folders(folderList.SelectedIndex).folderId

        If searchMyComputerForm.targetDirList.Items.Count > 0 Then
            ' Yes keeps the current entries and appends to them; No clears the list first.
            Dim myanswer As Integer = MsgBox("Do you want to merge with current selection ? ", MsgBoxStyle.YesNo)
            If myanswer = vbNo Then
                searchMyComputerForm.targetDirList.Items.Clear()
            End If
        End If

        da.SelectCommand = New OleDbCommand( _
            "select * from tIncludeD where userId = " & _
            userId & " and folderId = " & folderId, con)
        dr = da.SelectCommand.ExecuteReader

        Dim currentSelection() As String

        If dr.HasRows Then

            dr.Read()

            If Not IsDBNull(dr("includeD")) Then
                ' Example: "C:\a" & ChrW(30) & "C:\b" splits into two paths.
                currentSelection = Split(dr("includeD"), ChrW(30))
                For i = 0 To UBound(currentSelection)
                    ' Blank pieces, paths that no longer exist on disk and paths already in the
                    ' list are skipped. FindStringExact ignores case, so "c:\a" is not added next
                    ' to "C:\a".
                    If Len(Trim(currentSelection(i))) > 0 Then
                        If IO.Directory.Exists(currentSelection(i)) Then
                            If searchMyComputerForm.targetDirList.FindStringExact(currentSelection(i)) < 0 Then
                                searchMyComputerForm.targetDirList.Items.Add(currentSelection(i))
                            End If
                        End If
                    End If
                Next
                ' A row with a null includeD adds nothing, shows no message and leaves
                ' mySearchFolderName unchanged.
                mySearchFolderName = dr("folderName")
                MsgBox("Target directories Retrived.")
            End If
        Else
            MsgBox("No Dirs Retrived. ")
        End If

        dr.Close()
        dr = Nothing
        da.SelectCommand.Dispose()

        If CheckBox1.Checked Then
            exitButton_Click(sender, e)
        End If
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Overwrites the selected row's name and paths with existingFolderText and the current
    ''' targetDirList.
    ''' </summary>
    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        On Error GoTo 888
        If folderList.SelectedIndex < 0 Then
            MsgBox("No folder selected.")
            Exit Sub
        End If
        existingFolderText.Text = Trim(existingFolderText.Text)

        If Len(existingFolderText.Text) = 0 Then
            MsgBox("No folder Name selected.")
            Exit Sub
        End If
        folderId = folders(folderList.SelectedIndex).folderId

        Dim valid As Boolean = False
        Dim i As Integer = 0
        While Not valid And i <= folderList.Items.Count - 1
            ' The selected entry is skipped, so keeping its name or changing only its case is
            ' allowed.
            If i <> folderList.SelectedIndex Then
                If UCase(existingFolderText.Text) = UCase(folderList.Items(i).ToString) Then
                    MsgBox("Folder name already exists")
                    valid = True
                    Exit Sub
                End If
            End If
            i += 1
        End While

        folderId = folders(folderList.SelectedIndex).folderId

        currentSelection2 = ""
        ' Example: items a, b and c give "a" & ChrW(30) & "b" & ChrW(30) & "c". An empty list
        ' stores an empty string.
        For i = 0 To searchMyComputerForm.targetDirList.Items.Count - 1
            If Len(currentSelection2) > 0 Then
                currentSelection2 &= ChrW(30)
            End If
            currentSelection2 &= searchMyComputerForm.targetDirList.Items(i)
        Next

        Dim cmd As New OleDbCommand( _
            "update tincludeD set folderName =?, includeD =? where userId = " & userId & " And folderId = " & folderId, con)
        cmd.Parameters.AddWithValue("@folderName", existingFolderText.Text)
        cmd.Parameters.AddWithValue("@includeD", currentSelection2)
        cmd.ExecuteNonQuery()

        mySearchFolderName = existingFolderText.Text
        cmd.Dispose()

        ' The refresh reselects the saved entry, because mySearchFolderName was set just above.
        updatelist()

        MsgBox("Folder Saved")

        If CheckBox1.Checked Then
            exitButton_Click(sender, e)
        End If

        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Copies the clicked name into existingFolderText. Save uses that text as the possibly edited
    ''' name, and retrieve needs it to be non-blank.
    ''' </summary>
    Private Sub folderList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles folderList.Click
        existingFolderText.Text = folderList.SelectedItem
    End Sub

    ''' <summary>
    ''' Inserts a new row named newFolderText holding the current targetDirList, after asking for
    ''' confirmation if the list is empty. This handler closes the form through CheckBox2, not
    ''' CheckBox1.
    ''' </summary>
    Private Sub save2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save2Button.Click
        On Error GoTo 888
        newFolderText.Text = Trim(newFolderText.Text)
        If Len(newFolderText.Text) = 0 Then
            MsgBox("No new folder entered")
            Exit Sub
        End If

        Dim valid As Boolean = False
        Dim i As Integer = 0
        ' The new name must differ, ignoring case, from every existing name of this user.
        While Not valid And i <= folderList.Items.Count - 1
            If UCase(newFolderText.Text) = UCase(folderList.Items(i).ToString) Then
                MsgBox("Folder name already exists")
                valid = True
                Exit Sub
            End If
            i += 1
        End While
        If searchMyComputerForm.targetDirList.Items.Count = 0 Then
            Dim myAnswer As Integer = MsgBox("No current selection, i.e. saving an empty folder. Continue?", MsgBoxStyle.YesNo)
            If myAnswer = MsgBoxResult.No Then Exit Sub
        End If

        currentSelection2 = ""
        For i = 0 To searchMyComputerForm.targetDirList.Items.Count - 1
            If Len(currentSelection2) > 0 Then
                currentSelection2 &= ChrW(30)
            End If
            currentSelection2 &= searchMyComputerForm.targetDirList.Items(i).ToString
        Next


        Dim newIdNeeded As Boolean = False

        ' Reads every folderId in the table, not only this user's, in ascending order, and hands
        ' the open reader to getNextId for the new id.
        da.SelectCommand = New OleDbCommand("select folderId from tincludeD order by folderId ", con)
        dr = da.SelectCommand.ExecuteReader

        Dim myId As Integer = getNextId(dr, 1)
        ' The reader is closed before the insert runs on the same connection.
        dr.Close()
        Dim cmd As New OleDbCommand("Insert into tIncludeD (folderName, includeD, userId, folderId) values (?,?," & userId & "," & myId & ")", con)

        cmd.Parameters.AddWithValue("@folderName", newFolderText.Text)
        cmd.Parameters.AddWithValue("@includeD", currentSelection2)
        cmd.ExecuteNonQuery()
        mySearchFolderName = newFolderText.Text
        updatelist()

        MsgBox("New Folder Saved")
        dr = Nothing
        da.SelectCommand.Dispose()
        cmd.Dispose()
        If CheckBox2.Checked Then
            exitButton_Click(sender, e)
        End If
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Deletes the selected row after two checks: it is not folderId 1, and the password box holds
    ''' "sure" in any letter case.
    ''' </summary>
    Private Sub deleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteButton.Click
        On Error GoTo 888
        If folderList.SelectedIndex < 0 Then
            MsgBox("No folder selected.")
            Exit Sub
        End If
        folderId = folders(folderList.SelectedIndex).folderId
        ' folderId 1 is treated as the default entry and is never deleted here.
        If folderId = 1 Then
            MsgBox("Default folder cannot be deleted")
            Exit Sub
        End If

        passwordText.Text = Trim(passwordText.Text)
        If UCase(passwordText.Text) <> "SURE" Then
            MsgBox("Wrong password. Password is: sure")
            Exit Sub
        End If

        Dim cmd As New OleDbCommand("Delete from tIncludeD where userId=" & userId & " and folderId=" & folderId, con)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        updatelist()
        MsgBox("Folder deleted ")
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Goes through every row of this user, drops paths that no longer exist, writes back only rows
    ''' that changed, and reports the total number of paths removed.
    ''' </summary>
    Private Sub updateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updateButton.Click
        Dim invalidNo As Integer = 0
        Dim totalInvalidNo As Integer = 0
        On Error GoTo 888
        da.SelectCommand = New OleDbCommand("select * from tincludeD where userId = " & userId, con)
        dr = da.SelectCommand.ExecuteReader
        While dr.Read

            Dim includeD As String
            invalidNo = 0

            ' A null includeD becomes an empty string through ToString, so that row is left alone.
            includeD = dr("includeD").ToString
            If Len(includeD) > 0 Then
                Dim includeDFolder() As String
                includeDFolder = Split(includeD, ChrW(30))
                includeD = ""
                ' Example: "C:\a␞C:\gone␞C:\b" with C:\gone missing becomes "C:\a␞C:\b" and adds 1
                ' to invalidNo.
                For i = 0 To UBound(includeDFolder)
                    ' An empty piece, for example from two adjacent separators, fails
                    ' Directory.Exists and also counts as invalid.
                    If Not System.IO.Directory.Exists(includeDFolder(i)) Then
                        includeDFolder(i) = ""
                        invalidNo = invalidNo + 1
                    Else
                        If Len(includeD) > 0 Then includeD = includeD & ChrW(30)
                        includeD = includeD & includeDFolder(i)
                    End If
                Next
            End If
            ' If every path in a row was missing, includeD is written back as an empty string.
            If invalidNo > 0 Then
                Dim cmd As New OleDbCommand("update tIncludeD set includeD=? where folderId = " & dr("folderId"), con)
                cmd.Parameters.AddWithValue("@includeD", includeD)
                cmd.ExecuteNonQuery()
                totalInvalidNo = totalInvalidNo + invalidNo
            End If
        End While
        dr.Close()
        MsgBox("Updated. Number of invalid directories removed= " & totalInvalidNo)
        dr = Nothing
        da.SelectCommand.Dispose()
        Exit Sub
888:
        ' If an error stops the loop partway, the open reader is closed before the message is
        ' shown.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Also called directly by the save, save-as-new and retrieve handlers when their close-after
    ''' checkbox is ticked.
    ''' </summary>
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub

End Class
