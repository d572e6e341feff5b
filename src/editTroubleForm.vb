' Finds tIndex rows whose file no longer exists under ixnonorFilesDir, then lets the user delete
' those rows or point them at existing files. Load applies zoom, colours, tooltips and combo
' defaults. findInvalids reads the index, fills one of two lists with missing-file entries and
' rewrites every scanned row's suppress flag. The delete and proceed handlers work on the selected
' entries of invalidFiles, and proceed runs a fresh scan afterwards. The four cancel buttons share
' one abort flag, which the scan checks on each row; the scan lets queued clicks through every 300
' rows.
Partial Public Class editTroubleForm
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub cleanupForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The baseline is forced to 1.0, so the form is resized only when currentZoomSize differs
        ' from 1.0.
        previousZoomSize = 1.0
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        abstractCombo.SelectedIndex = 1
        manyCombo.SelectedIndex = 0

        ' Each surface takes its colour from a fixed slot of ixnonorColors, so changing an index
        ' here changes which shared colour it uses.
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        TabPage1.BackColor = Color.FromArgb(ixnonorColors(5))
        Panel3.BackColor = Color.FromArgb(ixnonorColors(6))

        ' AutoPopDelay is in milliseconds, so each tip stays up for ten seconds.
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000

        ToolTip1.SetToolTip(findInValidButton, "Find the Invalid FileNames")
        ToolTip1.SetToolTip(deleteInValidButton, "Delete invalid file Names from Index.")
        ToolTip1.SetToolTip(numIVButton, "Get the number of invalid Files in list .")
        ToolTip1.SetToolTip(viewInValidButton, "View the Abstract and classification of Invalid file names.")
        ToolTip1.SetToolTip(proceedButton, "Proceed to replace the invalid names on the left by valid names on the right.")


        ToolTip1.SetToolTip(getVFButton2, "Get the Names of files that are new but not yet imported.")
        ToolTip1.SetToolTip(removeVSButton, "Remove valid Source File Names from list.")
        ToolTip1.SetToolTip(clearVSButton, "Clear above list.")
        ToolTip1.SetToolTip(retrieveVSButton, "Get valid Source Files from Current Selection &/or Retrieve/Rename a saved selection.")
        ToolTip1.SetToolTip(numVSButton, "Get the Number of valid source files.")
        ToolTip1.SetToolTip(viewVSButton, "View the selected file with associated application, if applicable.")
        ToolTip1.SetToolTip(viewVSACButton, "View the Abstract and Classification of valid source file name.")
        ToolTip1.SetToolTip(browseTButton, "Browse to select any Target files that are imported and under the IxnonorFiles Directory.")
        ToolTip1.SetToolTip(browseSButton, "Browse to select any Source files that are imported and under the IxnonorFiles Directory.")


        ToolTip1.SetToolTip(removeIFButton, "Remove Invalid File.")
        ToolTip1.SetToolTip(numIFButton, "Get number of Invalid Files.")
        ToolTip1.SetToolTip(clearIFButton, "Clear the invalid files.")
        ToolTip1.SetToolTip(viewIFACButton, "View the abstract and classification of invalid file names.")
        ToolTip1.SetToolTip(findInvalidButton2, "Find Invalid files.")


        ToolTip1.SetToolTip(findVFButton4, "Get the files that have the abstract and classification not changed since being imported.")

        ToolTip1.SetToolTip(viewValidButton, "View the Classification and Abstract of the selected target file.")

        ToolTip1.SetToolTip(clearButton, "Clear above list.")
        ToolTip1.SetToolTip(viewButton, "View the selected file with associated application, if applicable.")
        ToolTip1.SetToolTip(viewReplaceButton, "View the selected file with associated application, if applicable.")
        ToolTip1.SetToolTip(removeButton, "Remove the Target File(s) from list.")
        ToolTip1.SetToolTip(loadCurrentButton, "Get Current Selection &/or Retrieve/Rename a saved selection.")
        ToolTip1.SetToolTip(copyButton, "Copy the abstract and classification of Invalid Files/Valid Files over.")
        ToolTip1.SetToolTip(updateCheck, "Mark the index record as Abstract/Classification updated.")


        ixnonorDirText.Text = ixnonorFilesDir
        invalidOptionCombo.SelectedIndex = 0
        invalidOptionCombo2.SelectedIndex = 1

        ' Only a userType of 0 keeps the two directory browse buttons usable.
        If userType <> 0 Then
            browseSButton.Enabled = False
            browseTButton.Enabled = False
        End If

        ' These four combos are only read as text, and CInt turns that text into the scan limit.
        ' Index 0 must therefore hold a number, or findInvalids drops to its error handler.
        maxCombo1.SelectedIndex = 0
        maxCombo2.SelectedIndex = 0
        maxCombo3.SelectedIndex = 0
        maxCombo4.SelectedIndex = 0

    End Sub

    Private Sub ixnonorDirText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ixnonorDirText.Click
        MsgBox("Ixnonor File Directory: " & ixnonorDirText.Text)
    End Sub

    Private Sub findInValidButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findInValidButton.Click
        findInvalids(1)
    End Sub


    ''' <summary>
    ''' Scans every tindex row and lists those whose file is missing under ixnonorFilesDir. tabIndex 1
    ''' fills invalidFiles using the first-tab combos; any other value fills invalidList using the
    ''' third-tab combos. Every scanned row also has its suppress flag rewritten, so the scan
    ''' changes the index as well as reading it.
    ''' </summary>
    Private Sub findInvalids(ByVal tabIndex As Integer)
        Dim daInValidA As New OleDb.OleDbDataAdapter
        Dim Sql As String = ""
        Dim comboIndex As Integer
        Dim listIn As System.Windows.Forms.ListBox
        Dim resultIn As System.Data.OleDb.OleDbDataReader
        Dim fileNameIn As String
        Dim oComIn As OleDb.OleDbCommand
        Dim numIn As Integer
        Dim maxNum As Integer
        On Error GoTo 888

        'tabIndex = 1, find invalids. tabIndex =2; find invalids to be used to get back directories or names back right.
        invalidFiles.Items.Clear()
        ' Both result lists are emptied whichever tab started the scan.
        invalidList.Items.Clear()
        If tabIndex = 1 Then
            listIn = invalidFiles
            comboIndex = invalidOptionCombo.SelectedIndex
            ' A non-numeric maxCombo text raises an error here, and control jumps to label 888.
            maxNum = CInt(maxCombo1.Text)

            ' fixButtons1/fixButtons3 are called with 0 before the scan and 1 afterwards. The
            ' error path also calls them with 1, so the buttons are restored however the scan
            ' ends.
            fixButtons1(0)
        Else
            listIn = invalidList
            comboIndex = invalidOptionCombo2.SelectedIndex
            maxNum = CInt(maxCombo3.Text)
            fixButtons3(0)
        End If

        ' Option 0 picks rows with neither abstract nor classification updated. Option 1 picks
        ' rows with either one updated. Any other index adds no filter and scans the whole table.
        If comboIndex = 0 Then
            Sql = " where abstractUpdated = 0 and classifiedDate = 0 "
        ElseIf comboIndex = 1 Then
            Sql = " where abstractUpdated > 0 or classifiedDate > 0 "
        Else
            Sql = ""
        End If

        ' The flag is cleared first, so a cancel from an earlier scan cannot stop this one at
        ' once.
        abort = False
        daInValidA.SelectCommand = New OleDb.OleDbCommand("select * from tindex " & Sql, con)
        resultIn = daInValidA.SelectCommand.ExecuteReader
        messageLabel.Visible = True
        numIn = 0

        While resultIn.Read()
            If abort Then
                MsgBox("Search discontinued.")
                Exit While
            End If

            ' The stored name is appended to ixnonorFilesDir with no separator added. The
            ' existence test therefore depends on one of the two already holding the backslash.
            fileNameIn = CStr(resultIn("fileFullName"))
            doc = New ClassData.fileClassFileName(resultIn)

            If Not My.Computer.FileSystem.FileExists(ixnonorFilesDir & fileNameIn) Then

                ' A missing file is marked suppressed whether or not includeFile accepts it; only
                ' accepted ones are listed.
                If includeFile(fileNameIn) Then
                    listIn.Items.Add(doc)
                    ' With a limit of 50, the 50th listed row is marked suppressed here and the
                    ' scan stops. Later rows keep their old suppress value.
                    If listIn.Items.Count >= maxNum Then
                        oComIn = New OleDb.OleDbCommand("Update tIndex set suppress = 1 where docId = ?", con)
                        oComIn.Parameters.AddWithValue("@docId", resultIn("docId"))
                        oComIn.ExecuteNonQuery()
                        oComIn.Dispose()
                        MsgBox("Max. reached.")
                        ' Leaving here skips the counter for this last listed row; its suppress
                        ' update is done just above.
                        Exit While
                    End If
                End If
                ' This command is only built here; it runs at the shared ExecuteNonQuery below,
                ' which serves both branches.
                oComIn = New OleDb.OleDbCommand("Update tIndex set suppress = 1 where docId = ?", con)
                oComIn.Parameters.AddWithValue("@docId", resultIn("docId"))

            Else        'file exist
                oComIn = New OleDb.OleDbCommand("Update tIndex set suppress = 0 where docId = ?", con)
                oComIn.Parameters.AddWithValue("@docId", resultIn("docId"))

            End If
            oComIn.ExecuteNonQuery()
            oComIn.Dispose()
            numIn = numIn + 1

            ' The label updates and DoEvents runs on rows 300, 600, 900 and so on. That is also
            ' when a cancel click can be processed and seen on the next row.
            If numIn Mod 300 = 0 Then
                messageLabel.Text = "Searching ... " & CStr(numIn)
                Application.DoEvents()
            End If

        End While
666:
        ' This is the normal exit. The reader is closed before the adapter is disposed, and the
        ' buttons are restored.
        If resultIn IsNot Nothing Then resultIn.Close()
        resultIn = Nothing

        daInValidA.Dispose()
        If tabIndex = 1 Then
            fixButtons1(1)
        Else
            fixButtons3(1)
        End If
        messageLabel.Text = ""
        If listIn.Items.Count = 0 Then
            MsgBox("No more Invalid Files found under this Get option.")
        End If
        Return

888:
        ' This is the error path. It closes the reader and restores the buttons but leaves
        ' messageLabel showing its last text.
        If resultIn IsNot Nothing Then resultIn.Close()
        If tabIndex = 1 Then
            fixButtons1(1)
        Else
            fixButtons3(1)
        End If

        ' The message has the form formName:methodName::error description.
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub


    Private Sub deleteInValidButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteInValidButton.Click
        Dim oCom As OleDb.OleDbCommand
        Dim sql As String
        Dim docId As Long
        On Error GoTo 888

        ' Nothing is deleted unless at least one entry is selected and pwText holds the word in
        ' any letter case.
        If invalidFiles.SelectedItems.Count < 1 Then
            MsgBox("No invalid Files above selected.")
            Return
        End If
        If UCase(pwText.Text) <> "SURE" Then
            MsgBox("Incorrect Password. Password is: sure")
            Return
        End If

        ' Each pass takes the last selected item and then removes it, so the indices of the rest stay
        ' as they are. That shrinks SelectedItems, which is what ends the loop.
        While invalidFiles.SelectedItems.Count > 0
            doc = CType(invalidFiles.SelectedItems(invalidFiles.SelectedItems.Count - 1), ClassData.fileClassFileName)

            ' removeIdUpdate receives the id before its tIndex row is deleted.
            docId = CLng(doc.getDocId())
            removeIdUpdate(docId)

            sql = "Delete from tIndex where docId = " & docId
            oCom = New OleDb.OleDbCommand(sql, con)

            oCom.ExecuteNonQuery()
            ' The last selected index is the same entry read above, so the list entry and the
            ' deleted row stay matched.
            invalidFiles.Items.RemoveAt(invalidFiles.SelectedIndices(invalidFiles.SelectedIndices.Count - 1))
        End While
        ' currentSelection is emptied after deletes because it may still list deleted rows.
        currentSelection.Items.Clear()
        MsgBox("Delete Finished.")
        Return

888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub numIVButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numIVButton.Click
        MsgBox("Number of Invalid files:" & invalidFiles.Items.Count)
    End Sub

    Private Sub viewInValidButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewInValidButton.Click
        viewAC(invalidFiles)
    End Sub

    Private Sub proceedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles proceedButton.Click
        Dim replaceNum As Integer = 0

        Dim invalidName, validName As String
        Dim oCom As OleDb.OleDbCommand
        On Error GoTo 888

        If invalidFiles.SelectedIndex < 0 Then
            MsgBox("No invalid File Names on the right selected.")
            Return
        End If
        ' The two lists are paired by position among their selected items, so both sides need the
        ' same count.
        If invalidFiles.SelectedItems.Count <> availableFileList.SelectedItems.Count Then
            MsgBox("The number of selected files on either side does not match. ")
            Return
        End If
        Dim listIndex As Integer
        For listIndex = 0 To invalidFiles.SelectedItems.Count - 1
            doc = CType(invalidFiles.SelectedItems(listIndex), ClassData.fileClassFileName)

            ' Despite its name, invalidName holds the chosen existing path, and validName is its
            ' part after the last backslash. For example, "\docs\a.pdf" gives "a.pdf". With no
            ' backslash, InStrRev returns 0 and the whole string is used.
            invalidName = CStr(availableFileList.SelectedItems(listIndex))
            validName = Mid(invalidName, InStrRev(invalidName, "\") + 1)
            ' OleDb binds ? placeholders by position, so the three AddWithValue calls must stay in
            ' this order.
            oCom = New OleDb.OleDbCommand("update tIndex set fileFullName=?, fileName=? where docId = ?", con)
            oCom.Parameters.AddWithValue("@fileFullName", invalidName)

            oCom.Parameters.AddWithValue("@fileName", validName)
            oCom.Parameters.AddWithValue("@docId", CLng(doc.getDocId()))
            oCom.ExecuteNonQuery()
            replaceNum += 1
        Next listIndex
        MsgBox("Number of invalid file names corrected: " & replaceNum)
        ' The rescan refreshes invalidFiles with tab-1 settings and rewrites suppress flags, so
        ' corrected rows drop out of the list.
        findInvalids(1)
        availableFileList.Items.Clear()
        currentSelection.Items.Clear()

        Return

888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub


    ''' <summary>
    ''' All four cancel buttons set the same flag, so any of them stops whichever scan is running.
    ''' </summary>
    Private Sub cancelButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelButton2.Click
        abort = True
    End Sub

    Private Sub cancelButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelButton1.Click
        abort = True
    End Sub

    Private Sub cancelButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelButton3.Click
        abort = True
    End Sub

    Private Sub cancelButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelButton4.Click
        abort = True
    End Sub
    ''' <summary>
    ''' This is set by the cancel handlers and read only inside the findInvalids row loop. It is
    ''' reset to False at the start of each scan.
    ''' </summary>
    Private abort As Boolean = False

End Class
