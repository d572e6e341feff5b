''' <summary>
''' Index > Copy Files &amp; Update Ixnonor: Update IXNONOR (moves, validation, reused ids, full and
''' incremental indexing, invalid names, log), Cancel, the file manager button and Exit.
''' </summary>
Public Class editNamesFormTests

    ''' <summary>
    ''' Opens the keyword screen with topForm.go34, adds each word through its text box and add
    ''' button, then saves once. The save matters: a later keyword save turns the next update into a
    ''' full one, as the incremental test shows.
    ''' </summary>
    Private Shared Sub AddKeywords(ByVal ParamArray words() As String)
        Forms.topForm.go34()
        For Each w As String In words
            Forms.mKeywordForm.newKeyword.Text = w
            Forms.mKeywordForm.addButton.PerformClick()
        Next
        Forms.mKeywordForm.saveButton.PerformClick()
    End Sub

    Private Shared Function Library(ByVal relativeName As String) As String
        ' Builds the full path of a library file under Home\IxnonorFiles. For example,
        ' Library("a.txt") is the file that AddFile("a.txt", ...) created.
        Return IO.Path.Combine(Home, "IxnonorFiles", relativeName)
    End Function

    Private Shared Function Id(ByVal fileName As String) As String
        ' The docId comes back as text, so the tests compare and concatenate ids as strings.
        Return Db("select docId from tIndex where fileName = '" & fileName & "'")
    End Function

    Private Shared Function TopDb(ByVal sql As String) As String
        ' Runs the sqlite3 command-line tool on ixnonorTop.accdb, passing the path and the
        ' statement as two quoted arguments. Standard output is read to the end before
        ' WaitForExit, so a full pipe cannot stall the child. The trimmed text is the query
        ' result.
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & IO.Path.Combine(Home, "ixnonorTop.accdb") & """ """ & sql & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output.Trim()
    End Function

    ''' <summary>A watchString entry as loginForm's FileSystemWatcher handlers record it: the kind,
    ''' full path and name of the file (and of its new name), the time.</summary>
    Private Shared Function Watched(ByVal time As String, ByVal kind As String, ByVal name As String, Optional ByVal newName As String = Nothing) As String
        ' Fields are separated by character 30, and each entry ends with "|". A deletion of b.txt
        ' gives "File-Deleted ", then the full path, "b.txt" and the time. A rename inserts " To
        ' ", the new full path and the new name before the time.
        Dim entry As String = kind & " " & ChrW(30) & ixnonorFilesDir & name & ChrW(30) & name
        If newName IsNot Nothing Then entry &= ChrW(30) & " To " & ChrW(30) & ixnonorFilesDir & newName & ChrW(30) & newName
        Return entry & ChrW(30) & time & "|"
    End Function

    <Fact>
    Public Sub UpdateIndexesNewFilesWithDetailsAbstractsKeywordListsAndLog()
        ' Two files in two folders, and two keywords that each match one file, so the first update
        ' sees both files as new.
        RunUI(Sub()
                  AddFile("a.txt", "zebra giraffe")
                  AddFile("sub/b.txt", "lion tiger")
                  ' Fixing a.txt's write time lets the stored lastWriteTime be checked exactly
                  ' below.
                  IO.File.SetLastWriteTime(Library("a.txt"), New Date(2020, 3, 4, 5, 6, 7))
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  AddKeywords("zebra", "tiger")
                  UpdateIxnonor()
                  Assert.Equal("Update Index Finished. Total Files: 2" & vbNewLine & "Number of files Updated: 2  Number of New files: 2" & vbNewLine & "Current Selections cleared.", Messages.Last())
                  ' fileFullName is relative to the library with a backslash separator, and
                  ' fileName is the bare name. Length is the text's character count: 13 for "zebra
                  ' giraffe" and 10 for "lion tiger".
                  Assert.Equal("1|a.txt|a.txt|1|13|0" & vbLf & "2|sub\b.txt|b.txt|1|10|0", Db("select docId, fileFullName, fileName, fileType, length, suppress from tIndex order by docId"))
                  ' The write time set above is stored as its digits from year to second, followed
                  ' by ".0".
                  Assert.Equal("20200304050607.0", Db("select lastWriteTime from tIndex where docId = 1"))
                  ' An abstract is the relative name, CR LF, then the file text.
                  Assert.Equal("sub\b.txt" & vbCrLf & "lion tiger", Db("select abstract from tIndex where docId = 2"))
                  ' The filter keywordId > 0 leaves out rows such as -5 and -4, which the next
                  ' test's summary describes. Each docIds value is a comma-wrapped id list, for
                  ' example ",2," for tiger, found only in sub\b.txt.
                  Assert.Equal("tiger|,2," & vbLf & "zebra|,1,", Db("select keyword, docIds from tKeywords where keywordId > 0 order by keyword"))
                  Dim log As String = IO.File.ReadAllText(IO.Path.Combine(Home, "database", "Production", "IxnonorLogFile.txt"))
                  Assert.Contains("Start Indexing", log)
                  Assert.Contains("Number of files Updated: 2  Number of New files: 2", log)
              End Sub)
    End Sub

    ''' <summary>Rows -5 (last update) and -4 (last keyword save) decide incremental or full.</summary>
    <Fact>
    Public Sub UpdateRereadsOnlyChangedFilesUntilKeywordsAreSaved()
        RunUI(Sub()
                  AddFile("a.txt", "zebra")
                  AddFile("b.txt", "lion")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  AddKeywords("zebra")
                  ' The first update is full. Afterwards a.txt gets new text and a write time one
                  ' minute ahead, b.txt is untouched, and c.txt is new.
                  UpdateIxnonor()
                  AddFile("a.txt", "zebra tiger")
                  IO.File.SetLastWriteTime(Library("a.txt"), Now.AddMinutes(1))
                  AddFile("c.txt", "tiger")
                  Forms.editNamesForm.updateIxnonorButton.PerformClick()
                  ' Only the changed a.txt and the new c.txt are read: 2 updated, 1 new, and b.txt
                  ' skipped.
                  Assert.Contains("Number of files Updated: 2  Number of New files: 1", Messages.Last())
                  Assert.Equal("a.txt" & vbCrLf & "zebra tiger", Db("select abstract from tIndex where fileName = 'a.txt'"))
                  ' Waiting over a second puts the keyword save that follows in a later second
                  ' than the update just run.
                  Pump(1100)
                  AddKeywords("tiger")
                  UpdateIxnonor()
                  ' After the keyword save all three files are read again and none is new. tiger
                  ' is then found in a.txt and in c.txt (docId 3, after a and b), and zebra in
                  ' a.txt.
                  Assert.Contains("Number of files Updated: 3  Number of New files: 0", Messages.Last())
                  Assert.Equal("tiger|," & Id("a.txt") & ",3," & vbLf & "zebra|," & Id("a.txt") & ",", Db("select keyword, docIds from tKeywords where keywordId > 0 order by keyword"))
              End Sub)
    End Sub

    ''' <summary>A keyword list longer than 63950 characters (some 10000 documents, more than the
    ''' evaluation copy may index, so it is stored here) is split into overflow rows and read back
    ''' whole by the next incremental update.</summary>
    <Fact>
    Public Sub LongKeywordListsGoToOverflowRowsAndComeBackWhole()
        RunUI(Sub()
                  AddFile("a.txt", "zebra")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  AddKeywords("zebra")
                  UpdateIxnonor()
                  ' Replaces zebra's list with ",1," followed by every number from 1000 to 14000.
                  ' That is 9000 four-digit and 4001 five-digit numbers plus 13003 commas, 69009
                  ' characters in all, well above 63950.
                  Db("update tKeywords set docIds = (with recursive c(x) as (select 1000 union all select x + 1 from c where x < 14000) select ',1,' || group_concat(x, ',') || ',' from c) where keyword = 'zebra'")
                  Dim whole As String = Db("select docIds from tKeywords where keyword = 'zebra'")
                  ' Rebuilds the whole list from storage: the main row's docIds followed by each
                  ' overflow row's text minus its first character. Overflow rows are matched by
                  ' overflowId = keywordId.
                  Dim stored As String = "select docIds || coalesce((select group_concat(substr(overflow, 2), '') from toverflow where overflowId = keywordId), '') from tKeywords where keyword = 'zebra'"
                  ' The second pass checks that the next update reads the split list back whole
                  ' and splits it again without loss.
                  For run As Integer = 1 To 2
                      Forms.editNamesForm.updateIxnonorButton.PerformClick()
                      ' After each update the overflow flag is 1, at least one overflow row
                      ' exists, and the main row holds at most 63950 characters.
                      Assert.Equal("1|1", Db("select tKeywords.overflow, count(*) > 0 from tKeywords, toverflow where keyword = 'zebra' and overflowId = keywordId and length(docIds) <= 63950"))
                      Assert.Equal(whole, Db(stored))
                  Next
              End Sub)
    End Sub

    <Fact>
    Public Sub RecordedMovesAreAppliedFirstUnlessTheUpdateIsLocked()
        RunUI(Sub()
                  AddFile("a.txt", "zebra")
                  AddFile("b.txt", "lion")
                  AddFile("sub/c.txt", "tiger")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  UpdateIxnonor()
                  ' Concatenating the two ids lets one comparison check that both survive the
                  ' moves.
                  Dim ids As String = Id("a.txt") & Id("b.txt")
                  IO.File.Move(Library("a.txt"), Library("a2.txt"))
                  IO.File.Move(Library("b.txt"), Library("sub/b.txt"))
                  ' On disk, a.txt is renamed, b.txt moves into sub, and then sub, holding b.txt
                  ' and c.txt, becomes sub2.
                  IO.Directory.Move(Library("sub"), Library("sub2"))
                  Pump(300)
                  Dim t As String = datetimeObject.convertDateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
                  ' watchString is set to exactly these four records, all stamped with the current
                  ' second. b.txt appears as a deletion followed by a creation under sub.
                  watchString = Watched(t, "File-Renamed", "a.txt", "a2.txt") & Watched(t, "File-Deleted", "b.txt") & Watched(t, "File-Created", "sub\b.txt") & Watched(t, "Dir-Renamed", "sub", "sub2")
                  ' logFlag = 1 in the top database marks the system as locked.
                  TopDb("update tDatabase set logFlag = 1")
                  Answers.Enqueue(MsgBoxResult.Yes)
                  Forms.editNamesForm.updateIxnonorButton.PerformClick()
                  ' With Yes as the queued answer, the locked update stops before touching tIndex,
                  ' so both ids are unchanged.
                  Assert.StartsWith("The system is locked.", Messages.Last())
                  Assert.Equal(ids, Id("a.txt") & Id("b.txt"))
                  Answers.Enqueue(MsgBoxResult.No)
                  ' With No as the answer, the update goes on: the recorded moves are applied
                  ' first, then the normal indexing runs.
                  Forms.editNamesForm.updateIxnonorButton.PerformClick()
                  Assert.Contains("File movement update finished. Continue to Update Index .. ", Messages)
                  Assert.Contains(ixnonorFilesDir & "a.txt Renamed/Moved to " & ixnonorFilesDir & "a2.txt", Forms.editNamesForm.changeReportText.Text)
                  ' a2.txt keeps a.txt's id and b.txt keeps its own, so the deletion and creation
                  ' pair counts as one move.
                  Assert.Equal(ids, Id("a2.txt") & Id("b.txt"))
                  ' The directory rename carries both files into sub2.
                  Assert.Equal("a2.txt" & vbLf & "sub2\b.txt" & vbLf & "sub2\c.txt", Db("select fileFullName from tIndex order by fileFullName"))
                  ' Moved files are not counted as new.
                  Assert.Contains("Number of New files: 0", Messages.Last())
                  ' Once applied, the records are emptied, the lock flag is back to 0 and nothing
                  ' is left to dissolve.
                  Assert.Equal("", watchString)
                  Assert.Equal("0", TopDb("select logFlag from tDatabase where databaseId = 1"))
                  Assert.False(needToDissolve())
              End Sub)
    End Sub

    ''' <summary>An unlocked update takes the lock while it applies the moves, then frees it.</summary>
    <Fact>
    Public Sub MovesAreAppliedUnderTheLock()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Forms.topForm.go31()
                  Dim t As String = datetimeObject.convertDateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
                  ' 500 creation records make the move step long enough for the polling thread to
                  ' catch the flag while it is set. These files do not exist on disk.
                  For i As Integer = 1 To 500
                      watchString &= Watched(t, "File-Created", "f" & i & ".txt")
                  Next
                  Dim locked As Boolean = False, done As Boolean = False
                  ' The thread queries logFlag in a loop until it reads 1 or the click has
                  ' returned. done and locked are shared with the test.
                  Dim poll As New Threading.Thread(Sub()
                                                       While Not done And Not locked
                                                           locked = TopDb("select logFlag from tDatabase where databaseId = 1") = "1"
                                                       End While
                                                   End Sub)
                  poll.Start()
                  Forms.editNamesForm.updateIxnonorButton.PerformClick()
                  done = True
                  ' Joining first ensures that locked holds the thread's final reading before it
                  ' is checked.
                  poll.Join()
                  Assert.True(locked)
                  Assert.Equal("0", TopDb("select logFlag from tDatabase where databaseId = 1"))
              End Sub)
    End Sub

    <Fact>
    Public Sub InvalidNamesAreRemovedAndTheirIdsReused()
        RunUI(Sub()
                  AddFile("a.txt", "zebra")
                  AddFile("b.txt", "zebra")
                  AddFile("c.txt", "zebra")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  AddKeywords("zebra")
                  UpdateIxnonor()
                  ' b.txt's id is kept so that its reuse can be checked after the file is deleted.
                  Dim b As String = Id("b.txt")
                  IO.File.Delete(Library("b.txt"))
                  Forms.editNamesForm.updateIxnonorButton.PerformClick()
                  Assert.Contains("Number of Invalid names removed: 1", Messages.Last())
                  Assert.Equal("a.txt" & vbLf & "c.txt", Db("select fileName from tIndex order by fileName"))
                  ' The removed id also disappears from the keyword's docIds.
                  Assert.DoesNotContain("," & b & ",", Db("select docIds from tKeywords where keyword = 'zebra'"))
                  AddFile("d.txt", "lion")
                  ' With useDeletedCheck on, the next new file takes the id freed above.
                  Forms.editNamesForm.useDeletedCheck.Checked = True
                  Forms.editNamesForm.updateIxnonorButton.PerformClick()
                  Assert.Equal(b, Id("d.txt"))
              End Sub)
    End Sub

    <Fact>
    Public Sub CancelOrAnErrorStopsTheUpdateAndLeavesScreenAndMenuUsable()
        RunUI(Sub()
                  ' a.txt is indexed first, so the later updates deal with b.txt in the root and
                  ' c.txt in sub.
                  AddFile("a.txt", "zebra")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  UpdateIxnonor()
                  AddFile("b.txt", "lion")
                  AddFile("sub/c.txt", "tiger")
                  Pump(300)
                  Dim f As editNamesForm = Forms.editNamesForm
                  For Each stage As String In {"Validating", "Total files:"}
                      ' Clicks Cancel as soon as the status label shows the named stage: once
                      ' during validation, and once after the total file count appears.
                      Dim cancel As EventHandler = Sub(s, e) If f.messageLabel.Text.StartsWith(stage) Then f.cancelSearchButton.PerformClick()
                      AddHandler f.messageLabel.TextChanged, cancel
                      f.updateIxnonorButton.PerformClick()
                      RemoveHandler f.messageLabel.TextChanged, cancel
                      ' After a cancel, Update, Explorer and Exit are on again, Cancel is off, and
                      ' the main menu entries are usable.
                      Assert.True(f.updateIxnonorButton.Enabled And f.explorerButton.Enabled And f.ExitButton.Enabled And Not f.cancelSearchButton.Enabled)
                      Assert.True(Forms.topForm.indexDocsToolStripMenuItem.Enabled And Forms.topForm.HomeToolStripMenuItem.Enabled)
                  Next
                  ' Skip(Count - 3).Take(2) picks the third- and second-to-last messages, which
                  ' are the two discontinue notices. One more message follows them.
                  Assert.Equal({"Update discontinued.", "Update discontinued Or Evaluation Copy. Max record:100"}, Messages.Skip(Messages.Count - 3).Take(2))
                  ' The folder in hand is finished; the next one is not started.
                  Assert.Equal("a.txt" & vbLf & "b.txt", Db("select fileFullName from tIndex order by fileFullName"))
                  ' A database error after the buttons are off: the working table is gone.
                  Db("drop table tWorking")
                  f.updateIxnonorButton.PerformClick()
                  Assert.Contains("no such table: tWorking", Messages.Last())
                  ' The error path restores the same buttons and menu entries as a cancel does.
                  Assert.True(f.updateIxnonorButton.Enabled And f.explorerButton.Enabled And f.ExitButton.Enabled And Not f.cancelSearchButton.Enabled)
                  Assert.True(Forms.topForm.indexDocsToolStripMenuItem.Enabled And Forms.topForm.HomeToolStripMenuItem.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub EvaluationCopyIndexesAtMost100Files()
        RunUI(Sub()
                  ' Creates 101 files, one more than the evaluation copy indexes.
                  For i As Integer = 1 To 101
                      AddFile("f" & i & ".txt", "x")
                  Next
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  UpdateIxnonor()
                  ' Ids run from 1 to 100 with no gap, and the 101st file is left out.
                  Assert.Equal("100|100", Db("select count(*), max(docId) from tIndex"))
              End Sub)
    End Sub

    <Fact>
    Public Sub ExplorerButtonOpensTheLibraryFolderInTheFileManager()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Forms.topForm.go31()
                  ' The program is started from its own folder, where the build puts the file manager
                  ' stand-in; the desktop's opener is replaced by one that notes its argument.
                  Dim folder As String = Environment.CurrentDirectory
                  Try
                      ' BaseDirectory is the test build folder. The old current directory comes
                      ' back in Finally, so later tests run from the same place.
                      Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                      ' Opened returns the argument the opener received: the library folder with a
                      ' trailing "/".
                      Assert.Equal(IO.Path.Combine(Home, "IxnonorFiles") & "/", Opened(AddressOf Forms.editNamesForm.explorerButton.PerformClick))
                      ' No message follows the first one, so opening the folder raised no error.
                      Assert.Empty(Messages.Skip(1))
                  Finally
                      Environment.CurrentDirectory = folder
                  End Try
              End Sub)
    End Sub

    <Fact>
    Public Sub ExplorerOffKeepsTheButtonOffForOtherUsersAfterAnUpdate()
        RunUI(Sub()
                  ' Every user becomes type 1 and databaseparams becomes "0,1" before the program
                  ' starts.
                  Db("update tUser set userType = 1; update tParams set databaseparams = '0,1'")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  UpdateIxnonor()
                  ' The update ends with the explorer button still off under these settings.
                  Assert.False(Forms.editNamesForm.explorerButton.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub ExitGoesToTheMainMenu()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Forms.topForm.go31()
                  Forms.editNamesForm.ExitButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub
End Class
