Imports System.Reflection

''' <summary>Maintain > House Keeping 2 (houseKeep2Form).</summary>
Public Class houseKeep2FormTests

    ''' <summary>a.txt (docId 1) and the missing b.txt (docId 2, suppressed, abstract and class updated);
    ''' alpha lists a.txt, beta a.txt and b.txt (b.txt in an overflow row), gamma nothing.</summary>
    Private Shared Sub library()
        ' Beta's docIds hold only a.txt. Its overflow flag of 1 leads to the tOverflow row with
        ' overflowId 2, which adds ",2," (b.txt). Gamma's empty list gives it no files.
        Db("insert into tIndex (docId, fileFullName, fileName, abstract, index1) values (1, 'a.txt', 'a.txt', 'About a', '1'); " &
           "insert into tIndex (docId, fileFullName, fileName, suppress, abstract, abstractUpdated, classifiedDate, index1) values (2, 'b.txt', 'b.txt', 1, 'Lost b', 20240101, 20240101, '1'); " &
           "insert into tKeywords (keywordId, keyword, docIds, overflow) values (1, 'alpha', ',1,', 0), (2, 'beta', ',1,', 1), (3, 'gamma', '', 0); " &
           "insert into tOverflow (id, overflowId, overflow) values (1, 2, ',2,')")
    End Sub

    ''' <summary>
    ''' The defaults log in as the default administrator; the restricted test passes its own user.
    ''' </summary>
    Private Shared Sub openHouseKeep2(Optional ByVal loginId As String = "IXNONOR", Optional ByVal password As String = "ixnonor")
        StartProgram()
        Login(loginId, password)
        Forms.topForm.go47()
    End Sub

    Private Function report() As String
        Return Forms.houseKeep2Form.reportText.Text
    End Function

    Private Shared Sub clickOK(ByVal dialog As Form)
        ' Presses the button captioned OK; First throws if the dialog has none.
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
    End Sub

    ''' <summary>Jobs the printing system (CUPS) holds, done or not.</summary>
    Private Function printJobs() As Integer
        ' lpstat -W all -o lists completed and pending jobs one per line. The count of non-empty
        ' lines is returned, with output read in full before waiting for exit.
        Dim p As Process = Process.Start(New ProcessStartInfo("lpstat", "-W all -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        printJobs = p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        p.WaitForExit()
    End Function

    Private Sub selectExtension(ByVal ext As String)
        With Forms.houseKeep2Form.extensionList
            ' FindIndex gives -1 when no item has that extension.
            .SelectedIndex = .Items.Cast(Of ClassData.fileExtension).ToList().FindIndex(Function(x) x.getExtension() = ext)
        End With
    End Sub

    Private Function extensionRow(ByVal ext As String) As String
        ' Returns the extension, file type, define flag and id joined by "|", as one string to
        ' compare.
        Return Db("select extension || '|' || fileType || '|' || define || '|' || extensionId from tExtension where extension = '" & ext & "'")
    End Function

    <Fact>
    Public Sub StatisticsReportCountsFilesSuppressedAndKeywords()
        RunUI(Sub()
                  library()
                  openHouseKeep2()
                  Forms.houseKeep2Form.systemStatButton.PerformClick()
                  ' Skips the report's first line and takes, from each of the next five, the
                  ' digits at its end.
                  Dim numbers = Forms.houseKeep2Form.reportText.Lines.Skip(1).Take(5).Select(Function(l) Text.RegularExpressions.Regex.Match(l, "\d+$").Value)
                  ' The values follow from library: two index rows, one of them suppressed, and
                  ' three keywords.
                  Assert.Equal({"2", "2", "1", "3", "2"}, numbers.ToArray())
              End Sub)
    End Sub

    <Fact>
    Public Sub KeywordReportListsFileNamesIncludingOverflowPagedBy500()
        RunUI(Sub()
                  library()
                  ' A recursive CTE counts from 1 to 500 and inserts keywords k001 to k500, with
                  ' ids 11 to 510, each linked to a.txt. That makes 503 keywords in all.
                  Db("with recursive n(i) as (select 1 union all select i + 1 from n where i < 500) " &
                     "insert into tKeywords (keywordId, keyword, docIds) select 10 + i, printf('k%03d', i), ',1,' from n")
                  openHouseKeep2()
                  With Forms.houseKeep2Form
                      ' Keywords are paged 500 at a time, so 503 need two pages.
                      Assert.Equal(2, .pageCombo.Items.Count)
                      .keywordInfoButton.PerformClick()
                      Assert.Contains(vbCrLf & "alpha|a.txt" & vbCrLf, report())
                      ' Beta shows b.txt as well, which is reached only through its overflow row.
                      Assert.Contains(vbCrLf & "beta|a.txt,b.txt" & vbCrLf, report())
                      ' Gamma has no files, so it is left out of the report.
                      Assert.DoesNotContain("gamma", report())
                      ' k499 falls beyond the first page of 500.
                      Assert.DoesNotContain("k499", report())
                      .pageCombo.SelectedIndex = 1
                      .keywordInfoButton.PerformClick()
                      ' The second page ends with k499 and k500, with a blank line after each
                      ' entry.
                      Assert.EndsWith("Keyword | associated File Names: " & vbCrLf & vbCrLf & "k499|a.txt" & vbCrLf & vbCrLf & "k500|a.txt" & vbCrLf, report())
                  End With
              End Sub)
    End Sub

    <Fact>
    Public Sub InvalidFilesReportShowsTheirAbstractAndClassification()
        RunUI(Sub()
                  library()
                  openHouseKeep2()
                  Forms.houseKeep2Form.invalidInfoButton.PerformClick()
                  ' Only b.txt, which library marks as suppressed, is listed, with its abstract
                  ' and its classification.
                  Assert.Contains(vbCrLf & "File Name: b.txt" & vbCrLf & "Abstract:Lost b" & vbCrLf & "Classification:" & vbCrLf & "Category: Others" & vbCrLf, report())
                  Assert.DoesNotContain("a.txt", report())
              End Sub)
    End Sub

    <Fact>
    Public Sub AbstractAndClassificationSummariesOfTheSelection()
        RunUI(Sub()
                  library()
                  openHouseKeep2()
                  With Forms.houseKeep2Form
                      .absButton.PerformClick()
                      ' Both summaries need at least one file in the current selection.
                      Assert.Equal("No items in current selection.", Messages.Last())
                      ' Adding docId 1 gives the summaries one file, a.txt.
                      currentSelection.Items.Add(New ClassData.fileClassFileName(1))
                      .absButton.PerformClick()
                      Assert.EndsWith(vbCrLf & "File Name: a.txt" & vbCrLf & "About a" & vbCrLf, report())
                      .classButton.PerformClick()
                      Assert.EndsWith(vbCrLf & "File Name: a.txt" & vbCrLf & "Category: Others" & vbCrLf, report())
                  End With
              End Sub)
    End Sub

    <Fact>
    Public Sub LogIsRecreatedShownClearedAndSaved()
        RunUI(Sub()
                  ' The log file sits in the Production database folder; the saved report goes
                  ' under database.
                  Dim logFile As String = IO.Path.Combine(Home, "database", "Production", "IxnonorLogFile.txt")
                  Dim saved As String = IO.Path.Combine(Home, "database", "report.txt")
                  openHouseKeep2()
                  With Forms.houseKeep2Form
                      ' The log file is absent at first, so the screen offers to recreate it. Yes
                      ' does so, and the report shows the new entry.
                      Answers.Enqueue(MsgBoxResult.Yes)
                      .seeLogButton.PerformClick()
                      Assert.Equal("LogFile may have been removed. Want to create a new one ? ", Messages.Last())
                      Assert.Contains("LogFile recreated.", report())
                      ' No at the clear prompt leaves the recreated entry in the file.
                      Answers.Enqueue(MsgBoxResult.No)
                      .clearButton.PerformClick()
                      Assert.Contains("LogFile recreated.", IO.File.ReadAllText(logFile))
                      Answers.Enqueue(MsgBoxResult.Yes)
                      ' Yes clears the file down to its header line.
                      .clearButton.PerformClick()
                      Assert.Equal("LogFile Cleared", Messages.Last())
                      Assert.Equal("Ixnonor Log File:", IO.File.ReadAllText(logFile).Trim())
                      .seeLogButton.PerformClick()
                      Assert.Equal("Ixnonor Log File:", report().Trim())
                      ' The statistics report fills reportText, which the save button then writes
                      ' out.
                      .systemStatButton.PerformClick()
                      OnDialog("") = Sub(f)
                                         ' The handler types the target path into the save
                                         ' dialog's editable combo, its file-name box, and
                                         ' accepts.
                                         f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = saved
                                         CType(f.AcceptButton, Button).PerformClick()
                                     End Sub
                      .saveLogButton.PerformClick()
                      Assert.Equal("Saved.", Messages.Last())
                      ' The saved file matches the report text exactly.
                      Assert.Equal(report(), IO.File.ReadAllText(saved))
                  End With
              End Sub)
    End Sub

    <Fact>
    Public Sub PrintSendsTheReportToThePrinter()
        RunUI(Sub()
                  openHouseKeep2()
                  With Forms.houseKeep2Form
                      ' With no report text, nothing is printed.
                      .printButton.PerformClick()
                      Assert.Equal("No text to be printed", Messages.Last())
                      .systemStatButton.PerformClick()
                      ' The job count before printing is compared with the count after.
                      Dim before As Integer = printJobs()
                      ' The print dialog is confirmed with its OK button.
                      OnDialog("") = AddressOf clickOK
                      .printButton.PerformClick()
                      Assert.DoesNotContain(Messages, Function(m) m.Contains("Printing does not work"))
                      ' Exactly one new job reached the print queue.
                      Assert.Equal(before + 1, printJobs())
                  End With
              End Sub)
    End Sub

    <Fact>
    Public Sub ExtensionsAreAddedEditedRemovedSortedAndSaved()
        RunUI(Sub()
                  openHouseKeep2()
                  With Forms.houseKeep2Form
                      ' Tab index 2 holds the extension list.
                      .TabControl1.SelectedIndex = 2
                      ' Each case is a text, a file-type index and the expected message. Index 0
                      ' means no type is chosen, "m.d" contains a dot, and " MD " is accepted.
                      For Each c As Object() In {New Object() {"txt", 1, "Value already entered."}, New Object() {"md", 0, "No file type selected."},
                                                 New Object() {"m.d", 1, "AlphaNumeric only."}, New Object() {" MD ", 1, "Added at the end. "}}
                          .newExt.Text = c(0)
                          .addExtCombo.SelectedIndex = c(1)
                          .addExtButton.PerformClick()
                          Assert.Equal(c(2), Messages.Last())
                      Next
                      ' The first entry is system defined, so edit and remove are both refused.
                      .extensionList.SelectedIndex = 0
                      .editButton.PerformClick()
                      Assert.Equal("Sorry, System Defined Entry cannot be edited.", Messages.Last())
                      .removeExtButton.PerformClick()
                      Assert.Equal("Sorry, System Defined Entry cannot be removed.", Messages.Last())
                      .saveExtensionButton.PerformClick()
                      Assert.Equal("File extension Changes Saved.", Messages.Last())
                      ' The spaces are trimmed and the letters lowered before saving.
                      Assert.Equal("md|1|1|3001", extensionRow("md"))
                      ' Saving also refreshes the shared extensions list.
                      Assert.Contains(extensions.Items.Cast(Of ClassData.fileExtension), Function(x) x.getExtension() = "md")
                      ' An existing extension keeps its new file type after Save.
                      selectExtension("md")
                      .editButton.PerformClick()
                      ' Edit loads the extension and its file-type index into the editor.
                      Assert.Equal("md|1", .editedExt.Text & "|" & .editExtCombo.SelectedIndex)
                      .editExtCombo.SelectedIndex = 3
                      .enterEditedButton.PerformClick()
                      .saveExtensionButton.PerformClick()
                      ' The new type is written to the existing row, which keeps its id.
                      Assert.Equal("md|100|1|3001", extensionRow("md"))
                      selectExtension("md")
                      .editButton.PerformClick()
                      .editedExt.Text = "markdown"
                      .enterEditedButton.PerformClick()
                      .saveExtensionButton.PerformClick()
                      ' Renaming keeps the row's type, flag and id.
                      Assert.Equal("markdown|100|1|3001", extensionRow("markdown"))
                      .sortButton.PerformClick()
                      Dim shown As String() = .extensionList.Items.Cast(Of ClassData.fileExtension).Select(Function(x) x.getExtension()).ToArray()
                      ' After Sort, the list is in ordinal order.
                      Assert.Equal(shown.OrderBy(Function(x) x, StringComparer.Ordinal).ToArray(), shown)
                      selectExtension("markdown")
                      .removeExtButton.PerformClick()
                      Assert.Equal("Removed. Click Save later.", Messages.Last())
                      ' Remove only changes the list; the row stays in the table until Save.
                      Assert.Equal("1", Db("select count(*) from tExtension where extension = 'markdown'"))
                      .saveExtensionButton.PerformClick()
                  End With
                  ' Db runs both statements and returns their results on separate lines, joined
                  ' here by "|": no markdown row, and the expected total.
                  Assert.Equal("0|28", Db("select count(*) from tExtension where extension = 'markdown'; select count(*) from tExtension").Replace(vbLf, "|"))
              End Sub)
    End Sub

    <Fact>
    Public Sub ProfileColoursAndSettingsAreSavedAndReloaded()
        RunUI(Sub()
                  Dim green As Integer = -16744448
                  ' The fourth comma-separated colour of userId 0's profile is the value Restore
                  ' should bring back.
                  Dim factory As String = Db("select colors from tProfile where userId = 0").Split(","c)(3)
                  openHouseKeep2()
                  With Forms.houseKeep2Form
                      .TabControl1.SelectedIndex = 1
                      .changeColorButton.PerformClick()
                      Assert.Equal("Please select a color above.", Messages.Last())
                      ' TextBox has no PerformClick, so its protected OnClick is invoked by
                      ' reflection to pick color3Text as the box to recolour.
                      GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(.color3Text, {EventArgs.Empty})
                      ' The colour dialog handler sets green and presses OK.
                      OnDialog("") = Sub(f)
                                         Forms.houseKeep2Form.ColorDialog1.Color = Drawing.Color.FromArgb(green)
                                         clickOK(f)
                                     End Sub
                      .changeColorButton.PerformClick()
                      Assert.Equal(green, .color3Text.BackColor.ToArgb())
                      .abstractNCombo.SelectedIndex = .abstractNCombo.FindStringExact("500")
                      .fileNameCombo.SelectedIndex = 1
                      .displayCombo.SelectedIndex = 2
                      ' The caps are greyed out on the evaluation copy; their values are still saved.
                      .maxCombo.SelectedIndex = .maxCombo.FindStringExact("500")
                      .maxCombo2.SelectedIndex = .maxCombo2.FindStringExact("1000")
                      .saveColorButton.PerformClick()
                      Assert.Equal("User Profile Saved.", Messages.Last())
                      .exitButton.PerformClick()
                  End With
                  ' The settings are stored in userId 1's profile row, as abstractN and a comma
                  ' list of the four combo choices.
                  Assert.Equal("500|2,1,500,1000", Db("select abstractN || '|' || params from tProfile where userId = 1"))
                  Assert.Equal(green.ToString(), Db("select colors from tProfile where userId = 1").Split(","c)(3))
                  ' The shared settings change at once, without logging in again.
                  Assert.Equal(green, ixnonorColors(3))
                  Assert.Equal(500, abstractN)
                  Assert.Equal(2, displayFormat)
                  Assert.Equal(500, maxRecord)
                  ' Reopening the screen loads the saved profile back into the controls.
                  Forms.topForm.go47()
                  With Forms.houseKeep2Form
                      Assert.Equal(green, .color3Text.BackColor.ToArgb())
                      Assert.Equal("500|File Name|Display ID & File Name|500|1000", String.Join("|", .abstractNCombo.Text, .fileNameCombo.Text, .displayCombo.Text, .maxCombo.Text, .maxCombo2.Text))
                      .TabControl1.SelectedIndex = 1
                      ' Restore sets the colour back to the userId 0 value read at the start.
                      .restoreButton.PerformClick()
                      Assert.Equal(factory, .color3Text.BackColor.ToArgb().ToString())
                  End With
              End Sub)
    End Sub

    <Fact>
    Public Sub SystemProfileSavesOptionsAndChecksANewFilesDirectory()
        RunUI(Sub()
                  ' The two files are named like library's entries, so switching to this folder
                  ' finds every indexed name.
                  Dim moved As String = IO.Path.Combine(Home, "database", "moved")
                  IO.Directory.CreateDirectory(moved)
                  IO.File.WriteAllText(IO.Path.Combine(moved, "a.txt"), "a")
                  IO.File.WriteAllText(IO.Path.Combine(moved, "b.txt"), "b")
                  library()
                  openHouseKeep2()
                  With Forms.houseKeep2Form
                      .TabControl1.SelectedIndex = 2
                      .myComputerCombo.SelectedIndex = 1
                      .explorerCombo.SelectedIndex = 1
                      .saveRestrictionButton.PerformClick()
                      Assert.Equal("System Profile Saved.", Messages.Last())
                      ' The options are stored as "1,1", and the files directory stays at its
                      ' default.
                      Assert.Equal("1,1|Default", Db("select databaseparams || '|' || virtualIxnonorDir from tParams"))
                      .exitButton.PerformClick()
                  End With
                  ' The reopened screen shows the saved options.
                  Forms.topForm.go47()
                  With Forms.houseKeep2Form
                      Assert.Equal({1, 1}, {.myComputerCombo.SelectedIndex, .explorerCombo.SelectedIndex})
                      .TabControl1.SelectedIndex = 2
                      ' With the password box empty, the change is refused before any folder is
                      ' picked.
                      Answers.Enqueue(MsgBoxResult.Yes)
                      .changeButton.PerformClick()
                      Assert.Equal("Incorrect Password, Password is sure", Messages.Last())
                      .passwordText.Text = "sure"
                      ' The cases are: the current files directory; a folder holding neither file,
                      ' giving 0 valid; and moved, holding both files, giving 100 valid.
                      For Each c As String() In {New String() {IO.Path.Combine(Home, "IxnonorFiles"), "New Directory same as Existing. No change needed."},
                                                 New String() {IO.Path.Combine(Home, "database"), "Change Not accepted." & vbCrLf & "Validity Percentage of file Names after changed: 0"},
                                                 New String() {moved, "Change accepted. Click Save Later. " & vbCrLf & "Validity Percentage of file Names after changed: 100"}}
                          ' Declared inside the loop, so each dialog handler captures its own
                          ' folder.
                          Dim folder As String = c(0)
                          ' Yes is queued for the confirmation that each change raises.
                          Answers.Enqueue(MsgBoxResult.Yes)
                          OnDialog("") = Sub(f)
                                             Forms.houseKeep2Form.FolderBrowserDialog1.SelectedPath = folder
                                             clickOK(f)
                                         End Sub
                          .changeButton.PerformClick()
                          Assert.Equal(c(1), Messages.Last())
                      Next
                      ' Saving a changed directory ends the program: that runs in ChangeFilesDirectory.
                      Assert.Equal(moved & "\", .ixnonorDirText.Text)
                      ' The test expects resetButton to be disabled once a change is pending.
                      Assert.False(.resetButton.Enabled)
                  End With
              End Sub)
    End Sub

    <Fact>
    Public Sub AdministratorOfTypeOneCannotChangeTheSystemProfileThenExits()
        RunUI(Sub()
                  Db("insert into tUser (userId, loginId, passwordx, userType) values (2, 'ann', 'pw', 1); insert into tProfile (userId) values (2)")
                  openHouseKeep2("ann", "pw")
                  ' The system profile page is disabled for a userType 1 administrator.
                  Assert.False(Forms.houseKeep2Form.tabPage3Panel.Enabled)
                  Forms.houseKeep2Form.exitButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub

    ''' <summary>
    ''' Not a test on its own: the last test runs it through RunEnding. It repeats the accepted
    ''' change to moved and then saves, which ends the program.
    ''' </summary>
    Public Shared Sub ChangeFilesDirectory()
        Dim moved As String = IO.Path.Combine(Home, "database", "moved")
        IO.Directory.CreateDirectory(moved)
        IO.File.WriteAllText(IO.Path.Combine(moved, "a.txt"), "a")
        IO.File.WriteAllText(IO.Path.Combine(moved, "b.txt"), "b")
        library()
        openHouseKeep2()
        With Forms.houseKeep2Form
            .TabControl1.SelectedIndex = 2
            .passwordText.Text = "sure"
            Answers.Enqueue(MsgBoxResult.Yes)
            OnDialog("") = Sub(f)
                               Forms.houseKeep2Form.FolderBrowserDialog1.SelectedPath = moved
                               clickOK(f)
                           End Sub
            .changeButton.PerformClick()
            .saveRestrictionButton.PerformClick()
        End With
    End Sub

    <Fact>
    Public Sub SavingAChangedFilesDirectoryEndsTheProgram()
        ' The output ends with the save notice followed by the closing notice.
        Assert.EndsWith("System Profile Saved." & vbLf & "Ixnonor File Directory Changed. System will end. You need to login again" & vbLf, RunEnding("houseKeep2FormTests.ChangeFilesDirectory"))
        ' The saved directory, read from that run's home, is moved with a trailing backslash.
        Assert.Equal(IO.Path.Combine(ChildHome, "database", "moved") & "\", Db("select virtualIxnonorDir from tParams", ChildHome))
    End Sub
End Class
