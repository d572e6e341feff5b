' Carries out maintenance on the program's per-database Access files and on the master list of
' databases: it renumbers document ids, removes duplicate file entries, and backs up, creates,
' renames, deletes, resets and clears databases. The master table tDataBase is read and written
' through cnTop. The document tables tIndex, tKeywords and tSelection go through con.
' loadDatabases fills both database combos, each headed by a placeholder at index 0, and is rerun
' after every change to tDataBase so the lists match the table. Load disables buttons by user and
' database before any handler can run, and each handler reports errors in a message box naming the
' form and method.
Option Explicit On
Imports System.IO

Public Class houseKeep1Form
    ''' <summary>
    ''' Last database picked from either combo; databaseCombo's change event, editNameButton,
    ''' deleteButton and resetButton all overwrite it.
    ''' </summary>
    Dim database As ClassData.databaseClass
    Dim targetPath As String
    Dim fileName As String
    ''' <summary>
    ''' Builds the form for the logged-in user: fills the combos, rescales, disables controls by
    ''' permission, then sets colours and tooltips.
    ''' </summary>
    Private Sub housekeep1Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Renamed
        loadDatabases()

        ' The layout is built at zoom 1, so setting previousZoomSize to 1 makes resizeForm run
        ' only when the session zoom differs from 1.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If
        ' Delete, reset and the second combo stay enabled only when userId is 1 and the open
        ' database has id 1; because of Or, either mismatch disables them.
        If userId <> 1 Or currentDatabaseId <> 1 Then
            deleteButton.Enabled = False
            database2Combo.Enabled = False
            resetButton.Enabled = False

        End If
        ' Any userType other than 0 loses backup, add and rename.
        If userType <> 0 Then
            backUpButton.Enabled = False
            browseBUButton.Enabled = False
            addDBButton.Enabled = False
            enterNewNameButton.Enabled = False
            editNameButton.Enabled = False

        End If

        Me.BackColor = System.Drawing.Color.FromArgb(ixnonorColors(0))
        Panel2.BackColor = System.Drawing.Color.FromArgb(ixnonorColors(5))
        ' Appends the name to the label's existing text rather than replacing it.
        currentName.Text = currentName.Text & currentDatabaseName
        ' The default backup target is the open database's own folder under the startup path.
        backUpPathText.Text = Application.StartupPath & "\database\" & subDirectory
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.SetToolTip(Me.browseBUButton, "Select the path for your Backup.")
        Me.ToolTip1.SetToolTip(Me.rearrangeButton, "Do not use this if the existing File IDs are important to you." & vbCrLf & _
                "When invalid file names are removed, there are 'holes', this function reorders and reassigns the File IDs, starting from 1.")
        Me.ToolTip1.SetToolTip(Me.healthCheckButton, "Check whether the database is corrupted.")
        Me.ToolTip1.SetToolTip(Me.backUpButton, "Backup your Current database.")
        Me.ToolTip1.SetToolTip(Me.editNameButton, "Edit the Name of the selected database.")
        Me.ToolTip1.SetToolTip(Me.enterNewNameButton, "Enter the new database name.")
        Me.ToolTip1.SetToolTip(Me.addDBButton, "Add a new Database, this enables different abstracts and different classifications on the same files.")
        Me.ToolTip1.SetToolTip(Me.deleteButton, "Delete Database. Not for Production database. Requires loginID Ixnonor.")
        Me.ToolTip1.SetToolTip(Me.resetButton, "Reset Database. Overwrite the selected database with a blank database.")
        Me.ToolTip1.SetToolTip(Me.clearDBButton, "Clear Database, but keep the Keywords and Classifiers unchanged.")
        Exit Sub

err_Renamed:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub
    ''' <summary>
    ''' Rebuilds both combos from tDataBase, giving each combo its own databaseClass objects. Index
    ''' 0 is a placeholder with id 0 and subdirectory "--", so handlers treat SelectedIndex 0 as no
    ''' choice.
    ''' </summary>
    Private Sub loadDatabases()
        Dim selectCmd As New OleDb.OleDbDataAdapter
        Dim readerx As OleDb.OleDbDataReader

        On Error GoTo err_Renamed
        databaseCombo.Items.Clear()
        database2Combo.Items.Clear()
        databaseCombo.Items.Add(New ClassData.databaseClass("--", "--", 0, " "))
        database2Combo.Items.Add(New ClassData.databaseClass("--", "--", 0, " "))

        selectCmd.SelectCommand = New OleDb.OleDbCommand("select * from tDataBase ", cnTop)

        ' No sort is requested, so rows come in whatever order the table returns them.
        readerx = selectCmd.SelectCommand.ExecuteReader
        While readerx.Read
            databaseCombo.Items.Add(New ClassData.databaseClass(CType(readerx.Item("databaseName"), String), CType(readerx.Item("subdirectoryName"), String), CType(readerx.Item("databaseId"), Integer), CType(readerx.Item("defaultPW"), String)))
            database2Combo.Items.Add(New ClassData.databaseClass(CType(readerx.Item("databaseName"), String), CType(readerx.Item("subdirectoryName"), String), CType(readerx.Item("databaseId"), Integer), CType(readerx.Item("defaultPW"), String)))
        End While
        readerx.Close()
        readerx = Nothing
        ' After Clear the index is -1, so setting 0 raises databaseCombo's SelectedIndexChanged,
        ' which shows the placeholder's "--" in databaseDir and empties newNameText.
        databaseCombo.SelectedIndex = 0
        database2Combo.SelectedIndex = 0
        selectCmd.Dispose()
        Exit Sub

err_Renamed:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Closes gaps in docId. It renumbers tIndex rows 1..N in ascending old-id order, then rewrites
    ''' the in-memory selection, the tSelection folder lists and the tKeywords id lists through
    ''' indexArray, which maps each old id to its new id.
    ''' </summary>
    Private Sub rearrangeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rearrangeButton.Click
        Dim selectCmd As New OleDb.OleDbDataAdapter
        Dim i, j As Integer, myresult As Integer
        On Error GoTo err_Renamed
        Dim maxId As Long = search.getMaxDocId
        ' Sized 0..maxId so any old docId indexes it directly; slots for ids with no row stay 0.
        Dim indexArray(maxId) As Long
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("select count(*) from tIndex", con)
        Dim docCount As Long = Convert.ToInt64(cmd.ExecuteScalar)
        cmd.Dispose()
        ' With ids starting at 1 and no gaps, the largest id equals the row count, e.g. ids 1,2,3
        ' give max 3 and count 3, so nothing is done.
        If maxId = docCount Then
            MsgBox("Largest ID same as Number of Records = " & maxId & vbCrLf & "No need to reorder.")
            Exit Sub
        End If

        myresult = MsgBox("Largest File ID:" & maxId & vbCrLf & "Number of Files to be renumbered (Starting from 1) = " & docCount, vbYesNo)
        If myresult = vbNo Then
            Exit Sub
        End If
        i = 1
        messageLabel.Visible = True
        ' Walks old ids in windows of 3000 (1-3000, 3001-6000, ...) to keep each DataSet small. i
        ' carries across windows, so old ids 1,2,5,9 become 1,2,3,4, with indexArray(5)=3 and
        ' indexArray(9)=4.
        For j = 1 To maxId Step 3000
            Dim dataSet2 As DataSet = New DataSet
            selectCmd.SelectCommand = New OleDb.OleDbCommand("select docId from tIndex where docId >= " & j & " and docId <= " & j + 2999 & " order by docId", con)
            selectCmd.Fill(dataSet2, "tIndex")
            ' The builder derives an UPDATE from the select, which lets Update write the changed
            ' docId values back.
            Dim cmdBuilder2 As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(selectCmd)
            For Each r As DataRow In dataSet2.Tables("tIndex").Rows
                indexArray(r("docId")) = i
                r("docId") = i
                i = i + 1
            Next
            selectCmd.Update(dataSet2, "tIndex")
            ' Shows the window's upper bound and lets the form repaint between batches.
            messageLabel.Text = "Validating files ... " & j + 2999
            Application.DoEvents()
        Next

        'fix selection
        Dim k As Integer
        ' Items in currentSelection still hold old ids; each is mapped through indexArray, so an
        ' id that had no tIndex row becomes 0.
        For k = 0 To currentSelection.Items.Count - 1
            doc = CType(currentSelection.Items(k), ClassData.fileClassFileName)
            doc.setDocId(indexArray(doc.getDocId))
        Next

        Dim newDataSet As DataSet
        newDataSet = New DataSet
        selectCmd.SelectCommand = New OleDb.OleDbCommand("select * from tSelection ", con)
        selectCmd.Fill(newDataSet, "tSelection")
        Dim cmBuild As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(selectCmd)
        For Each ro As DataRow In newDataSet.Tables("tSelection").Rows
            ' Folder selections are plain comma lists. With maxId 9, 5->3 and 9->4, "5,9,12"
            ' becomes "3,4": 12 is above UBound and is dropped, as is any id that maps to 0.
            Dim tempSelection() As String = Split(CType(ro("selection"), String), ",")
            Dim newSelection As String = ""
            For j = 0 To UBound(tempSelection)
                If Val(tempSelection(j)) > UBound(indexArray) Then
                Else
                    If Val(indexArray(Val(tempSelection(j)))) > 0 Then
                        tempSelection(j) = indexArray(Val(tempSelection(j)))
                        If Len(newSelection) > 0 Then
                            newSelection = newSelection & ","
                        End If
                        newSelection = newSelection & tempSelection(j)
                    End If
                End If
            Next
            ro("selection") = newSelection
        Next
        selectCmd.Update(newDataSet, "tSelection")
        newDataSet.Dispose()

        newDataSet = New DataSet
        selectCmd.SelectCommand = New OleDb.OleDbCommand("select keywordId, docIds from tKeywords where keywordId >=0 order by keywordId ", con)
        selectCmd.Fill(newDataSet, "tKeywords")
        cmBuild = New OleDb.OleDbCommandBuilder(selectCmd)
        If newDataSet.Tables("tKeywords").Rows.Count > 0 Then
            For Each ro As DataRow In newDataSet.Tables("tKeywords").Rows
                ' Keyword id lists are wrapped in commas. ",5,9," splits into "", "5", "9", ""
                ' with UBound 3, so j runs 1..2 over the ids only, and the list is rebuilt as
                ' ",3,4,". If no id survives, the field becomes an empty string.
                Dim tempSelection() As String = Split(CType(ro("docIds"), String), ",")
                Dim newSelection As String = ""
                For j = 1 To UBound(tempSelection) - 1
                    If Val(tempSelection(j)) > UBound(indexArray) Then
                    Else
                        If Val(indexArray(Val(tempSelection(j)))) > 0 Then
                            tempSelection(j) = indexArray(Val(tempSelection(j)))
                            If Len(newSelection) = 0 Then
                                newSelection = ","
                            End If
                            newSelection = newSelection & tempSelection(j) & ","
                        End If
                    End If
                Next
                ro("docIds") = newSelection
            Next
            selectCmd.Update(newDataSet, "tKeywords")
        End If
        newDataSet.Dispose()
        messageLabel.Text = ""
        MsgBox("File IDs renumbered. Folders and Keyword Index updated.")
        Exit Sub

err_Renamed:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Finds tIndex rows whose fileFullName is shared with another row, keeps the first docId the
    ''' reader returns for each name and deletes the rest; no order is requested, so which copy
    ''' survives follows the reader's row order.
    ''' </summary>
    Private Sub healthCheckButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles healthCheckButton.Click
        Dim selectCmd As New OleDb.OleDbDataAdapter
        Dim msgtext As String = ""
        On Error GoTo err_Renamed

        ' Hidden ListBoxes act as lookup lists: fileList holds names already seen and deleteList
        ' collects the docIds to remove.
        Dim deleteList As New ListBox, fileList As New ListBox

        messageLabel.Visible = True
        messageLabel.Text = "Checking ... "
        Application.DoEvents()
        ' The self-join returns one row for each pair of tIndex rows that share a fileFullName;
        ' distinct keeps one row per docId, so a name comes back once under each of its docIds.
        Dim sqlcmd As String = "select distinct t1.docId, t1.fileFullName from tIndex t1, tIndex t2 " & _
        "where t1.fileFullName=t2.fileFullname and t1.docId <> t2.docid"
        selectCmd.SelectCommand = New OleDb.OleDbCommand(sqlcmd, con)

        Dim readerx As OleDb.OleDbDataReader = selectCmd.SelectCommand.ExecuteReader
        While readerx.Read

            ' A name already in fileList marks this docId as a later copy; FindStringExact matches
            ' without regard to case.
            If fileList.FindStringExact(CType(readerx.Item("fileFullName"), String)) >= 0 Then
                deleteList.Items.Add(readerx.Item("docId"))
            Else
                fileList.Items.Add(readerx.Item("fileFullName"))
            End If
            ' Progress updates only on docIds that are exact multiples of 1000, so the label may
            ' not change if no such id is among the duplicates.
            If readerx.Item("docId") Mod 1000 = 0 Then
                messageLabel.Text = "Checking ... " & readerx.Item("docId")
                Application.DoEvents()
            End If
        End While
        readerx.Close()
        readerx = Nothing
        msgtext = "No error detected."
        ' With no duplicates the method reports and returns before any delete.
        If deleteList.Items.Count > 0 Then
            msgtext = "Number of errors detected and fixed = " & deleteList.Items.Count
        Else
            MsgBox(msgtext)
            messageLabel.Text = ""
            Exit Sub
        End If
        Dim i As Integer
        ' Each duplicate docId goes to removeIdUpdate before its tIndex row is deleted with a
        ' parameterised command.
        For i = 0 To deleteList.Items.Count - 1
            removeIdUpdate(deleteList.Items(i))
            Dim cmd As New OleDb.OleDbCommand("Delete from tIndex where docId=?", con)
            cmd.Parameters.AddWithValue("docId", deleteList.Items(i))
            cmd.ExecuteNonQuery()
        Next

        ' Cleared because its entries may refer to deleted ids.
        currentSelection.Items.Clear()
        MsgBox("System Integrity check finished. " & msgtext)
        messageLabel.Text = ""
        selectCmd.Dispose()
        Exit Sub

err_Renamed:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub browseBUButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles browseBUButton.Click

        On Error GoTo err_Renamed

        FolderBrowserDialog1.SelectedPath = Application.StartupPath
        FolderBrowserDialog1.ShowDialog()
        ' If the dialog is cancelled, SelectedPath still holds the startup path set above, and
        ' that path is written to the text box.
        backUpPathText.Text = FolderBrowserDialog1.SelectedPath
        Exit Sub

err_Renamed:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub backUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backUpButton.Click

        On Error GoTo err_Renamed
        Dim sourceFile As String = System.Windows.Forms.Application.StartupPath & "\database\" & subDirectory & "\ixnonor.accdb"
        Dim destinationFile As String
        ' Joins folder and backup name with exactly one separator: "D:\bak\" and "D:\bak" both
        ' give "D:\bak\BU-…". An empty path makes Mid start at 0, which raises an error and
        ' reaches the handler.
        If Mid(backUpPathText.Text, Len(backUpPathText.Text), 1) = "\" Then
            destinationFile = backUpPathText.Text & "BU-ixnonor.accdb"
        Else
            destinationFile = backUpPathText.Text & "\BU-ixnonor.accdb"
        End If
        ' Overwrite is on, so an earlier backup in the same folder is replaced.
        File.Copy(sourceFile, destinationFile, True)
        MsgBox("Back up Finished. File backed up as: " & destinationFile & vbCrLf & _
        "If you selected a protected directory, the OS, Windows 7, for example, may put the backup file in the virtual store directory. Please check.")
        Exit Sub

err_Renamed:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Validates the typed name, creates a folder of that name under database, copies the blank
    ''' template's files into it and registers a new tDataBase row.
    ''' </summary>
    Private Sub addDBButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addDBButton.Click
        Dim selectCmd As New OleDb.OleDbDataAdapter
        On Error GoTo err_Renamed
        newDatabaseText.Text = Trim(newDatabaseText.Text)
        If Len(newDatabaseText.Text) = 0 Then
            MsgBox("No Name Entered.")
            Exit Sub
        End If
        If databaseCombo.FindStringExact(newDatabaseText.Text) >= 0 Then
            MsgBox("Database Name Already exist.")
            Exit Sub
        End If
        Dim exist As Boolean = False
        ' Starts at 1 to skip the placeholder and compares folder names case-insensitively,
        ' because the new folder is named after the typed text.
        For i As Integer = 1 To databaseCombo.Items.Count - 1
            Dim listedDatabase As ClassData.databaseClass = CType(databaseCombo.Items(i), ClassData.databaseClass)
            If UCase(listedDatabase.getSubDirectory) = UCase(newDatabaseText.Text) Then
                exist = True
            End If
        Next
        If exist Then
            MsgBox("Database Name Already exist.")
            Exit Sub
        End If
        If Len(newDatabaseText.Text) > 30 Then
            MsgBox("Max. Length 30 characters.")
            Exit Sub
        End If
        ' Rejects characters that are illegal in Windows folder names, plus the single quote.
        If InStr(newDatabaseText.Text, "\") > 0 Or InStr(newDatabaseText.Text, "/") > 0 Or InStr(newDatabaseText.Text, ":") > 0 Or InStr(newDatabaseText.Text, "*") > 0 Or InStr(newDatabaseText.Text, "?") > 0 Or InStr(newDatabaseText.Text, Chr(34)) > 0 Or InStr(newDatabaseText.Text, "'") > 0 Or InStr(newDatabaseText.Text, "<") > 0 Or InStr(newDatabaseText.Text, ">") > 0 Or InStr(newDatabaseText.Text, "|") > 0 Then
            MsgBox("Characters \ / : * ? "" ' < > | not allowed.")
            Exit Sub

        End If

        Dim targetName As String = newDatabaseText.Text
        Dim targetDir As String = Application.StartupPath & "\database\" & targetName
        Dim blankDir As String = Application.StartupPath & "\database\blankIxnonor"

        ' CreateDirectory succeeds if the folder already exists, and Copy overwrites, so any
        ' same-named files left in such a folder are replaced by the template's.
        Directory.CreateDirectory(targetDir)

        Dim dirInfo As DirectoryInfo = New DirectoryInfo(blankDir)
        Dim aryFI() As FileInfo = dirInfo.GetFiles("*.*")
        Dim fi As FileInfo
        For Each fi In aryFI
            File.Copy(fi.FullName, targetDir & "\" & fi.Name, True)
        Next
        selectCmd.SelectCommand = New OleDb.OleDbCommand("select databaseId from tDataBase order by databaseId ", cnTop)
        Dim readerx As OleDb.OleDbDataReader = selectCmd.SelectCommand.ExecuteReader
        ' getNextId receives the reader over ids in ascending order with 1 as its second argument;
        ' its result becomes the new databaseId.
        Dim num As Integer = getNextId(readerx, 1)

        ' OleDb binds ? placeholders by position, so the two parameters must be added in the
        ' statement's column order; the id is concatenated as an integer.
        Dim cmd As New OleDb.OleDbCommand("insert into tDataBase (databaseName, databaseId, subdirectoryName) values (?," & num & ",?)", cnTop)
        cmd.Parameters.AddWithValue("databaseName", newDatabaseText.Text)
        cmd.Parameters.AddWithValue("subdirectoryName", targetName)
        cmd.ExecuteNonQuery()
        loadDatabases()
        MsgBox("New Database added.")
        newDatabaseText.Text = ""
        readerx.Close()
        readerx = Nothing
        selectCmd.Dispose()
        Exit Sub

err_Renamed:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Copies the selected database's name into newNameText for editing; the production database,
    ''' id 1, is refused.
    ''' </summary>
    Private Sub editNameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editNameButton.Click
        If databaseCombo.SelectedIndex = 0 Then
            MsgBox("Please select a database.")
            Exit Sub
        End If

        database = CType(databaseCombo.SelectedItem, ClassData.databaseClass)
        If database.getDatabaseId = 1 Then
            MsgBox("Default Production Database Name cannot be changed")
            newNameText.Text = ""
        Else
            newNameText.Text = database.ToString
            databaseDir.Text = database.getSubDirectory
        End If
    End Sub

    Private Sub databaseCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles databaseCombo.SelectedIndexChanged
        database = CType(databaseCombo.SelectedItem, ClassData.databaseClass)
        databaseDir.Text = database.getSubDirectory
        newNameText.Text = ""
    End Sub

    ''' <summary>
    ''' Renames only tDataBase.databaseName; the folder named by subdirectoryName is left as it is.
    ''' </summary>
    Private Sub enterNewNameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enterNewNameButton.Click
        On Error GoTo err_Renamed
        Dim myIndex As Integer = databaseCombo.SelectedIndex
        ' The item is read before the index-0 check. The placeholder has id 0, so it passes the id
        ' test, and the later check stops it.
        Dim database2 As ClassData.databaseClass = CType(databaseCombo.Items(myIndex), ClassData.databaseClass)

        Dim tempDBID As Integer = database2.getDatabaseId()
        If tempDBID = 1 Then
            MsgBox("Default Production Database Name cannot be changed")
            newNameText.Text = ""
            Exit Sub
        End If
        newNameText.Text = Trim(newNameText.Text)
        If Len(newNameText.Text) = 0 Then
            MsgBox("No Name Entered.")
            Exit Sub
        End If
        If databaseCombo.SelectedIndex = 0 Then
            MsgBox("Please select a database.")
            Exit Sub
        End If
        ' The search covers every listed entry, including the one being renamed, so resubmitting
        ' its unchanged text is reported as existing.
        If databaseCombo.FindStringExact(newNameText.Text) >= 0 Then
            MsgBox("Name Already exist.")
            Exit Sub
        End If
        If Len(newNameText.Text) > 30 Then
            MsgBox("Max. Length 30 characters.")
            Exit Sub
        End If
        If InStr(newNameText.Text, "\") > 0 Or InStr(newNameText.Text, "/") > 0 Or InStr(newNameText.Text, ":") > 0 Or InStr(newNameText.Text, "*") > 0 Or InStr(newNameText.Text, "?") > 0 Or InStr(newNameText.Text, Chr(34)) > 0 Or InStr(newNameText.Text, "'") > 0 Or InStr(newNameText.Text, "<") > 0 Or InStr(newNameText.Text, ">") > 0 Or InStr(newNameText.Text, "|") > 0 Then
            MsgBox("Characters \ / : * ? "" ' < > | not allowed.")
            Exit Sub

        End If
        ' Renaming the open database also updates the global name, the label and the main form's
        ' caption.
        If currentDatabaseId = tempDBID Then
            currentDatabaseName = newNameText.Text
            currentName.Text = "Current Database: " & currentDatabaseName
            topForm.Text = "Ixnonor: " & currentDatabaseName
        End If
        Dim cmd As New OleDb.OleDbCommand("Update tDataBase set databaseName = ? where databaseId=" & tempDBID, cnTop)

        cmd.Parameters.AddWithValue("@databaseName", newNameText.Text)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        loadDatabases()
        MsgBox("Database Name changed.")
        newNameText.Text = ""
        databaseDir.Text = ""
        Exit Sub

err_Renamed:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Removes a non-production database: its folder's files, the folder and its tDataBase row,
    ''' after a selection, a typed confirmation and a Yes answer.
    ''' </summary>
    Private Sub deleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteButton.Click

        On Error GoTo err_Renamed
        If database2Combo.SelectedIndex = 0 Then
            MsgBox("Please select a database.")
            Exit Sub
        End If

        Dim myIndex As Integer = database2Combo.SelectedIndex
        database = CType(database2Combo.Items(myIndex), ClassData.databaseClass)
        Dim tempDBID As Integer = database.getDatabaseId()
        If tempDBID = 1 Then
            MsgBox("Default Production Database cannot be deleted")
            Exit Sub
        End If
        ' The confirmation is compared after trimming and upper-casing, so case and surrounding
        ' spaces don't matter.
        If UCase(Trim(passwordText.Text)) <> "SURE" Then
            MsgBox("Incorrect Password.  Password is: sure")
            Exit Sub
        End If
        myIndex = MsgBox("Are you sure to irreversibly delete Index database: " & database.ToString & "? ", vbYesNo)
        If myIndex = vbNo Then
            Exit Sub
        End If
        Dim targetDir As String = Application.StartupPath & "\database\" & database.getSubDirectory
        ' Runs pending finalizers so objects awaiting finalization release any file handles before
        ' the files are deleted.
        GC.Collect()
        GC.WaitForPendingFinalizers()

        If Not IO.Directory.Exists(targetDir) Then
            myIndex = MsgBox("Path: " & targetDir & " does not exist. Do you want to proceed to delete database entry? ", vbYesNo)
            If myIndex = vbNo Then
                Exit Sub
            End If
        Else

            ' Only top-level files are removed. Directory.Delete is non-recursive, so a subfolder
            ' makes it throw, and the handler is reached before the tDataBase row is removed.
            Dim targetFiles() As String = IO.Directory.GetFiles(targetDir)
            For Each targetFile As String In targetFiles
                If IO.File.Exists(targetFile) Then
                    IO.File.Delete(targetFile)
                End If
            Next
            IO.Directory.Delete(targetDir)
        End If

        Dim cmd As New OleDb.OleDbCommand("delete from tDataBase " & _
            "where databaseId=" & tempDBID, cnTop)

        myIndex = cmd.ExecuteNonQuery()
        loadDatabases()

        MsgBox("Database deleted.")
        ' Clears the in-memory selection when the deleted database was the open one.
        If tempDBID = currentDatabaseId Then
            currentSelection.Items.Clear()
        End If
        cmd = Nothing
        Exit Sub

err_Renamed:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Overwrites the selected database's files with the blank template. Unlike delete there is no
    ''' id-1 check, so whether the production database can be reset rests on the permissions set in
    ''' Load.
    ''' </summary>
    Private Sub resetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resetButton.Click
        On Error GoTo err_Renamed
        If database2Combo.SelectedIndex = 0 Then
            MsgBox("Please select a database.")
            Exit Sub
        End If
        If UCase(Trim(passwordText.Text)) <> "SURE" Then
            MsgBox("Incorrect Password.  Password is: sure")
            Exit Sub
        End If
        Dim myIndex As Integer = database2Combo.SelectedIndex
        database = CType(database2Combo.Items(myIndex), ClassData.databaseClass)
        Dim tempDBID As Integer = database.getDatabaseId()
        myIndex = MsgBox("Are you sure to irreversibly reset Index database: " & database.ToString & "? ", vbYesNo)
        If myIndex = vbNo Then
            Exit Sub
        End If
        Dim targetFile As String = Application.StartupPath & "\database\" & database.getSubDirectory & "\ixnonor.accdb"
        Dim sourceFile As String = Application.StartupPath & "\database\blankIxnonor\ixnonor.accdb"
        ' Only the database file and the log file are replaced; other files in the folder stay.
        File.Copy(sourceFile, targetFile, True)

        targetFile = Application.StartupPath & "\database\" & database.getSubDirectory & "\IxnonorLogFile.txt"
        sourceFile = Application.StartupPath & "\database\blankIxnonor\IxnonorLogFile.txt"
        File.Copy(sourceFile, targetFile, True)

        ' For the open database, End stops the program at once without running form closing
        ' events.
        If tempDBID = currentDatabaseId Then
            MsgBox("Database reset .. The Program will close and you will need to login again.")
            End
        Else
            MsgBox("Database reset.")
        End If

        Exit Sub

err_Renamed:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub


    ''' <summary>
    ''' Empties the open database through con. Rows with docId 0 or below survive, and keyword and
    ''' folder rows are kept while their id lists are blanked.
    ''' </summary>
    Private Sub clearDBButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearDBButton.Click
        On Error GoTo err_Renamed
        If UCase(Trim(passwordText.Text)) <> "SURE" Then
            MsgBox("Incorrect Password.  Password is: sure")
            Exit Sub
        End If

        Dim myIndex As Integer = MsgBox("Are you sure to irreversibly clear the current Index database? ", vbYesNo)
        If myIndex = vbNo Then
            Exit Sub
        End If
        messageLabel.Visible = True
        messageLabel.Text = "Clearing ..."
        Application.DoEvents()
        Dim cmd As New OleDb.OleDbCommand("delete from tIndex where docId > 0", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("Update tKeywords set docIds = '' where keywordId >=0 ", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("Update tSelection set selection = '' where folderId >=0 ", con)
        cmd.ExecuteNonQuery()

        MsgBox("Database cleared.")
        messageLabel.Text = ""
        currentSelection.Items.Clear()
        Exit Sub
err_Renamed:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Closes this form, then returns to the main menu through topForm.
    ''' </summary>
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
        topForm.showMainMenuForm()
    End Sub

End Class
