''' <summary>
''' loginForm's jobs. The plain start and login are StartTests. The paths that end in End run
''' in a child process (RunEnding): declining to activate a refused stored licence, and Exit (at
''' once without pending moves, or when the user goes on). A failing start also ends in End.
''' </summary>
Public Class LoginFormTests

    ''' <summary>Runs SQL on ixnonorTop.accdb at Home with the sqlite3 command.</summary>
    Friend Shared Function TopDb(ByVal sql As String) As String
        ' The database path and the SQL are passed to sqlite3 as two double-quoted arguments, so
        ' SQL must use single quotes; sqlite3 prints each row on a line with columns joined by
        ' "|", as in "IXNONOR-9999-9999-9999|Evaluation".
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & IO.Path.Combine(Home, "ixnonorTop.accdb") & """ """ & sql & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' All output is read before WaitForExit, so the child cannot block on a full output pipe
        ' while the test waits for it.
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        ' Trim drops sqlite3's trailing newline; a query with no rows gives "".
        Return output.Trim()
    End Function

    ''' <summary>Pumps events until the file watchers have recorded what the test waits for.</summary>
    Friend Shared Sub WaitFor(ByVal recorded As Func(Of Boolean))
        ' The wait gives up after five seconds; Pump keeps the program's events running meanwhile.
        Dim until As Date = Now.AddSeconds(5)
        While Not recorded() And Now < until
            Pump(50)
        End While
        ' The condition is checked once more after the loop, and the failure message shows what
        ' the watchers did record.
        Assert.True(recorded(), "not recorded: " & watchString)
    End Sub

    ''' <summary>
    ''' Runs in a child process through RunEnding: the stored key is one the check refuses, and the
    ''' queued No declines activation, so Show ends the program.
    ''' </summary>
    Public Shared Sub RefuseStoredLicence()
        TopDb("update tLicense set license = 'ABCD-EFGH-IJKL-MNOP'")
        Answers.Enqueue(MsgBoxResult.No)
        Forms.topForm.Show()
    End Sub

    <Fact>
    Public Sub LicenceCheckStaysInForce()
        RunUI(Sub()
                  ' The Yes answers the first message box Show raises and opens enterLicenseForm;
                  ' the key typed there is refused, so the second message is the refusal and the
                  ' program stays at the login screen.
                  Answers.Enqueue(MsgBoxResult.Yes)
                  OnDialog("enterLicenseForm") = Sub(f) EnterLicenseFormTests.TryKeys(f, "ABCD-EFGH-IJKL-MNOP")
                  Forms.topForm.Show()
                  Assert.Equal("Invalid License: the key cannot be verified. Ixnonor stays the evaluation copy.", Messages(1))
                  Assert.True(evaluation)
                  Assert.Equal("loginForm", Forms.topForm.currentForm.Name)
              End Sub)
        ' A stored key that cannot be verified: Yes opens the dialog, and the program goes on as the evaluation copy.
        RunUI(Sub()
                  TopDb("update tLicense set license = 'ABCD-EFGH-IJKL-MNOP'")
                  ' evaluation is cleared first, so the assertion at 245 shows that Show sets it
                  ' again.
                  evaluation = False
                  Answers.Enqueue(MsgBoxResult.Yes)
                  ' With no keys, TryKeys only presses Exit in the dialog.
                  OnDialog("enterLicenseForm") = Sub(f) EnterLicenseFormTests.TryKeys(f)
                  Forms.topForm.Show()
                  Assert.Equal("Invalid License. Activate License?", Messages(0))
                  Assert.True(evaluation)
                  ' The evaluation copy still reaches the main menu after login.
                  Login("IXNONOR", "ixnonor")
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
        ' Declining to activate ends the program.
        Assert.Equal("Invalid License. Activate License?", RunEnding("LoginFormTests.RefuseStoredLicence").Trim())
    End Sub

    <Fact>
    Public Sub DatabaseChoiceFillsItsDefaultPassword()
        RunUI(Sub()
                  ' The second database has an empty default password; the combo is expected to be
                  ' visible, to start on Archive and to have Production at index 1.
                  TopDb("insert into tDatabase (databaseId, databaseName, subdirectoryName, defaultPW) values (2, 'Archive', 'Archive', '')")
                  StartProgram()
                  Dim l As loginForm = Forms.loginForm
                  Assert.True(l.databaseCombo.Visible)
                  Assert.Equal("Archive", l.databaseCombo.Text)
                  Assert.Equal("", l.passwordText.Text)
                  l.databaseCombo.SelectedIndex = 1
                  Assert.Equal("Production", l.databaseCombo.Text)
                  ' Choosing Production fills its stored default password.
                  Assert.Equal("ixnonor", l.passwordText.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub LoginLoadsRightsParametersProfileAndDefaultPasswordFlag()
        RunUI(Sub()
                  ' maxTable becomes 9, and databaseparams '1,1' is expected to give
                  ' mycomputerSearch 1 and explorerOff 1.
                  Db("update tParams set maxTable = 9, databaseparams = '1,1'")
                  ' From params '1,0,250,100' the test expects maxRecord to be 250, the third
                  ' entry; abstractN is 500.
                  Db("update tProfile set abstractN = 500, params = '1,0,250,100' where userId = 1")
                  ' The second user has type 2 and the password 'secret'; below, the lower-case ID
                  ' with the upper-case password is expected to log in as this user.
                  Db("insert into tUser (userId, loginId, passwordx, userType) values (2, 'ANNE', 'secret', 2)")
                  Db("insert into tProfile (userId, colors) values (2, '1,2,3,4,5,6,7,8')")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Assert.Equal({9, 1, 1, 500, 250}, {maxTable, mycomputerSearch, explorerOff, abstractN, maxRecord})
                  Assert.Equal(CInt(Db("select count(*) from tExtension")), extensions.Items.Count)
                  Assert.Equal("Ixnonor: Production", Forms.topForm.Text)
                  ' After logging in with the default password, the stored default stays
                  ' 'ixnonor'.
                  Assert.Equal("ixnonor", TopDb("select defaultPW from tDatabase where databaseId = 1"))
                  Forms.topForm.HomeToolStripMenuItem.PerformClick()
                  Login("anne", "SECRET")
                  Assert.Equal({2, 2}, {userId, userType})
                  Assert.Equal(1, ixnonorColors(0))
                  ' A type 2 user cannot index documents.
                  Assert.False(Forms.topForm.indexDocsToolStripMenuItem.Enabled)
                  ' Any other login clears the stored default, so the login form shows an empty
                  ' password afterwards.
                  Assert.Equal("", TopDb("select defaultPW from tDatabase where databaseId = 1"))
                  Forms.topForm.HomeToolStripMenuItem.PerformClick()
                  Assert.Equal("", Forms.loginForm.passwordText.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub LoginAsksWhenTheLibraryFolderIsMissing()
        RunUI(Sub()
                  ' The library folder does not exist.
                  Db("update tParams set virtualIxnonorDir = '/nonexistent/library/'")
                  StartProgram()
                  ' Yes at the invalid-folder question keeps the program at the login form.
                  Answers.Enqueue(MsgBoxResult.Yes)
                  Login("IXNONOR", "ixnonor")
                  Assert.StartsWith("Ixnonor File Directory: /nonexistent/library/ invalid.", Messages.Last())
                  Assert.Equal("loginForm", Forms.topForm.currentForm.Name)
                  ' No goes on to the main menu with a warning.
                  Answers.Enqueue(MsgBoxResult.No)
                  Login("IXNONOR", "ixnonor")
                  Assert.StartsWith("Warning: For Index dataBase: Production", Messages.Last())
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub

    <Fact>
    Public Sub ForgottenPasswordIsResetOnlyWithTheEvaluationKey()
        RunUI(Sub()
                  Db("update tUser set passwordx = 'changed' where loginId = 'IXNONOR'")
                  StartProgram()
                  ' A key that is not the evaluation key is refused like any wrong password.
                  Login("IXNONOR", "ABCD-EFGH-IJKL-MNOP")
                  Assert.Equal("Invalid login information", Messages.Last())
                  ' Using the evaluation key as the password asks whether to reset; No leaves the
                  ' stored password unchanged.
                  Answers.Enqueue(MsgBoxResult.No)
                  Login("IXNONOR", "IXNONOR-9999-9999-9999")
                  Assert.StartsWith("You forgot the changed password", Messages.Last())
                  Assert.Equal("changed", Db("select passwordx from tUser where loginId = 'IXNONOR'"))
                  ' Yes resets it; the message says ixnonor while the row holds IXNONOR, and the
                  ' login at 323 with the lower-case password is expected to succeed.
                  Answers.Enqueue(MsgBoxResult.Yes)
                  Login("IXNONOR", "IXNONOR-9999-9999-9999")
                  Assert.Equal("Admin Password of IXNONOR reset to ixnonor. You need to login again ", Messages.Last())
                  Assert.Equal("IXNONOR", Db("select passwordx from tUser where loginId = 'IXNONOR'"))
                  Login("IXNONOR", "ixnonor")
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub

    <Fact>
    Public Sub HintShowsTheUsersHint()
        RunUI(Sub()
                  Db("update tUser set hint = 'the usual one' where loginId = 'IXNONOR'")
                  StartProgram()
                  Dim l As loginForm = Forms.loginForm
                  ' An empty ID, an unknown ID and the known ID in lower case, each followed by
                  ' Hint.
                  For Each id As String In {"", "nobody", "ixnonor"}
                      l.loginIDtext.Text = id
                      l.hintButton.PerformClick()
                  Next
                  ' Skip(1) passes over the message StartProgram gives.
                  Assert.Equal({"Login ID empty", "Invalid login Id", "the usual one"}, Messages.Skip(1))
              End Sub)
    End Sub

    ''' <summary>
    ''' Runs in a child process: Exit with no file moves pending is expected to end the program at
    ''' once.
    ''' </summary>
    Public Shared Sub ExitAtStart()
        StartProgram()
        Forms.loginForm.exitButton.PerformClick()
    End Sub

    <Fact>
    Public Sub ExitIsRefusedWhileMovesArePendingAndEndsOtherwise()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  ' A file added under the library must be recorded by the watchers before Exit is
                  ' tried.
                  AddFile("new.txt", "x")
                  WaitFor(Function() watchString.Contains("new.txt"))
                  Forms.topForm.HomeToolStripMenuItem.PerformClick()
                  ' Yes answers the pending-moves warning and keeps the program at the login form.
                  Answers.Enqueue(MsgBoxResult.Yes)
                  Forms.loginForm.exitButton.PerformClick()
                  Assert.StartsWith("There have been some file movements in the Ixnonor File Directory", Messages.Last())
                  Assert.Equal("loginForm", Forms.topForm.currentForm.Name)
              End Sub)
        ' The child's output has a single line, the message from start, so Exit gave no warning
        ' there.
        Assert.Equal(1, RunEnding("LoginFormTests.ExitAtStart").Trim().Split(ChrW(10)).Length)
    End Sub

    ''' <summary>
    ''' Moves in the library after Home and a second login; the recorded moves are left in
    ''' watchString.txt, then Exit goes on despite them. Runs in a child process, whose file watchers
    ''' are the only ones: under Mono each login of an earlier test that removed its library under
    ''' live watchers keeps an inotify instance, and without one Mono records wrong paths.
    ''' </summary>
    Public Shared Sub MoveFilesThenExit()
        StartProgram()
        ' Logging in twice, with Home between, means a second set of watchers was started; the
        ' parent test checks that the folder creation is still recorded once.
        Login("IXNONOR", "ixnonor")
        Forms.topForm.HomeToolStripMenuItem.PerformClick()
        Login("IXNONOR", "ixnonor")
        Dim library As String = IO.Path.Combine(Home, "IxnonorFiles")
        IO.Directory.CreateDirectory(IO.Path.Combine(library, "a"))
        ' Each change waits for its own record, so the events arrive in order.
        WaitFor(Function() watchString.Contains("Dir-Created"))
        AddFile("a/one.txt", "x")
        WaitFor(Function() watchString.Contains("one.txt"))
        IO.File.Move(IO.Path.Combine(library, "a/one.txt"), IO.Path.Combine(library, "a/two.txt"))
        WaitFor(Function() watchString.Contains("two.txt"))
        ' The folder rename and the delete are waited on together, through the deleted file's new
        ' path.
        IO.Directory.Move(IO.Path.Combine(library, "a"), IO.Path.Combine(library, "b"))
        IO.File.Delete(IO.Path.Combine(library, "b/two.txt"))
        WaitFor(Function() watchString.Contains("b\two.txt"))
        ' The extra pump lets late events be recorded before watchString is saved.
        Pump(300)
        ' The child's Home is the folder the parent reads from as its base directory.
        IO.File.WriteAllText(IO.Path.Combine(Home, "watchString.txt"), watchString)
        Forms.topForm.HomeToolStripMenuItem.PerformClick()
        ' No answers the pending-moves warning, so Exit goes on and the child ends.
        Answers.Enqueue(MsgBoxResult.No)
        Forms.loginForm.exitButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Mono reports a file renamed in its folder as renamed, or as created (new name) and deleted (old
    ''' name) when the two halves of the move come apart; Windows reports it as renamed.
    ''' </summary>
    <Fact>
    Public Sub WatchersRecordFileAndFolderMoves()
        Dim ending As String = RunEnding("LoginFormTests.MoveFilesThenExit")
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim recorded As String = IO.File.ReadAllText(IO.Path.Combine(folder, "watchString.txt"))
        IO.File.Delete(IO.Path.Combine(folder, "watchString.txt"))
        ' Builds one recorded entry: kind, a space, char 30, the full path with backslashes after
        ' the folder, and char 30; for example ("File-Deleted", "b\two.txt") gives "File-Deleted "
        ' & ChrW(30) & folder & "\IxnonorFiles\b\two.txt" & ChrW(30).
        Dim entry = Function(kind As String, path As String) kind & " " & ChrW(30) & folder.TrimEnd("/"c) & "\IxnonorFiles\" & path & ChrW(30)
        ' Recorded once, although the first login's watchers were there too.
        Assert.Equal(1, recorded.Split("|"c).Count(Function(e) e.StartsWith(entry("Dir-Created", "a"))))
        Assert.Contains(entry("File-Created", "a\one.txt"), recorded)
        ' A rename split into two events must still record both halves.
        If Not recorded.Contains(entry("File-Renamed", "a\one.txt")) Then
            Assert.Contains(entry("File-Created", "a\two.txt"), recorded)
            Assert.Contains(entry("File-Deleted", "a\one.txt"), recorded)
        End If
        ' A folder rename records the old path, the old name "a", then " To " and the new path,
        ' each part separated by char 30.
        Assert.Contains(entry("Dir-Renamed", "a") & "a" & ChrW(30) & " To " & ChrW(30) & folder.TrimEnd("/"c) & "\IxnonorFiles\b", recorded)
        Assert.Contains(entry("File-Deleted", "b\two.txt"), recorded)
        ' Exit warned about them before the program ended.
        Assert.StartsWith("There have been some file movements", ending.Trim().Split(ChrW(10)).Last())
    End Sub

    ''' <summary>Files created while a folder is renamed are all recorded, one event at a time.</summary>
    <Fact>
    Public Sub RecordedFolderRenameIsAppliedByTheNextUpdate()
        RunUI(Sub()
                  AddFile("a/one.txt", "x")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  ' After the update, one.txt has docId 1 in folder a.
                  UpdateIxnonor()
                  For i As Integer = 1 To 20
                      AddFile("new" & i & ".txt", "x")
                  Next
                  IO.Directory.Move(IO.Path.Combine(Home, "IxnonorFiles/a"), IO.Path.Combine(Home, "IxnonorFiles/b"))
                  ' Both the rename and the last of the twenty creations must be recorded before
                  ' the update runs.
                  WaitFor(Function() watchString.Contains("Dir-Renamed") And watchString.Contains("new20.txt"))
                  Forms.editNamesForm.updateIxnonorButton.PerformClick()
                  ' No message contains "::".
                  Assert.DoesNotContain(Messages, Function(m) m.Contains("::"))
                  ' The rename keeps docId 1 with the path b\one.txt, and the index holds 21 rows:
                  ' one.txt plus the twenty new files.
                  Assert.Equal("1|b\one.txt|21", Db("select docId, fileFullName, (select count(*) from tIndex) from tIndex where fileName = 'one.txt'"))
              End Sub)
    End Sub

    ''' <summary>
    ''' Logged in to a database with its own folder, the default folder is watched too, and its
    ''' folder moves, deletions and creations are applied to the default database's index.
    ''' </summary>
    <Fact>
    Public Sub DefaultFolderIsWatchedFromADatabaseWithItsOwnFolder()
        RunUI(Sub()
                  AddFile("a/one.txt", "x")
                  AddFile("c/two.txt", "y")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  UpdateIxnonor()
                  ' The Production library path and one.txt's docId are kept for the checks made
                  ' from the other database.
                  Dim production As String = ixnonorFilesDir, id As String = Db("select docId from tIndex where fileName = 'one.txt'")
                  Dim own As String = IO.Path.Combine(Home, "database", "Own")
                  IO.Directory.CreateDirectory(IO.Path.Combine(own, "files"))
                  IO.File.Copy(IO.Path.Combine(Home, "database/blankIxnonor/ixnonor.accdb"), IO.Path.Combine(own, "ixnonor.accdb"))
                  ' One sqlite3 call registers the Own database and, through attach, sets that
                  ' database's own library folder.
                  TopDb("insert into tDatabase (databaseId, databaseName, subdirectoryName) values (2, 'Own', 'Own'); attach '" & own & "/ixnonor.accdb' as o; update o.tParams set virtualIxnonorDir = '" & own & "/files\'")
                  Forms.topForm.HomeToolStripMenuItem.PerformClick()
                  ' Index 0 is Own here.
                  Forms.loginForm.databaseCombo.SelectedIndex = 0
                  Login("IXNONOR", "ixnonor")
                  Assert.Equal("Ixnonor: Own", Forms.topForm.Text)
                  ' The move is made in the default library while logged in to Own.
                  IO.Directory.Move(IO.Path.Combine(Home, "IxnonorFiles/a"), IO.Path.Combine(Home, "IxnonorFiles/b"))
                  WaitFor(Function() watchString.Contains("Dir-Renamed"))
                  UpdateIxnonor()
                  Assert.Equal(id & "|b\one.txt", Db("select docId, fileFullName from tIndex where fileName = 'one.txt'"))
                  ' two.txt is marked suppressed, so the Dir-Created record below can be seen to
                  ' clear that.
                  Db("update tIndex set suppress = 1 where fileName = 'two.txt'")
                  Dim t As Double = datetimeObject.convertDateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
                  ' Two records are written by hand in the watcher format (kind, char 30, path,
                  ' char 30, name, char 30, time, "|"), one and two seconds after now so they sort
                  ' in order.
                  watchString = "Dir-Deleted " & ChrW(30) & production & "b" & ChrW(30) & "b" & ChrW(30) & (t + 1) & "|" &
                                "Dir-Created " & ChrW(30) & production & "c" & ChrW(30) & "c" & ChrW(30) & (t + 2) & "|"
                  UpdateIxnonor()
                  ' The deleted folder b leaves one.txt suppressed (1), and the created folder c
                  ' clears two.txt's suppression (0).
                  Assert.Equal("b\one.txt|1,c\two.txt|0", Db("select group_concat(fileFullName || '|' || suppress) from (select * from tIndex order by fileName)"))
              End Sub)
    End Sub

    ''' <summary>Mono reports a move as created (new path) then deleted (old path).</summary>
    <Fact>
    Public Sub MovedFileKeepsItsIdAndAbstract()
        RunUI(Sub()
                  AddFile("finance/memo.txt", "x")
                  AddFile("contracts/other.txt", "y")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  UpdateIxnonor()
                  Db("update tIndex set abstract = 'Budget memo', abstractUpdated = 20200101000000 where fileName = 'memo.txt'")
                  Dim id As String = Db("select docId from tIndex where fileName = 'memo.txt'")
                  IO.File.Move(IO.Path.Combine(Home, "IxnonorFiles/finance/memo.txt"), IO.Path.Combine(Home, "IxnonorFiles/contracts/memo.txt"))
                  ' Waiting on the old path waits for the deleted half, which Mono reports after
                  ' the created half.
                  WaitFor(Function() watchString.Contains("finance\memo.txt"))
                  Forms.editNamesForm.updateIxnonorButton.PerformClick()
                  ' The move counts no new files.
                  Assert.EndsWith("Number of New files: 0" & vbNewLine & "Current Selections cleared.", Messages.Last())
                  ' The moved file keeps its docId and the abstract set by hand.
                  Assert.Equal(id & "|contracts\memo.txt|Budget memo", Db("select docId, fileFullName, abstract from tIndex where fileName = 'memo.txt'"))
              End Sub)
    End Sub
End Class
