''' <summary>
''' Form that runs the index update and lets the user open the files directory in Explorer. When
''' watchString is not empty, it takes the logFlag lock in tDatabase, applies the recorded file
''' moves, then releases the lock. Next it marks index rows whose files have vanished and gathers
''' unused document IDs. It then walks the files directory depth-first, storing the folder paths in
''' groups as tWorking rows and handing each folder's files to ClassUpdateIxnonor, with maxId and
''' the counters passed back after every folder. Last, concludeKeywords writes the keyword document
''' lists before any invalid rows are deleted, and the abort flag set by the cancel button is
''' checked between steps while Application.DoEvents lets that click run.
''' </summary>
Public Class editNamesForm

    ''' <summary>
    ''' Set to the Explorer process started by explorerButton_Click; its Id goes into processId.
    ''' </summary>
    Private proc As System.Diagnostics.Process
    Private processId As Integer

    ''' <summary>
    ''' Highest document ID, read from search.getMaxDocId and then replaced after each folder by the
    ''' update object's value, so new IDs continue from the last folder.
    ''' </summary>
    Private maxId As Long

    ''' <summary>
    ''' IDs from 1 to maxId that have no tIndex row, filled only when useDeletedCheck is checked,
    ''' and passed to every init call.
    ''' </summary>
    Private docIdList As Generic.List(Of Integer)
    ''' <summary>
    ''' True when the stored last update time is below the -4 row's value or the index is empty; it
    ''' selects which loadKeywords call runs and is passed to init.
    ''' </summary>
    Private reIndexAll As Boolean
    Private messageString As String
    ''' <summary>
    ''' Read from the keyword column of tKeywords row -5; newIndexUpdated is this run's time, which
    ''' concludeKeywords stores back into that row.
    ''' </summary>
    Private lastIndexUpdated As Double
    Private newIndexUpdated As Double
    Private numUpdated As Integer = 0
    Private numNew As Integer = 0
    Private totalFiles As Long = 0
    ''' <summary>
    ''' Set by the cancel button; it is read only at checkpoints, so the update stops at the next
    ''' check, not at once.
    ''' </summary>
    Private abort As Boolean

    ''' <summary>
    ''' Directory paths joined with Chr(30) by getSubDirectories3; numDirStrings counts the groups
    ''' already written as tWorking rows.
    ''' </summary>
    Private dirString As String
    Private numDirStrings As Integer = 0

    ''' <summary>
    ''' Reused for every folder and cleared before getFiles fills it.
    ''' </summary>
    Private fileList As Generic.List(Of String)
    Private dirs As String()
    Private fileIn As System.IO.FileInfo
    Private temString As String
    Private textString As String
    Private strings As String()
    Private docIdBits As BitArray

    Private docId As Long
    Private i As Integer
    Private fileFullName As String
    Private fileAlreadyImported As Boolean
    Private j As Integer

    Private osversion As Integer

    Private updateIxnonorObject As ClassUpdateIxnonor


    Private Sub editNamesForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub editNamesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        headLabel.BackColor = Color.FromArgb(ixnonorColors(3))


        ' With previousZoomSize fixed at 1, the form is resized whenever currentZoomSize is
        ' anything but 1.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        ToolTip1.ShowAlways = True
        ' Tooltips stay visible for 10000 ms, that is 10 seconds.
        ToolTip1.AutoPopDelay = 10000

        ToolTip1.SetToolTip(explorerButton, "Open Windows Explorer to make File/Directory changes, starting with the Ixnonor File Directory.")
        ToolTip1.SetToolTip(updateIxnonorButton, "Update IXNONOR, including Keywords indexing and File Properties.")
        ToolTip1.SetToolTip(invalidCheck, "Remove Invalid Files Names that do that not have abstracts and classifications updated.")
        ToolTip1.SetToolTip(useDeletedCheck, "Use IDs of deleted file names for new file names.")


        pathLabel.Text = pathLabel.Text & "  " & ixnonorFilesDir

        ' The same test restores the button at label 777 after an update.
        If userType <> 0 And explorerOff = 1 Then
            explorerButton.Enabled = False
        End If
        osversion = Environment.OSVersion.Version.Major
    End Sub


    Private Sub explorerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles explorerButton.Click
        ' Any error jumps to 888 and is shown with the form and method name.
        On Error GoTo 888

        Dim strPath As String

        ' The backslashes the program joins paths with become the system's separator, so the file
        ' manager gets the real path.
        strPath = Replace(ixnonorFilesDir, "\", IO.Path.DirectorySeparatorChar)
        proc = Process.Start("explorer.exe", strPath)
        processId = proc.Id

        Exit Sub

888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub


    Private Sub cancelSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelSearchButton.Click
        ' Only the flag is set; the update loops see it after their next Application.DoEvents.
        abort = True
    End Sub

    ''' <summary>
    ''' Runs the whole update in order: apply recorded file moves, validate entries, collect free
    ''' IDs, load keywords, index each folder, save the keyword lists, then remove invalid entries.
    ''' </summary>
    Private Sub updateIxnonorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updateIxnonorButton.Click

        ' Keyword value of tKeywords row -4, compared with lastIndexUpdated to choose full reindex
        ' or update.
        Dim maxKeyword As Double
        Dim invalidCount As Integer
        Dim message As String = ""
        Dim adp As New OleDb.OleDbDataAdapter

        ' Errors go to 888, which shows the lock message and then jumps to 777 to re-enable the
        ' controls.
        On Error GoTo 888

        changeReportText.Text = ""

        '########################################################
        ' process movement
        Dim doWatch As Boolean
        ' Moves are applied only when watchString is not empty.
        If Len(watchString) > 0 Then
            doWatch = True
        Else
            doWatch = False
        End If

        If doWatch Then

            ' The lock row is read on cnTop, a separate connection from con, which the index
            ' tables use.
            adp.SelectCommand = New OleDb.OleDbCommand("select * from tDataBase where databaseId=1 ", cnTop)

            Dim dr As OleDb.OleDbDataReader = adp.SelectCommand.ExecuteReader()

            ' Without the databaseId=1 row, the error path runs and no indexing is done.
            If dr.HasRows = False Then
                GoTo 888

            End If

            dr.Read()

            Dim thisWatchTime As Double = dr("watchTime")
            Dim iWork As Integer = dr("logFlag")
            dr.Close()
            ' logFlag=1 marks the update as locked. The lock is taken before the moves are applied;
            ' when it is already held, answering No takes it anyway and continues.
            Dim response As Integer = vbNo
            If iWork = 1 Then
                response = MsgBox("The system is locked. It appears someone else in the network is doing update, try later. It is also possible that the system is locked because of interruption. Do you want to try later ?", MsgBoxStyle.YesNo)
            End If
            ' Answering Yes leaves before the lock flag is touched.
            If response = vbYes Then
                Exit Sub
            Else
                Dim cm As New OleDb.OleDbCommand("update tDatabase set logFlag=1  where databaseId =1 ", cnTop)
                cm.ExecuteNonQuery()
                cm.Dispose()
            End If
            ' Applies the moves recorded since thisWatchTime and returns a message for the report.
            Dim result As String = updateWatchStrings(thisWatchTime)

            ' Unless the result is exactly "File movements already updated.", watchTime advances
            ' to now; in both branches logFlag is set back to 0.
            If Not result = "File movements already updated." Then
                Dim strWorkDateTime As String = datetimeObject.convertDateTime(Now.Year.ToString(), Now.Month.ToString(), Now.Day.ToString(), Now.Hour.ToString(), Now.Minute.ToString(), Now.Second.ToString)
                Dim cm As New OleDb.OleDbCommand("update tDatabase set logFlag=0, watchTime = " & CDbl(strWorkDateTime) & " where databaseId =1 ", cnTop)
                cm.ExecuteNonQuery()
                cm.Dispose()
            Else
                Dim cm As New OleDb.OleDbCommand("update tDatabase set logFlag=0  where databaseId =1 ", cnTop)
                cm.ExecuteNonQuery()
                cm.Dispose()
            End If

            dr = Nothing
            adp.SelectCommand.Dispose()
            changeReportText.Text = changeReportText.Text & result & vbNewLine
            logEvent(result, 0)
            GC.Collect()
            GC.WaitForPendingFinalizers()
            ' Pauses with the unlock message shown before indexing starts.
            PauseProg(messageLabel, "Please wait a few seconds for system to unlock.", 2, 2)

            MsgBox("File movement update finished. Continue to Update Index .. ")

        End If
        '########################################################
        ' index files
        adp.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM tKeywords where keywordId= -5 or keywordId= -4", con)

        Dim dr1 As OleDb.OleDbDataReader = adp.SelectCommand.ExecuteReader()

        ' If neither row exists, the error path runs.
        If dr1.HasRows = False Then
            GoTo 888
        End If

        While dr1.Read()
            ' The query returns only -5 and -4, so any row that is not -5 is the -4 row.
            If dr1("keywordId") = -5 Then
                lastIndexUpdated = dr1("keyword")
            Else
                maxKeyword = dr1("Keyword")
            End If
        End While
        dr1.Close()
        dr1 = Nothing
        adp.SelectCommand.Dispose()


        Dim ikw As Integer

        ' Rows with indexedDate 0 are dropped before the maximum ID is read.
        Dim work As New OleDb.OleDbCommand("Delete from tIndex where indexedDate =0", con)
        work.ExecuteNonQuery()
        work.Dispose()

        maxId = search.getMaxDocId()

        messageLabel.Visible = True
        abort = False
        cancelSearchButton.Enabled = True
        ' Update, Explorer and Exit stay disabled while running; label 777 turns them back on.
        updateIxnonorButton.Enabled = False

        explorerButton.Enabled = False

        ExitButton.Enabled = False


        suppressMenu()


        ' A one-slot array unless reuse is wanted; then it spans indexes 0 to maxId, one flag per
        ' ID.
        Dim arrayOfDeleted(0) As Long
        docIdList = New Generic.List(Of Integer)

        If useDeletedCheck.Checked Then
            ReDim arrayOfDeleted(maxId)
        End If

        If invalidCheck.Checked = True Or useDeletedCheck.Checked = True Then

            ' Rows are read 1000 IDs at a time; with maxId 2500 the batches are 1-1000, 1001-2000
            ' and 2001-3000.
            For ikw = 1 To maxId Step 1000

                adp.SelectCommand = New OleDb.OleDbCommand("select fileFullName, suppress,docId, abstractUpdated,classifiedDate from tIndex where docId >= " & ikw & " and docId <= " & (ikw + 999), con)
                Dim ds As New DataSet
                adp.Fill(ds, "tIndex")
                ' The command builder lets adp.Update write the changed suppress values back to
                ' tIndex.
                Dim cmd1 As New OleDb.OleDbCommandBuilder(adp)

                For Each dr As DataRow In ds.Tables("tIndex").Rows

                    ' Only rows with no abstract update and no classification are checked: a
                    ' missing file gets suppress 1, and a present file gets 0, so a file that has
                    ' reappeared is cleared again.
                    If (dr("abstractUpdated") = 0 And dr("classifiedDate") = 0) Then
                        fileFullName = dr("fileFullName")
                        If Not My.Computer.FileSystem.FileExists(ixnonorFilesDir & fileFullName) Then
                            dr("suppress") = 1
                        Else
                            dr("suppress") = 0
                        End If
                    End If
                    If useDeletedCheck.Checked Then

                        ' Marks this ID as taken so it is not offered for reuse.
                        arrayOfDeleted(dr("docId")) = 1
                    End If
                Next
                adp.Update(ds, "tIndex")
                ds = Nothing
                adp.SelectCommand.Dispose()
                cmd1.Dispose()
                messageLabel.Text = "Validating files ... " & (ikw + 999)
                Application.DoEvents()

                ' Checked after each batch; going to 777 skips indexing and keyword saving.
                If abort = True Then
                    MsgBox("Update discontinued.")
                    cancelSearchButton.Enabled = False
                    messageLabel.Text = ""
                    GoTo 777
                End If
            Next
        End If
        ' Every unmarked ID is free: with rows for 1, 2 and 4 and maxId 4, docIdList gets 3.
        If useDeletedCheck.Checked Then
            For ikw = 1 To maxId Step 1
                If arrayOfDeleted(ikw) = 0 Then
                    docIdList.Add(ikw)
                End If
            Next
            arrayOfDeleted = Nothing
        End If
        messageLabel.Visible = True

        ' Example: lastIndexUpdated 100 and maxKeyword 150 give a full reindex, while 150 and 150
        ' give an update.
        If lastIndexUpdated >= maxKeyword Then
            reIndexAll = False
        Else
            reIndexAll = True

        End If
        ' An empty index always forces a full reindex.
        If maxId = 0 Then
            reIndexAll = True
        End If
        If reIndexAll Then
            messageString = "ReIndexing .. "
            loadKeywords(0, 0)
        Else
            messageString = "Updating .. "
            loadKeywords(4, 0)
        End If

        If abort = True Then
            MsgBox("Update discontinued.")
            cancelSearchButton.Enabled = False
            messageLabel.Text = ""
            GoTo 777
        End If

        '' get subdirectories

        logEvent("Start Indexing", 0)

        messageLabel.Text = "Getting SubDirectories ... "
        Application.DoEvents()

        ' Counters restart here; numNew and numUpdated are passed into each init and read back, so
        ' they add up across folders.
        numNew = 0
        numUpdated = 0
        totalFiles = 0

        ' Taken before any folder is indexed; concludeKeywords later stores it in row -5.
        newIndexUpdated = datetimeObject.getDateTimeString()

        ' Reset because getSubDirectories3 appends to dirString and numDirStrings.
        ReDim dirs(0)
        dirString = ""
        numDirStrings = 0


        ' tWorking is emptied so group IDs start at 1; toverflow rows with id 1 go too, because
        ' concludeKeywords writes them again.
        work = New OleDb.OleDbCommand("Delete from tWorking where id >=0", con)
        work.ExecuteNonQuery()
        work.Dispose()

        work = New OleDb.OleDbCommand("Delete from toverflow where id =1", con)
        work.ExecuteNonQuery()
        work.Dispose()


        Dim workSingle As Boolean = False

        getSubDirectories3(ixnonorFilesDir)
        GC.Collect()
        ' got all direcories. into file working


        If Len(dirString) > 0 Then
            ' If groups were already written, the leftover becomes the next row (three flushed
            ' groups make it row 4). If none were written, workSingle processes it once from
            ' memory.
            If numDirStrings > 0 Then
                numDirStrings = numDirStrings + 1
                work = New OleDb.OleDbCommand("insert into tWorking (working,id) values (?," & numDirStrings & ")", con)
                work.Parameters.AddWithValue("@working", dirString)

                work.ExecuteNonQuery()
                work = Nothing
                dirString = ""

            Else
                workSingle = True
            End If
        End If

        GC.Collect()
        messageLabel.Text = "Collecting memory ..."
        Application.DoEvents()

        ' read dirString back in
        Dim isub As Integer
        ikw = 1

        fileList = New Generic.List(Of String)

        updateIxnonorObject = New ClassUpdateIxnonor
        ' Runs once per tWorking row, 1 to numDirStrings, or just once when workSingle is set.
        While ikw <= numDirStrings Or workSingle

            If abort = True Then
                GoTo 555
            End If

            If workSingle = True Then
            Else
                ' Row IDs match ikw because groups were inserted with consecutive IDs from 1.
                adp.SelectCommand = New OleDb.OleDbCommand("select * from tWorking where id= " & ikw, con)

                dr1 = adp.SelectCommand.ExecuteReader()


                dr1.Read()
                dirString = dr1("working")
                dr1.Close()
                dr1 = Nothing
                adp.SelectCommand.Dispose()
            End If

            If Len(dirString) > 0 Then

                Dim dirs() As String
                ' Splits the group back into single directory paths.
                dirs = Split(dirString, Chr(30))

                For isub = 0 To UBound(dirs)


                    'check files existing
                    fileList.Clear()
                    getFiles(dirs(isub), fileList)
                    totalFiles = totalFiles + fileList.Count
                    If abort = True Then
                        GoTo 555
                    End If
                    messageLabel.Text = "Total files:(" & totalFiles & ") Index subdirectory: " & dirs(isub) & " " & ikw & "/" & numDirStrings & "(dirs)"
                    Application.DoEvents()

                    ' Each folder resets the object's abort flag and gets the current maxId and
                    ' counters; after it runs, the new maxId and counters are read back for the
                    ' next folder.
                    updateIxnonorObject.setAbort(False)
                    updateIxnonorObject.init(maxId, reIndexAll, useDeletedCheck.Checked, fileList, docIdList, messageLabel, lastIndexUpdated, newIndexUpdated, numNew, numUpdated)
                    updateIxnonorObject.updateIxnonorIndex()
                    maxId = updateIxnonorObject.getMaxId()
                    numNew = updateIxnonorObject.getNumNew()
                    numUpdated = updateIxnonorObject.getNumUpdated()

                Next
            End If
            If workSingle = True Then
                workSingle = False
            Else
                ikw = ikw + 1
            End If

        End While
        updateIxnonorObject = Nothing

555:
        ' Reached both normally and on abort through 555, so keywords found so far are still
        ' saved.
        fileList = Nothing
        docIdList = Nothing

        logEvent("Ënd Indexing", 0)
        ' The keyword lists are written before invalid names are removed, so removeIdUpdate takes
        ' their ids out of the written lists.
        concludeKeywords()

        ' On abort, the invalid-name removal is skipped.
        If abort Then
            If evaluation = True Then
                MsgBox("Update discontinued Or Evaluation Copy. Max record:" & maxRecord)
            Else
                MsgBox("Update discontinued.")
            End If
            cancelSearchButton.Enabled = False
            messageLabel.Text = ""
        Else

            If invalidCheck.Checked Then
                ' These are the rows marked suppress=1 during validation that still have no
                ' abstract or classification.
                adp.SelectCommand = New OleDb.OleDbCommand("select docId from tIndex where suppress=1 and abstractUpdated=0 and classifiedDate=0 ", con)

                dr1 = adp.SelectCommand.ExecuteReader()


                Dim activeId As Long
                While dr1.Read()
                    invalidCount = invalidCount + 1
                    activeId = dr1("docId")
                    ' Each ID is removed through removeIdUpdate before the rows themselves are
                    ' deleted.
                    removeIdUpdate(activeId)

                End While
                dr1.Close()
                dr1 = Nothing
                adp.SelectCommand.Dispose()


                work = New OleDb.OleDbCommand("Delete from tIndex where suppress=1 and abstractUpdated=0 and classifiedDate=0 ", con)
                work.ExecuteNonQuery()
                work.Dispose()
            End If

        End If
666:
        ' The loaded keywords are cleared once they have been saved.
        keywords.Items.Clear()

        work = New OleDb.OleDbCommand("Delete from tWorking where id >=0", con)
        work.ExecuteReader()
        work.Dispose()
        GC.Collect()

        message = "Update Index Finished. Total Files: " & totalFiles & _
                 vbNewLine & "Number of files Updated: " & numUpdated & "  Number of New files: " & numNew
        If invalidCount > 0 Then
            message = message & vbNewLine & "Number of Invalid names removed: " & invalidCount
        End If

        logEvent(message, 0)

        MsgBox(message & vbNewLine & "Current Selections cleared.")

777:
        messageLabel.Text = ""
        messageLabel.Visible = False
        cancelSearchButton.Enabled = False
        updateIxnonorButton.Enabled = True

        explorerButton.Enabled = Not (userType <> 0 And explorerOff = 1)   ' as Load leaves it

        ExitButton.Enabled = True

        unSuppressMenu()
        ' The current selection is cleared, as the finish message says.
        currentSelection.Items.Clear()
        adp.Dispose()

        Exit Sub

888:
        ' Any error shows this lock message and then goes to 777 to restore the controls.
        message = "System update may be locked by another user. Try later." & vbNewLine & _
                  "This may also happen if you have clicked the 'Update Button' consecutively too close. Click OK then try again."
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description & vbNewLine & message)
        GoTo 777

    End Sub

    ''' <summary>
    ''' Walks depth-first and appends each folder to dirString. Once the string passes 3800
    ''' characters it is stored as tWorking row numDirStrings and cleared; On Error Resume Next lets
    ''' the walk continue at the next statement after an error.
    ''' </summary>
    Public Sub getSubDirectories3(ByVal dirName As String)
        On Error Resume Next

        If Not dirName Is Nothing Then
            If Len(dirString) > 0 Then
                dirString = dirString & Chr(30)
            End If
            dirString = dirString & dirName

            ' Example: a 3790-character string plus a separator and a 20-character path is 3811,
            ' so it is flushed with the current path included, and a group can pass 3800 by up to
            ' one path.
            If Len(dirString) > 3800 Then
                numDirStrings = numDirStrings + 1
                Dim work As New OleDb.OleDbCommand("insert into tWorking (id, working) values(" & numDirStrings & ",?)", con)
                work.Parameters.AddWithValue("@working", dirString)
                work.ExecuteNonQuery()
                work.Dispose()
                dirString = ""
                messageLabel.Text = "Getting subdirectory group: " & numDirStrings
                Application.DoEvents()
                ' Abort is checked only after a flush, and it returns from this call only; the
                ' calling levels keep looping.
                If abort Then
                    Exit Sub
                End If
            End If

            Dim entries() As String = System.IO.Directory.GetDirectories(dirName)

            For Each fileSystemEntry As String In entries
                If System.IO.Directory.Exists(fileSystemEntry) Then
                    ' dirName ends with "\"; Mono joins it and the folder name with "/".
                    fileSystemEntry = dirName & System.IO.Path.GetFileName(fileSystemEntry)
                    ' Each path is made to end with "\" so that child calls can append folder
                    ' names directly.
                    If Mid(fileSystemEntry, Len(fileSystemEntry)) <> "\" Then
                        fileSystemEntry = fileSystemEntry & "\"
                    End If
                    getSubDirectories3(fileSystemEntry)
                End If
            Next
        End If
        GC.Collect()
        Exit Sub

888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub


    ''' <summary>
    ''' For each loaded keyword, turns its BitArray into a ",id,id," string and saves it in
    ''' tkeywords. Text past 63950 characters goes into toverflow rows (id 1, overflowId set to the
    ''' keyword ID), and then row -5 gets newIndexUpdated.
    ''' </summary>
    Private Sub concludeKeywords()
        On Error GoTo 888

        Dim maxSubStringLength As Integer = 63950
        ' With no keyword list, it returns without updating row -5.
        If keywords Is Nothing Then Exit Sub
        Dim k As Integer

        Dim docIdBytes As BitArray
        Dim j As Integer
        Dim docIds As String

        If keywords.Items.Count >= 0 Then
            For k = 0 To keywords.Items.Count - 1
                keyword = keywords.Items(k)

                docIdBytes = keyword.getDocIdBytes()

                docIds = ""
                ' Bit j set means document j, starting at 1 so bit 0 is ignored; bits 2 and 5 give
                ' ",2,5,", and no set bits give an empty string.
                For j = 1 To docIdBytes.Length - 1

                    If docIdBytes(j) = True Then
                        If Len(docIds) = 0 Then
                            docIds = ","
                        End If
                        docIds = docIds & j & ","
                    End If
                Next
                If Len(docIds) > maxSubStringLength Then
                    'do overflow
                    Dim position As Integer = InStrRev(docIds, ",", maxSubStringLength)
                    Dim overflow As String = Mid(docIds, position)
                    docIds = Mid(docIds, 1, position)  '' remainder 

                    Dim i As Integer
                    Dim workString() As String

                    ReDim workString(0)
                    workString(0) = overflow

                    i = 0

                    ' A remaining overflow longer than the limit is cut the same way into further
                    ' pieces, kept in order.
                    While Len(workString(i)) > maxSubStringLength
                        position = InStrRev(workString(i), ",", maxSubStringLength)
                        overflow = Mid(workString(i), position)
                        workString(i) = Mid(workString(i), 1, position)

                        i = i + 1
                        ReDim Preserve workString(i)
                        workString(i) = overflow
                    End While

                    For i = 0 To UBound(workString)
                        ' Each piece becomes one toverflow row, written in order, and overflow=1
                        ' then flags the keyword.
                        Dim work As New OleDb.OleDbCommand("insert into toverflow (id,overflowId, overflow)  values ( 1," & _
                                       keyword.getKeywordId() & ",'" & workString(i) & "')", con)
                        work.ExecuteNonQuery()
                        work.Dispose()
                    Next

                    Dim work0 As New OleDb.OleDbCommand("update tkeywords set overflow = 1,docIds ='" & docIds & _
                                                           "' where keywordId=" & keyword.getKeywordId(), con)
                    work0.ExecuteNonQuery()
                    work0.Dispose()


                Else  ' no overflow
                    Dim work0 As New OleDb.OleDbCommand("update tkeywords set overflow = 0,docIds ='" & docIds & _
                                                           "' where keywordId=" & keyword.getKeywordId(), con)
                    work0.ExecuteNonQuery()
                    work0.Dispose()

                End If
            Next
            ' Row -5 gets this run's start time, so the next run compares against it.
            docIds = CStr(newIndexUpdated)

            Dim workx As New OleDb.OleDbCommand("update tKeywords set keyword='" & docIds & "' where keywordId = -5", con)
            workx.ExecuteNonQuery()
            workx.Dispose()
        End If

        GC.Collect()
        Exit Sub

888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description & ":::" & fileFullName)

    End Sub


    Private Sub backButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backButton.Click

        ' Calls topForm.go25 before closing this form.
        topForm.go25()
        Me.Close()
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Me.Close()
        topForm.showMainMenuForm()
    End Sub

End Class
