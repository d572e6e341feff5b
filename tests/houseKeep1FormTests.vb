''' <summary>Maintain > House Keeping 1 (houseKeep1Form).</summary>
Public Class houseKeep1FormTests

    ''' <summary>
    ''' Starts the program, logs in as the default administrator and opens the screen through
    ''' topForm.go46. Tests that seed rows with Db do so before calling this.
    ''' </summary>
    Private Sub openHouseKeep1()
        StartProgram()
        Login("IXNONOR", "ixnonor")
        Forms.topForm.go46()
    End Sub

    ''' <summary>
    ''' Runs the sqlite3 command-line tool on a database file under Home, for files the program does
    ''' not have open, such as a backup or a second database. It returns standard output trimmed, so
    ''' a single value compares as a plain string like "0".
    ''' </summary>
    Private Function sqlite(ByVal file As String, ByVal sql As String) As String
        ' The path and the statement are each wrapped in double quotes so that spaces stay inside
        ' one argument; output is redirected so it can be read here.
        Dim p As Process = Process.Start(New ProcessStartInfo("sqlite3", """" & IO.Path.Combine(Home, file) & """ """ & sql & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reading all output before WaitForExit keeps the child from blocking on a full output
        ' pipe.
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output.Trim()
    End Function

    Private Function names(ByVal combo As ComboBox) As String
        ' String.Join calls ToString on each item, so a combo holding the placeholder, Production
        ' and Archive yields "--,Production,Archive".
        Return String.Join(",", combo.Items.Cast(Of Object))
    End Function

    ''' <summary>Adds the database "Archive" through the screen, as the later jobs need a second one.</summary>
    Private Sub addArchive()
        Forms.houseKeep1Form.newDatabaseText.Text = "Archive"
        ' Callers expect the new entry at index 2 of the database combos, after the placeholder
        ' and Production.
        Forms.houseKeep1Form.addDBButton.PerformClick()
    End Sub

    <Fact>
    Public Sub RenumberClosesIdHolesInIndexFoldersKeywordsAndSelection()
        RunUI(Sub()
                  ' Ids 2, 5 and 9 leave holes. Renumbering in order maps 2 to 1, 5 to 2 and 9 to
                  ' 3, so the keyword list ",5,9," should become ",2,3," and folder 1's selection
                  ' "2,9" should become "1,3".
                  Db("insert into tIndex (docId, fileFullName, fileName) values (2, 'a.txt', 'a.txt'), (5, 'b.txt', 'b.txt'), (9, 'c.txt', 'c.txt'); " &
                     "insert into tKeywords (keywordId, keyword, docIds) values (1, 'alpha', ',5,9,'); update tSelection set selection = '2,9' where folderId = 1")
                  openHouseKeep1()
                  ' The in-memory current selection also holds docId 9, so the renumber must
                  ' update it as well as the stored folders; it is checked below as 3.
                  currentSelection.Items.Add(New ClassData.fileClassFileName(9))
                  ' Answering No to the confirmation must leave the ids untouched. The prompt
                  ' still reports the largest id, 9, and the 3 rows to renumber.
                  Answers.Enqueue(MsgBoxResult.No)
                  Forms.houseKeep1Form.rearrangeButton.PerformClick()
                  Assert.Equal("Largest File ID:9" & vbCrLf & "Number of Files to be renumbered (Starting from 1) = 3", Messages.Last())
                  Assert.Equal("2,5,9", Db("select group_concat(docId) from tIndex"))
                  ' Yes to the second prompt performs the renumber.
                  Answers.Enqueue(MsgBoxResult.Yes)
                  Forms.houseKeep1Form.rearrangeButton.PerformClick()
                  Assert.Equal("File IDs renumbered. Folders and Keyword Index updated.", Messages.Last())
                  Assert.Equal("1|a.txt,2|b.txt,3|c.txt", Db("select group_concat(docId || '|' || fileName) from tIndex"))
                  ' One query returns both values joined by "|": the keyword's new docIds and
                  ' folder 1's new selection.
                  Assert.Equal(",2,3,|1,3", Db("select (select docIds from tKeywords where keywordId = 1), (select selection from tSelection where folderId = 1)"))
                  Assert.Equal(3, CType(currentSelection.Items(0), ClassData.fileClassFileName).getDocId())
                  ' With ids now 1 to 3, the largest id equals the row count, so no renumber is
                  ' offered and no answer is queued.
                  Forms.houseKeep1Form.rearrangeButton.PerformClick()
                  Assert.Equal("Largest ID same as Number of Records = 3" & vbCrLf & "No need to reorder.", Messages.Last())
              End Sub)
    End Sub

    <Fact>
    Public Sub IntegrityCheckDeletesOnlyExactDuplicateNames()
        RunUI(Sub()
                  ' The check reads the names in index order, where the longer "É.docx" comes before "é.doc"
                  ' (other names, one letter case apart, that a prefix match took for the same); one of
                  ' three copies is kept.
                  Db("insert into tIndex (docId, fileFullName, fileName) values (1, 'É.docx', 'É.docx'), (2, 'É.docx', 'É.docx'), (3, 'é.doc', 'é.doc'), (4, 'é.doc', 'é.doc'), (5, 'É.docx', 'É.docx'); " &
                     "insert into tKeywords (keywordId, keyword, docIds) values (1, 'alpha', ',1,2,3,4,5,')")
                  openHouseKeep1()
                  ' Of the five rows, 2 and 5 repeat row 1's name and 4 repeats row 3's, giving 3
                  ' errors. The lowest id of each name is kept.
                  Forms.houseKeep1Form.healthCheckButton.PerformClick()
                  Assert.Equal("System Integrity check finished. Number of errors detected and fixed = 3", Messages.Last())
                  ' The inner order by docId makes the order of group_concat predictable.
                  Assert.Equal("1|É.docx,3|é.doc", Db("select group_concat(docId || '|' || fileFullName) from (select * from tIndex order by docId)"))
                  ' The deleted ids 2, 4 and 5 are also removed from the keyword's list.
                  Assert.Equal(",1,3,", Db("select docIds from tKeywords where keywordId = 1"))
                  ' A second run over the cleaned index finds nothing to fix.
                  Forms.houseKeep1Form.healthCheckButton.PerformClick()
                  Assert.Equal("No error detected.", Messages.Last())
              End Sub)
    End Sub

    <Fact>
    Public Sub BackUpCopiesTheCurrentDatabaseToTheChosenFolder()
        RunUI(Sub()
                  ' The target is an existing folder under Home; the backup is written there with
                  ' a BU- prefix.
                  Dim target As String = IO.Path.Combine(Home, "database", "keywords")
                  openHouseKeep1()
                  ' The handler registered before the click answers the folder dialog that the
                  ' browse button opens: it sets the dialog's path and presses its accept button.
                  OnDialog("") = Sub(f)
                                     Forms.houseKeep1Form.FolderBrowserDialog1.SelectedPath = target
                                     CType(f.AcceptButton, Button).PerformClick()
                                 End Sub
                  Forms.houseKeep1Form.browseBUButton.PerformClick()
                  Assert.Equal(target, Forms.houseKeep1Form.backUpPathText.Text)
                  Forms.houseKeep1Form.backUpButton.PerformClick()
                  ' StartsWith is used because the message continues after the file name; the
                  ' expected separator is a backslash.
                  Assert.StartsWith("Back up Finished. File backed up as: " & target & "\BU-ixnonor.accdb", Messages.Last())
                  ' Reading the login row from the copy with sqlite3 shows the backup is a
                  ' complete, readable database, not only a file with the right name.
                  Assert.Equal("IXNONOR", sqlite("database/keywords/BU-ixnonor.accdb", "select loginId from tUser"))
              End Sub)
    End Sub

    <Fact>
    Public Sub AddedDatabaseComesFromTheBlankTemplateAndOpensAtLogin()
        RunUI(Sub()
                  openHouseKeep1()
                  With Forms.houseKeep1Form
                      ' Each pair is a rejected name and the message it should raise: an existing
                      ' name in other letter case, a name with a forbidden character, and 31
                      ' characters against a 30-character limit.
                      For Each bad As String() In {New String() {"production", "Database Name Already exist."},
                                                   New String() {"a/b", "Characters \ / : * ? "" ' < > | not allowed."},
                                                   New String() {New String("x"c, 31), "Max. Length 30 characters."}}
                          .newDatabaseText.Text = bad(0)
                          .addDBButton.PerformClick()
                          Assert.Equal(bad(1), Messages.Last())
                      Next
                      addArchive()
                      Assert.Equal("New Database added.", Messages.Last())
                      ' The new entry is appended after Production, behind the "--" placeholder.
                      Assert.Equal("--,Production,Archive", names(.databaseCombo))
                  End With
                  ' The new database gets its own folder under database, already holding a log
                  ' file.
                  Assert.True(IO.File.Exists(IO.Path.Combine(Home, "database", "Archive", "IxnonorLogFile.txt")))
                  ' The Home menu item returns to the login form, whose database combo now offers
                  ' Archive.
                  Forms.topForm.HomeToolStripMenuItem.PerformClick()
                  Forms.loginForm.databaseCombo.SelectedIndex = Forms.loginForm.databaseCombo.FindStringExact("Archive")
                  ' Logging in with the default administrator succeeds against Archive, so the new
                  ' database already holds that user.
                  Login("IXNONOR", "ixnonor")
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
                  Assert.Equal("Archive", currentDatabaseName)
              End Sub)
    End Sub

    <Fact>
    Public Sub RenameChangesOnlyTheDisplayName()
        RunUI(Sub()
                  openHouseKeep1()
                  With Forms.houseKeep1Form
                      addArchive()
                      ' In databaseCombo, index 1 is Production and index 2 is the added Archive.
                      .databaseCombo.SelectedIndex = 1
                      .editNameButton.PerformClick()
                      Assert.Equal("Default Production Database Name cannot be changed", Messages.Last())
                      .databaseCombo.SelectedIndex = 2
                      .editNameButton.PerformClick()
                      ' Edit loads the selected name into newNameText so it can be changed.
                      Assert.Equal("Archive", .newNameText.Text)
                      .newNameText.Text = "Production"
                      .enterNewNameButton.PerformClick()
                      ' A name already in use is refused.
                      Assert.Equal("Name Already exist.", Messages.Last())
                      .newNameText.Text = "Old Papers"
                      .enterNewNameButton.PerformClick()
                      Assert.Equal("Database Name changed.", Messages.Last())
                      Assert.Equal("--,Production,Old Papers", names(.databaseCombo))
                      .databaseCombo.SelectedIndex = 2
                      ' Reselecting the renamed entry still shows the folder Archive: only the
                      ' listed name changes, not the directory on disk.
                      Assert.Equal("Archive", .databaseDir.Text)
                  End With
              End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheDatabaseFolderAndEntryWithPassword()
        RunUI(Sub()
                  openHouseKeep1()
                  With Forms.houseKeep1Form
                      addArchive()
                      ' Delete works from database2Combo, a separate list in the same order.
                      .database2Combo.SelectedIndex = 1
                      .deleteButton.PerformClick()
                      Assert.Equal("Default Production Database cannot be deleted", Messages.Last())
                      .database2Combo.SelectedIndex = 2
                      .deleteButton.PerformClick()
                      ' With the password box empty the delete is refused, and the message gives
                      ' the expected password.
                      Assert.Equal("Incorrect Password.  Password is: sure", Messages.Last())
                      ' The capitalised form is accepted, so the password check ignores letter
                      ' case.
                      .passwordText.Text = "Sure"
                      ' Yes answers the final confirmation.
                      Answers.Enqueue(MsgBoxResult.Yes)
                      .deleteButton.PerformClick()
                      Assert.Equal("Database deleted.", Messages.Last())
                      Assert.Equal("--,Production", names(.database2Combo))
                  End With
                  ' The database's folder is gone from disk, not only its entry.
                  Assert.False(IO.Directory.Exists(IO.Path.Combine(Home, "database", "Archive")))
              End Sub)
    End Sub

    <Fact>
    Public Sub ResetOverwritesAnotherDatabaseWithTheBlankOne()
        RunUI(Sub()
                  openHouseKeep1()
                  With Forms.houseKeep1Form
                      addArchive()
                      ' A row is written straight into Archive's file with sqlite3, because the
                      ' program has Production open; the .accdb file is read as SQLite.
                      sqlite("database/Archive/ixnonor.accdb", "insert into tIndex (docId, fileFullName) values (1, 'a.txt')")
                      .passwordText.Text = "sure"
                      ' Index 2 is Archive, not the database in use, so the reset does not close
                      ' the program.
                      .database2Combo.SelectedIndex = 2
                      Answers.Enqueue(MsgBoxResult.Yes)
                      .resetButton.PerformClick()
                      Assert.Equal("Database reset.", Messages.Last())
                      Assert.Equal("0", sqlite("database/Archive/ixnonor.accdb", "select count(*) from tIndex"))
                      ' Resetting the current database ends the program: its Yes runs in ResetCurrentDatabase.
                      Db("insert into tIndex (docId, fileFullName) values (1, 'a.txt')")
                      ' Index 1 is Production, the open database. Answering No to its warning must
                      ' leave the row in place.
                      .database2Combo.SelectedIndex = 1
                      Answers.Enqueue(MsgBoxResult.No)
                      .resetButton.PerformClick()
                      ' The prompt names the database; after No nothing is reset, as the count of
                      ' 1 below shows.
                      Assert.Equal("Are you sure to irreversibly reset Index database: Production? ", Messages.Last())
                  End With
                  Assert.Equal("1", Db("select count(*) from tIndex"))
              End Sub)
    End Sub

    <Fact>
    Public Sub ClearEmptiesIndexButKeepsKeywordsAndFolders()
        RunUI(Sub()
                  ' The seed links docId 1 to keyword alpha and to folder 1's selection; the
                  ' in-memory selection gets it below.
                  Db("insert into tIndex (docId, fileFullName) values (1, 'a.txt'); insert into tKeywords (keywordId, keyword, docIds) values (1, 'alpha', ',1,'); " &
                     "update tSelection set selection = '1' where folderId = 1")
                  openHouseKeep1()
                  currentSelection.Items.Add(New ClassData.fileClassFileName(1))
                  Forms.houseKeep1Form.clearDBButton.PerformClick()
                  ' Clear first refuses an empty password.
                  Assert.Equal("Incorrect Password.  Password is: sure", Messages.Last())
                  Forms.houseKeep1Form.passwordText.Text = "sure"
                  Answers.Enqueue(MsgBoxResult.Yes)
                  Forms.houseKeep1Form.clearDBButton.PerformClick()
                  Assert.Equal("Database cleared.", Messages.Last())
                  ' Only rows with a positive docId are counted. Alpha survives with empty docIds,
                  ' and folder 1 keeps its name "default" but loses its selection.
                  Assert.Equal("0|alpha||default|", Db("select (select count(*) from tIndex where docId > 0), keyword, docIds, (select folderName || '|' || selection from tSelection where folderId = 1) from tKeywords where keywordId = 1"))
                  ' The in-memory current selection is emptied too.
                  Assert.Equal(0, currentSelection.Items.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub AdministratorOfTypeOneMayNotBackUpAddRenameOrDeleteThenExits()
        RunUI(Sub()
                  ' A second user with userType 1 and a profile row, used to log in as the
                  ' restricted administrator.
                  Db("insert into tUser (userId, loginId, passwordx, userType) values (2, 'ann', 'pw', 1); insert into tProfile (userId) values (2)")
                  StartProgram()
                  Login("ann", "pw")
                  Forms.topForm.go46()
                  With Forms.houseKeep1Form
                      ' Or over the five flags is False only if every one of those buttons is
                      ' disabled.
                      Assert.False(.backUpButton.Enabled Or .addDBButton.Enabled Or .enterNewNameButton.Enabled Or .deleteButton.Enabled Or .resetButton.Enabled)
                      ' And is True only if all three remaining jobs stay enabled.
                      Assert.True(.rearrangeButton.Enabled And .healthCheckButton.Enabled And .clearDBButton.Enabled)
                      .exitButton.PerformClick()
                  End With
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub

    ''' <summary>
    ''' Not a test on its own: the last test passes its name to RunEnding and checks the text that
    ''' run prints. Here the open Production database is reset, which ends the program.
    ''' </summary>
    Public Shared Sub ResetCurrentDatabase()
        Db("insert into tIndex (docId, fileFullName) values (1, 'a.txt')")
        StartProgram()
        Login("IXNONOR", "ixnonor")
        Forms.topForm.go46()
        Forms.houseKeep1Form.passwordText.Text = "sure"
        ' Index 1 is Production, the database just logged into; the queued Yes confirms the reset.
        Forms.houseKeep1Form.database2Combo.SelectedIndex = 1
        Answers.Enqueue(MsgBoxResult.Yes)
        Forms.houseKeep1Form.resetButton.PerformClick()
    End Sub

    <Fact>
    Public Sub ResettingTheCurrentDatabaseEndsTheProgram()
        ' The printed output must end with the closing notice, with line feeds as line ends.
        Assert.EndsWith("Database reset .. The Program will close and you will need to login again." & vbLf, RunEnding("houseKeep1FormTests.ResetCurrentDatabase"))
        ' ChildHome points Db at the home that run used, where the reset emptied the index despite
        ' the seeded row.
        Assert.Equal("0", Db("select count(*) from tIndex", ChildHome))
    End Sub
End Class
