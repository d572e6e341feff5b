''' <summary>Maintain > Trouble Shoot (editTroubleForm).</summary>
Public Class editTroubleFormTests

    ''' <summary>Indexes the files, deletes the ones named in gone, opens Trouble Shoot.</summary>
    Private Sub open(ByVal files() As String, ParamArray gone() As String)
        ' Each file's text is "text of " plus its relative name, so its abstract can later be
        ' found by that text. Files in gone are deleted only after indexing, which leaves their
        ' tIndex rows pointing to missing files.
        For Each f As String In files
            AddFile(f, "text of " & f)
        Next
        StartProgram()
        Login("IXNONOR", "ixnonor")
        UpdateIxnonor()
        For Each f As String In gone
            IO.File.Delete(IO.Path.Combine(Home, "IxnonorFiles", f))
        Next
        Forms.topForm.go41()
    End Sub

    ''' <summary>Shows the copy page and, in it, the source tab of invalid names (0) or valid files (1).</summary>
    Private Function copyPage(ByVal sourceTab As Integer) As editTroubleForm
        Forms.editTroubleForm.TabControl1.SelectedIndex = 1
        Forms.editTroubleForm.CopyTabControl.SelectedIndex = sourceTab
        Return Forms.editTroubleForm
    End Function

    Private Function names(ByVal list As ListBox) As String
        ' Backslashes become slashes first, so GetFileName strips the folder whichever separator
        ' an item uses. The bare names are joined with ";".
        Return String.Join(";", list.Items.Cast(Of Object).Select(Function(o) IO.Path.GetFileName(o.ToString.Replace("\", "/"))))
    End Function

    <Fact>
    Public Sub FindInvalidsListsMissingFilesAndMarksThemSuppressed()
        RunUI(Sub()
                  open({"sub/a.txt", "sub/b.txt"}, "sub/b.txt")
                  Dim f As editTroubleForm = Forms.editTroubleForm
                  ' Only the deleted b.txt is listed. Finding it sets its suppress to 1, while
                  ' a.txt stays 0.
                  f.findInValidButton.PerformClick()
                  Assert.Equal("b.txt", names(f.invalidFiles))
                  Assert.Equal("a.txt|0" & vbLf & "b.txt|1", Db("select fileName, suppress from tIndex order by fileName"))
                  ' The search buttons are on again once it ends.
                  Assert.True(f.findInValidButton.Enabled And f.exitButton.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub FindInvalidsFiltersByUpdateAndStopsAtTheCap()
        RunUI(Sub()
                  open({"sub/a.txt", "sub/b.txt", "sub/c.txt"}, "sub/a.txt", "sub/b.txt", "sub/c.txt")
                  ' All three files are gone, but only a.txt has an abstractUpdated value.
                  Db("update tIndex set abstractUpdated = 20200101000000 where fileName = 'a.txt'")
                  Dim f As editTroubleForm = Forms.editTroubleForm
                  ' Option 1 finds only rows with an update date, so only a.txt is listed.
                  f.invalidOptionCombo.SelectedIndex = 1
                  f.findInValidButton.PerformClick()
                  Assert.Equal("a.txt", names(f.invalidFiles))
                  ' Option 2 with a maximum of 2 over three missing files stops at the cap.
                  f.invalidOptionCombo.SelectedIndex = 2
                  f.maxCombo1.Text = "2"
                  ' The first search left a.txt suppressed. Clearing every flag means the count
                  ' below reflects only this search: two found, two marked.
                  Db("update tIndex set suppress = 0")
                  f.findInValidButton.PerformClick()
                  Assert.Equal("Max. reached.", Messages.Last())
                  Assert.Equal(2, f.invalidFiles.Items.Count)
                  Assert.Equal("2", Db("select count(*) from tIndex where suppress = 1"))
              End Sub)
    End Sub

    <Fact>
    Public Sub InvalidListCountsSortsAndViewsOneAtATime()
        RunUI(Sub()
                  open({"sub/c.txt", "sub/b.txt", "sub/a.txt"}, "sub/c.txt", "sub/a.txt")
                  Dim f As editTroubleForm = Forms.editTroubleForm
                  f.findInValidButton.PerformClick()
                  f.numIVButton.PerformClick()
                  Assert.Equal("Number of Invalid files:2", Messages.Last())
                  ' Sorting gives a.txt, then c.txt; b.txt is still on disk and is not listed.
                  f.sortInvalidButton.PerformClick()
                  Assert.Equal("a.txt;c.txt", names(f.invalidFiles))
                  f.invalidFiles.SetSelected(0, True)
                  f.invalidFiles.SetSelected(1, True)
                  ' Viewing takes exactly one selected file. Two are refused, and so is none.
                  f.viewInValidButton.PerformClick()
                  Assert.Equal("One selection at a time.", Messages.Last())
                  f.invalidFiles.ClearSelected()
                  f.viewInValidButton.PerformClick()
                  Assert.Equal("No Files above selected.", Messages.Last())
              End Sub)
    End Sub

    ''' <summary>Exactly the selected rows go, also when they are not side by side.</summary>
    <Fact>
    Public Sub DeleteInvalidsNeedsPasswordAndRemovesRows()
        RunUI(Sub()
                  open({"sub/a.txt", "sub/b.txt", "sub/c.txt", "sub/d.txt", "sub/e.txt"}, "sub/b.txt", "sub/c.txt", "sub/d.txt", "sub/e.txt")
                  Dim a As String = Db("select docId from tIndex where fileName = 'a.txt'"), b As String = Db("select docId from tIndex where fileName = 'b.txt'")
                  ' A keyword row and the current selection both hold the ids of a and b, so the
                  ' test can see the deleted id leave them.
                  Db("insert into tKeywords (keywordId, keyword, docIds) values (1, 'fruit', '," & a & "," & b & ",'); update tSelection set selection = '" & b & "," & a & "'")
                  Dim f As editTroubleForm = Forms.editTroubleForm
                  f.findInValidButton.PerformClick()
                  f.sortInvalidButton.PerformClick()
                  ' The sorted list is b, c, d, e. Indexes 0, 1 and 3 select b, c and e, and leave
                  ' d.
                  For Each i As Integer In {0, 1, 3}
                      f.invalidFiles.SetSelected(i, True)
                  Next
                  f.pwText.Text = "no"
                  f.deleteInValidButton.PerformClick()
                  ' A wrong password is refused, and the message names the right one.
                  Assert.Equal("Incorrect Password. Password is: sure", Messages.Last())
                  ' "Sure" is accepted although the message spells it in lower case.
                  f.pwText.Text = "Sure"
                  f.deleteInValidButton.PerformClick()
                  Assert.Equal("Delete Finished.", Messages.Last())
                  Assert.Equal("d.txt", names(f.invalidFiles))
                  Assert.Equal("a.txt" & vbLf & "d.txt", Db("select fileName from tIndex order by fileName"))
                  ' b.txt's id leaves both the keyword list (",a," remains) and the selection ("a"
                  ' remains).
                  Assert.Equal("," & a & ",|" & a, Db("select docIds from tKeywords where keywordId = 1") & "|" & Db("select selection from tSelection"))
              End Sub)
    End Sub

    <Fact>
    Public Sub ListsFilesNotYetIndexed()
        RunUI(Sub()
                  open({"sub/a.txt"})
                  AddFile("sub/new.txt", "new")
                  Dim f As editTroubleForm = Forms.editTroubleForm
                  f.getVFButton2.PerformClick()
                  ' Only sub/new.txt, added after indexing, is counted.
                  Assert.Equal("Number of files not yet indexed=1", Messages.Last())
                  Assert.Equal("new.txt", names(f.availableFileList))
              End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsTheSearchForNewFiles()
        RunUI(Sub()
                  open({"one/a.txt"})
                  AddFile("two/b.txt", "b")
                  AddFile("three/c.txt", "c")
                  Dim f As editTroubleForm = Forms.editTroubleForm
                  ' A 1 ms Forms timer clicks cancelButton2 on the first tick where it is enabled,
                  ' that is once the search is running, and then stops itself. Its ticks are
                  ' handled only while the message loop runs.
                  Dim t As New Timer With {.Interval = 1}
                  AddHandler t.Tick, Sub()
                                         If f.cancelButton2.Enabled Then f.cancelButton2.PerformClick() : t.Stop()
                                     End Sub
                  t.Start()
                  Pump(50)
                  f.getVFButton2.PerformClick()
                  Assert.Contains("Search discontinued on request.", Messages)
                  ' After a cancel, Search is on and Cancel is off again.
                  Assert.True(f.getVFButton2.Enabled And Not f.cancelButton2.Enabled)
                  f.getVFButton2.PerformClick()
                  ' A fresh search still finds both new files, two in all.
                  Assert.Equal("Number of files not yet indexed=2", Messages.Last())
              End Sub)
    End Sub

    <Fact>
    Public Sub ProceedRelinksInvalidEntryKeepingItsAbstract()
        RunUI(Sub()
                  open({"sub/a.txt", "sub/b.txt"}, "sub/b.txt")
                  AddFile("sub/moved.txt", "moved")
                  Dim f As editTroubleForm = Forms.editTroubleForm
                  f.findInValidButton.PerformClick()
                  f.getVFButton2.PerformClick()
                  f.invalidFiles.SetSelected(0, True)
                  f.availableFileList.SetSelected(0, True)
                  ' Proceed pairs the selected invalid entry (b.txt) with the selected new file.
                  f.proceedButton.PerformClick()
                  Assert.Contains("Number of invalid file names corrected: 1", Messages)
                  Assert.Equal(0, f.invalidFiles.Items.Count)
                  ' The row found by b.txt's abstract text now names moved.txt and is no longer
                  ' suppressed, so the old row, with its abstract, is kept.
                  Assert.Equal("moved.txt|0", Db("select fileName, suppress from tIndex where abstract like '%text of sub/b.txt'"))
              End Sub)
    End Sub

    <Fact>
    Public Sub SourceListOfInvalidNamesAndOfValidFiles()
        RunUI(Sub()
                  open({"sub/a.txt", "sub/b.txt", "sub/c.txt"}, "sub/b.txt", "sub/c.txt")
                  Dim f As editTroubleForm = copyPage(0)
                  ' With no update date on the missing files, this Get option finds none.
                  f.findInvalidButton2.PerformClick()
                  Assert.Equal("No more Invalid Files found under this Get option.", Messages.Last())
                  ' Marking b.txt and c.txt as updated makes both of them eligible.
                  Db("update tIndex set abstractUpdated = 20200101000000 where fileName <> 'a.txt'")
                  f.findInvalidButton2.PerformClick()
                  Assert.Equal(2, f.invalidList.Items.Count)
                  f.invalidList.SetSelected(0, True)
                  f.removeIFButton.PerformClick()
                  f.numIFButton.PerformClick()
                  Assert.Equal("Number of files:1", Messages.Last())
                  f.clearIFButton.PerformClick()
                  Assert.Equal(0, f.invalidList.Items.Count)
                  ' The test visits editAbstractForm through go33, clicks getNewButton and returns
                  ' with go41 before retrieving the valid files.
                  Forms.topForm.go33()
                  Forms.editAbstractForm.getNewButton.PerformClick()
                  Forms.topForm.go41()
                  ' A folderForm dialog that opens during the retrieve is closed with its exit
                  ' button.
                  OnDialog("folderForm") = Sub(d) CType(d, folderForm).exitButton.PerformClick()
                  f = copyPage(1)
                  f.retrieveVSButton.PerformClick()
                  ' Only a.txt, the file still on disk, is listed as valid.
                  Assert.Equal("a.txt", names(f.validFilesS))
                  f.numVSButton.PerformClick()
                  Assert.Equal("Number of files:1", Messages.Last())
                  f.validFilesS.SetSelected(0, True)
                  f.removeVSButton.PerformClick()
                  Assert.Equal(0, f.validFilesS.Items.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub TargetListOfFilesNeverUpdated()
        RunUI(Sub()
                  open({"sub/a.txt", "sub/b.txt", "sub/c.txt"}, "sub/c.txt")
                  Dim f As editTroubleForm = copyPage(0)
                  ' The target search lists a.txt and b.txt, the two files still on disk.
                  f.findVFButton4.PerformClick()
                  f.sort4Button.PerformClick()
                  Assert.Equal("a.txt;b.txt", names(f.validFilesT))
                  f.numVTButton.PerformClick()
                  ' This count has a space after the colon, unlike "Number of files:1" on the
                  ' source side.
                  Assert.Equal("Number of files: 2", Messages.Last())
                  f.validFilesT.SetSelected(0, True)
                  ' Index 0 after sorting is a.txt, so b.txt remains.
                  f.removeButton.PerformClick()
                  Assert.Equal("b.txt", names(f.validFilesT))
                  f.clearButton.PerformClick()
                  Assert.Equal(0, f.validFilesT.Items.Count)
                  Forms.topForm.go33()
                  Forms.editAbstractForm.getNewButton.PerformClick()
                  Forms.topForm.go41()
                  OnDialog("folderForm") = Sub(d) CType(d, folderForm).exitButton.PerformClick()
                  f = copyPage(0)
                  ' loadCurrentButton fills the target list with three entries, where the search
                  ' above found two.
                  f.loadCurrentButton.PerformClick()
                  Assert.Equal(3, f.validFilesT.Items.Count)
              End Sub)
    End Sub

    ''' <summary>Browse (Windows Forms file dialog): the user types the files' full names and opens them.</summary>
    <Fact>
    Public Sub BrowseAddsOnlyIndexedFilesToTheClickedList()
        RunUI(Sub()
                  open({"sub/a.txt", "sub/b.txt"})
                  AddFile("sub/new.txt", "new")
                  Dim f As editTroubleForm = copyPage(1)
                  ' Both names go into the dialog. a.txt is added, while new.txt, not yet indexed,
                  ' is reported instead.
                  browse(f.browseTButton, "sub/a.txt", "sub/new.txt")
                  Assert.EndsWith("not yet imported: " & vbCrLf & "  sub\new.txt", Messages.Last())
                  browse(f.browseSButton, "sub/b.txt")
                  ' Each Browse button fills its own list: a.txt on the target side and b.txt on
                  ' the source side.
                  Assert.Equal("a.txt|b.txt", names(f.validFilesT) & "|" & names(f.validFilesS))
              End Sub)
    End Sub

    ''' <summary>
    ''' Registers a handler for the unnamed file dialog, then clicks the button that opens it. The
    ''' handler types the quoted full paths, joined by spaces, into the plain DropDown ComboBox; the
    ''' exact type check skips derived combo boxes. It then clicks the button titled Open.
    ''' </summary>
    Private Sub browse(ByVal button As Button, ParamArray files() As String)
        OnDialog("") = Sub(d)
                           d.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) And c.DropDownStyle = ComboBoxStyle.DropDown).Text = String.Join(" ", files.Select(Function(n) """" & IO.Path.Combine(Home, "IxnonorFiles", n) & """"))
                           d.Controls.OfType(Of Button).First(Function(c) c.Text = "Open").PerformClick()
                       End Sub
        button.PerformClick()
    End Sub

    ''' <summary>The appended abstract is joined with CR LF, a line break the abstract screens show.</summary>
    <Fact>
    Public Sub CopyAppendsAbstractWithLineBreakAndCopiesClassifiers()
        RunUI(Sub()
                  open({"sub/a.txt", "sub/b.txt"}, "sub/b.txt")
                  ' b.txt, now missing, gets classifier 1, its own abstract and an update date, so
                  ' it becomes an invalid source. a.txt has abstract "own a" and no update date,
                  ' so it becomes a target.
                  Db("update tIndex set index1 = '1', abstract = 'from b', abstractUpdated = 20200101000000 where fileName = 'b.txt'; update tIndex set abstract = 'own a' where fileName = 'a.txt'")
                  Dim f As editTroubleForm = copyPage(0)
                  f.findInvalidButton2.PerformClick()
                  f.findVFButton4.PerformClick()
                  f.invalidList.SetSelected(0, True)
                  f.validFilesT.SetSelected(0, True)
                  ' All five options are on: copy the abstract and the classifiers, mark the
                  ' update, and take both entries off their lists.
                  f.abstractCheck.Checked = True
                  f.ClassifierCheck.Checked = True
                  f.updateCheck.Checked = True
                  f.removeSCheck.Checked = True
                  f.removeTCheck.Checked = True
                  f.copyButton.PerformClick()
                  Assert.Equal(".. Finished.", Messages.Last())
                  ' The two remove options emptied both lists.
                  Assert.Equal(0, f.invalidList.Items.Count + f.validFilesT.Items.Count)
                  ' Each select term yields 1 when true: a.txt got index1 = 1, its abstract is
                  ' "own a", CR LF, "from b", and both its update and classified dates are set.
                  Assert.Equal("1|1|1", Db("select index1, abstract = 'own a' || char(13) || char(10) || 'from b', abstractUpdated > 0 and classifiedDate > 0 from tIndex where fileName = 'a.txt'"))
                  Dim lines() As String = Nothing
                  OnDialog("viewAbstractForm") = Sub(v)
                                                     lines = CType(v, viewAbstractForm).abstractText.Lines
                                                     CType(v, viewAbstractForm).exitButton.PerformClick()
                                                 End Sub
                  ' Clearing the dates makes a.txt a never-updated file again, so the target
                  ' search lists it for viewing.
                  Db("update tIndex set abstractUpdated = 0, classifiedDate = 0")
                  f.findVFButton4.PerformClick()
                  f.validFilesT.SetSelected(0, True)
                  f.viewValidButton.PerformClick()
                  ' The CR LF join shows as two lines in the viewer's text box.
                  Assert.Equal({"own a", "from b"}, lines)
              End Sub)
    End Sub

    <Fact>
    Public Sub CopyRefusesUnmatchedSelections()
        RunUI(Sub()
                  open({"sub/a.txt", "sub/b.txt", "sub/c.txt"})
                  Dim f As editTroubleForm = copyPage(0)
                  ' Copy with nothing selected on either side is refused.
                  f.copyButton.PerformClick()
                  Assert.Equal("You need to select on both sides to copy over.", Messages.Last())
                  Forms.topForm.go33()
                  Forms.editAbstractForm.getNewButton.PerformClick()
                  Forms.topForm.go41()
                  f = copyPage(1)
                  OnDialog("folderForm") = Sub(d) CType(d, folderForm).exitButton.PerformClick()
                  f.retrieveVSButton.PerformClick()
                  f.findVFButton4.PerformClick()
                  f.validFilesS.SetSelected(0, True)
                  f.validFilesS.SetSelected(1, True)
                  ' Two source files and one target file are selected.
                  f.validFilesT.SetSelected(2, True)
                  f.copyButton.PerformClick()
                  ' Under the first mode, two sources paired with one target are refused.
                  Assert.StartsWith("For '1 to Many'", Messages.Last())
                  f.manyCombo.SelectedIndex = 1
                  f.copyButton.PerformClick()
                  ' manyCombo index 1 refuses the same pairing with its own message.
                  Assert.StartsWith("For 'Many to Many'", Messages.Last())
              End Sub)
    End Sub

    <Fact>
    Public Sub ShowsDirectoryAndExitsToMainMenu()
        RunUI(Sub()
                  open({"sub/a.txt"})
                  Dim f As editTroubleForm = Forms.editTroubleForm
                  ' OnClick is protected on Control, so it is invoked through reflection to raise
                  ' ixnonorDirText's Click event.
                  GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ixnonorDirText, {EventArgs.Empty})
                  ' Clicking the directory text shows the library folder in a message.
                  Assert.Equal("Ixnonor File Directory: " & ixnonorFilesDir, Messages.Last())
                  f.exitButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub
End Class
