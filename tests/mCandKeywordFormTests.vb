''' <summary>Index > Candidate Keywords (mCandKeywordForm).</summary>
Public Class mCandKeywordFormTests

    ''' <summary>
    ''' Opens the candidate keyword screen from the top menu with no files indexed, so only the
    ''' table contents appear.
    ''' </summary>
    Private Shared Function openCandidates() As mCandKeywordForm
        StartProgram()
        Login("IXNONOR", "ixnonor")
        Forms.topForm.editCandidateKWToolStripMenuItem.PerformClick()
        Return Forms.mCandKeywordForm
    End Function

    ''' <summary>Indexes two text files and puts them in the current selection (Edit Abstract's Get New).</summary>
    Private Shared Function openWithFiles() As mCandKeywordForm
        ' The words of these two files, after the rules noted in CK3, determine the candidate list
        ' that CK3 expects; "ox-bow" and "2024" yield no candidate.
        AddFile("geo/a.txt", "The Glacier carved the valley while moraine stayed, near the glacier")
        AddFile("geo/b.txt", "Valley floors hold rivers 2024 ox-bow")
        StartProgram()
        Login("IXNONOR", "ixnonor")
        ' Indexing must run before Get New so that both files exist to be put into the current
        ' selection that this screen shows.
        UpdateIxnonor()
        Forms.topForm.editAbstractToolStripMenuItem.PerformClick()
        Forms.editAbstractForm.getNewButton.PerformClick()
        Forms.topForm.editCandidateKWToolStripMenuItem.PerformClick()
        Return Forms.mCandKeywordForm
    End Function

    ''' <summary>Steps on the selection folder dialog, run after the harness's tick so that its message boxes are answered; "and Exit" (ticked) closes it.</summary>
    Private Shared Sub onFolderForm(ByVal steps As Action(Of folderForm))
        ' OnDialog stores the steps to run when a folderForm opens. BeginInvoke queues them on the
        ' dialog's own thread, so they run once the dialog is showing rather than during its
        ' opening.
        OnDialog("folderForm") = Sub(d) d.BeginInvoke(New MethodInvoker(Sub() steps(CType(d, folderForm))))
    End Sub

    Private Shared Function items(ByVal list As ListBox) As String
        ' Each item's ToString is joined with commas in displayed order, so an assertion also
        ' checks order.
        Return String.Join(",", list.Items.Cast(Of Object).Select(Function(o) o.ToString()))
    End Function

    Private Shared Sub pick(ByVal list As ListBox, ParamArray words() As String)
        ' The selection is cleared first so only the given words end up selected. A word not in
        ' the list makes FindStringExact return -1, and SetSelected then throws
        ' ArgumentOutOfRangeException.
        list.ClearSelected()
        For Each w As String In words
            list.SetSelected(list.FindStringExact(w), True)
        Next
    End Sub

    <Fact>
    Public Sub CK1_CandidateUpkeepAndSave()
        RunUI(Sub()
                  ' The row with id -1 is not shown (the list starts lake,pond,river), but it
                  ' survives the save below. Listed rows are renumbered from 1.
                  Db("insert into tCandKeywords values (4, 'river'), (9, 'lake'), (12, 'pond'), (-1, 'kept')")
                  Dim f = openCandidates()
                  Assert.Equal("lake,pond,river", items(f.candidateKeywordList))
                  ' The surrounding spaces are trimmed, and the entry is added as "delta".
                  f.nCKWText.Text = " delta "
                  f.aCKWButton.PerformClick()
                  ' "LAKE" is refused against "lake", so adding compares without case; "ox" is
                  ' then refused for having fewer than 3 characters.
                  f.nCKWText.Text = "LAKE"
                  f.aCKWButton.PerformClick()
                  f.nCKWText.Text = "ox"
                  f.aCKWButton.PerformClick()
                  ' After the first recorded message, exactly the two refusals follow, in the
                  ' order the adds were tried.
                  Assert.Equal({"Already existed.", "New candidate keyword must be at least 3 characters."}, Messages.Skip(1).ToArray())
                  pick(f.candidateKeywordList, "lake")
                  f.editCButton.PerformClick()
                  Assert.Equal("lake", f.eCKWText.Text)
                  ' Entering the unchanged "lake" is refused as already existing, since the text
                  ' matches its own entry.
                  f.enterCEButton.PerformClick()
                  Assert.Equal("Already exist.", Messages.Last())
                  pick(f.candidateKeywordList, "lake")
                  ' A change of case only ("lake" to "Lake") is accepted and replaces the entry in
                  ' place.
                  f.eCKWText.Text = "Lake"
                  f.enterCEButton.PerformClick()
                  pick(f.candidateKeywordList, "pond", "river")
                  f.rCKWButton.PerformClick()
                  ' Sorting puts "delta" before "Lake", so the sort ignores case; an ordinal sort
                  ' would place the capital L first. Counting then reports 2.
                  f.sortCKWButton.PerformClick()
                  f.numCKWButton.PerformClick()
                  Assert.Equal("Num of Items: 2", Messages.Last())
                  Assert.Equal("delta,Lake", items(f.candidateKeywordList))
                  f.saveCKWButton.PerformClick()
                  Assert.Equal(" ... Saved...", Messages.Last())
                  ' Saving rewrites the listed words with ids 1 and 2 in list order and leaves the
                  ' -1 row untouched.
                  Assert.Equal("-1|kept,1|delta,2|Lake", Db("select candKeywordId, candKeyword from tCandKeywords order by candKeywordId").Replace(vbLf, ","))
                  ' With everything saved, exit asks nothing and returns to the main menu.
                  f.exitButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub

    <Fact>
    Public Sub CK2_ExcludedWordUpkeepAndSave()
        RunUI(Sub()
                  Db("insert into tRejectWords values ('there'), ('which'), ('about')")
                  Dim f = openCandidates()
                  ' The excluded words are listed sorted, whatever their insert order.
                  Assert.Equal("about,there,which", items(f.rejectWordList))
                  ' "THERE" is refused against "there", so this add also ignores case.
                  f.nEWText.Text = "THERE"
                  f.aEKWButton.PerformClick()
                  Assert.Equal("Already existed.", Messages.Last())
                  ' " from " is trimmed and added, reported with " .. Added ....".
                  f.nEWText.Text = " from "
                  f.aEKWButton.PerformClick()
                  Assert.Equal(" .. Added ....", Messages.Last())
                  pick(f.rejectWordList, "which")
                  f.eEWButton.PerformClick()
                  Assert.Equal("which", f.eEWText.Text)
                  ' "which" is loaded into eEWText by the edit button, replaced with "whose", and
                  ' entered.
                  f.eEWText.Text = "whose"
                  f.eEEWButton.PerformClick()
                  pick(f.rejectWordList, "there")
                  f.rEWButton.PerformClick()
                  ' After removing "there", sorting gives about,from,whose and the count reports
                  ' 3.
                  f.sortEWButton.PerformClick()
                  f.numEWButton.PerformClick()
                  Assert.Equal("Number of words to be excluded in list: 3", Messages.Last())
                  Assert.Equal("about,from,whose", items(f.rejectWordList))
                  f.saveEWButton.PerformClick()
                  Assert.Equal(" ... Saved...", Messages.Last())
                  ' Saving replaces the table's contents with exactly the three listed words.
                  Assert.Equal("about,from,whose", Db("select rejectWord from tRejectWords order by rejectWord").Replace(vbLf, ","))
              End Sub)
    End Sub

    <Fact>
    Public Sub CK3_GenerateFromSelectedFilesTextAndCancel()
        RunUI(Sub()
                  ' "while" is made an excluded word and "rivers" an existing candidate, so
                  ' neither may be added twice by generation.
                  Db("insert into tRejectWords values ('while'); insert into tCandKeywords values (1, 'rivers')")
                  Dim f = openWithFiles()
                  Assert.Equal(2, f.currentFiles.Items.Count)
                  ' The No answers the question that generation asks first; the list is left
                  ' holding only "rivers".
                  Answers.Enqueue(MsgBoxResult.No)
                  f.updateCButton.PerformClick()
                  Assert.Equal("rivers", items(f.candidateKeywordList))
                  ' Cancel pressed while the first file is read stops after its first word.
                  Dim cancel As EventHandler = Sub()
                                                   If f.messageLabel.Text.StartsWith("Wait...Extracting") Then f.cancelGenButton.PerformClick()
                                               End Sub
                  AddHandler f.messageLabel.TextChanged, cancel
                  Answers.Enqueue(MsgBoxResult.Yes)
                  f.updateCButton.PerformClick()
                  RemoveHandler f.messageLabel.TextChanged, cancel
                  ' A cancelled run still ends with the finished message, right after the
                  ' discontinued notice.
                  Assert.Equal({"Process discontinued. ", "..Candidate KeyWords Generation Finished ..."}, Messages.Skip(Messages.Count - 2).ToArray())
                  ' Only "rivers" plus at most the word taken before cancel was noticed can be
                  ' present.
                  Assert.InRange(f.candidateKeywordList.Items.Count, 1, 2)
                  ' After a cancel, the generate button and the index menu item are enabled again.
                  Assert.True(f.updateCButton.Enabled)
                  Assert.True(Forms.topForm.indexDocsToolStripMenuItem.Enabled)
                  Answers.Enqueue(MsgBoxResult.Yes)
                  f.updateCButton.PerformClick()
                  ' A full run with Yes adds the rest. "glacier" appears twice with different case
                  ' yet is listed once, and words already present are not added again.
                  Assert.Equal("..Candidate KeyWords Generation Finished ...", Messages.Last())
                  ' Words of 4+ letters a-z, lower-cased, once, not excluded ("while"), not already listed.
                  Assert.Equal("carved,floors,glacier,hold,moraine,near,rivers,valley", String.Join(",", f.candidateKeywordList.Items.Cast(Of String).OrderBy(Function(w) w)))
                  f.saveCKWButton.PerformClick()
                  ' Saving writes one row per listed word, eight in all.
                  Assert.Equal("8", Db("select count(*) from tCandKeywords"))
              End Sub)
    End Sub

    <Fact>
    Public Sub CK4_CurrentSelectionTab()
        RunUI(Sub()
                  Dim f = openWithFiles()
                  ' The Current Selection tab lists the selection's files.
                  f.TabControl1.SelectedIndex = 1
                  ' With the third display choice, each entry starts with a number before ':'; the
                  ' two files give 1 and 2.
                  f.displayCombo.SelectedIndex = 2
                  Assert.Equal("1,2", String.Join(",", f.currentFiles.Items.Cast(Of String).Select(Function(w) w.Split(":"c)(0)).OrderBy(Function(w) w)))
                  ' The first display choice shows bare file names, which the FindStringExact call
                  ' on "a.txt" below relies on.
                  f.displayCombo.SelectedIndex = 0
                  ' Viewing refuses when no file in the list is selected.
                  f.viewFoundButton.PerformClick()
                  Assert.Equal("No file selected.", Messages.Last())
                  f.numFoundButton.PerformClick()
                  Assert.Equal("Number of files in List: 2", Messages.Last())
                  ' The steps are registered before the button that opens folderForm, so they are
                  ' in place when the dialog appears. Here they save the selection as a new folder
                  ' "geo".
                  onFolderForm(Sub(d)
                                   d.newFolderText.Text = "geo"
                                   d.save2Button.PerformClick()
                               End Sub)
                  f.saveButton.PerformClick()
                  Assert.Equal("New Selection Folder Saved.", Messages.Last())
                  f.currentFiles.SelectedIndex = f.currentFiles.FindStringExact("a.txt")
                  ' Removing a file from this list also removes it from currentSelection, which
                  ' keeps only b.txt.
                  f.removeFoundButton.PerformClick()
                  Assert.Equal("b.txt", items(f.currentFiles))
                  Assert.EndsWith("b.txt", currentSelection.Items(0).ToString())
                  ' Clearing empties currentSelection itself, not just the list.
                  f.clearFoundButton.PerformClick()
                  Assert.Equal(0, currentSelection.Items.Count)
                  ' "geo" was saved while both files were selected, so retrieving it brings both
                  ' back.
                  onFolderForm(Sub(d)
                                   d.folderList.SelectedIndex = d.folderList.FindStringExact("geo")
                                   d.existingFolderText.Text = "geo"
                                   d.retrieveButton.PerformClick()
                               End Sub)
                  f.retrieveButton.PerformClick()
                  Assert.Equal(2, f.currentFiles.Items.Count)
                  ' Sorting orders the entries by file name.
                  f.sortFoundButton.PerformClick()
                  Assert.Equal("a.txt,b.txt", items(f.currentFiles))
              End Sub)
    End Sub

    <Fact>
    Public Sub CK5_LeavingAsksForEachUnsavedList()
        RunUI(Sub()
                  Dim f = openCandidates()
                  f.nCKWText.Text = "delta"
                  f.aCKWButton.PerformClick()
                  f.nEWText.Text = "from"
                  f.aEKWButton.PerformClick()
                  ' The answers are used in order. Yes passes the candidate keyword question and
                  ' No stops at the excluded words question, so the form stays.
                  Answers.Enqueue(MsgBoxResult.Yes)
                  Answers.Enqueue(MsgBoxResult.No)
                  f.exitButton.PerformClick()
                  Assert.Equal({"Changes in Candidate Keywords not yet saved. Proceed to exit? ", "Changes in Excluded words not yet saved. Proceed to exit? "}, Messages.Skip(Messages.Count - 2).ToArray())
                  Assert.Equal("mCandKeywordForm", Forms.topForm.currentForm.Name)
                  ' Leaving through the menu asks the same questions; No to the first stops, so
                  ' one answer is enough.
                  Answers.Enqueue(MsgBoxResult.No)
                  Forms.topForm.editKeywordsToolStripMenuItem.PerformClick()
                  Assert.Equal("mCandKeywordForm", Forms.topForm.currentForm.Name)
                  ' With the excluded words saved, only the candidate keyword question remains.
                  ' Yes leaves, discarding "delta", so the table stays empty.
                  f.saveEWButton.PerformClick()
                  Answers.Enqueue(MsgBoxResult.Yes)
                  Forms.topForm.editKeywordsToolStripMenuItem.PerformClick()
                  Assert.Equal("mKeywordForm", Forms.topForm.currentForm.Name)
                  Assert.Equal("", Db("select candKeyword from tCandKeywords"))
              End Sub)
    End Sub
End Class
