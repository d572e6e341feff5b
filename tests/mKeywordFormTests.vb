Imports System.Reflection

''' <summary>Index > Keywords (mKeywordForm).</summary>
Public Class mKeywordFormTests

    ''' <summary>
    ''' Starts the program, logs in as the top-level account and opens the keyword editor from its
    ''' menu item, returning the form held by Forms so each test can drive its controls directly.
    ''' </summary>
    Private Shared Function openKeywords() As mKeywordForm
        StartProgram()
        Login("IXNONOR", "ixnonor")
        Forms.topForm.editKeywordsToolStripMenuItem.PerformClick()
        Return Forms.mKeywordForm
    End Function

    ''' <summary>
    ''' Joins a list box's items with commas so a whole list can be compared with one string; an
    ''' empty list gives "".
    ''' </summary>
    Private Shared Function items(ByVal list As ListBox) As String
        Return String.Join(",", list.Items.Cast(Of Object).Select(Function(o) o.ToString()))
    End Function

    ''' <summary>
    ''' Clears the selection first so only the given words end up selected; FindStringExact ignores
    ''' case, so pick(list, "lake") also selects "Lake", and each word must be present in the list.
    ''' </summary>
    Private Shared Sub pick(ByVal list As ListBox, ParamArray words() As String)
        list.ClearSelected()
        For Each w As String In words
            list.SetSelected(list.FindStringExact(w), True)
        Next
    End Sub

    <Fact>
    Public Sub K1_EditAddRemoveCountSort()
        ' Rows are inserted as river (1) and lake (2), yet the list shows "lake,river", so the
        ' form loads the keywords sorted rather than in id order.
        RunUI(Sub()
                  Db("insert into tKeywords (keywordId, keyword) values (1, 'river'), (2, 'lake')")
                  Dim f = openKeywords()
                  Assert.Equal("lake,river", items(f.keywordList))
                  f.newKeyword.Text = " sea "
                  f.addButton.PerformClick()
                  f.newKeyword.Text = "LAKE"
                  f.addButton.PerformClick()
                  f.newKeyword.Text = "ox"
                  f.addButton.PerformClick()
                  ' The first recorded message is skipped; the next two show that "LAKE" counts as
                  ' a duplicate of "lake", so duplicates are found without regard to case, and
                  ' that the two-letter "ox" is refused.
                  Assert.Equal({"Already existed.", "New keyword must be at least 3 characters."}, Messages.Skip(1).ToArray())
                  pick(f.keywordList, "lake")
                  f.editButton.PerformClick()
                  Assert.Equal("lake", f.editedKeyword.Text)
                  ' Entering the edited word unchanged is attempted first, then a version that
                  ' differs from "lake" only in case.
                  f.enterEditedButton.PerformClick()
                  f.editedKeyword.Text = "Lake"
                  f.enterEditedButton.PerformClick()
                  Assert.Equal("Already exist.", Messages.Last())
                  ' After both entries the last message is the "Already exist." refusal, yet the
                  ' list holds "Lake", so a change of case alone replaces the word; " sea " is
                  ' listed as "sea", so added words are trimmed.
                  Assert.Equal("Lake,river,sea", items(f.keywordList))
                  pick(f.keywordList, "river", "sea")
                  f.removeButton.PerformClick()
                  f.newKeyword.Text = "delta"
                  f.addButton.PerformClick()
                  ' Sorting ignores case: an ordinal sort would put "Lake" before "delta" because
                  ' 'L' precedes 'd', but the result is "delta,Lake".
                  f.sortButton.PerformClick()
                  f.numButton.PerformClick()
                  Assert.Equal("delta,Lake", items(f.keywordList))
                  Assert.Equal("Number of Keywords in list: 2", Messages.Last())
              End Sub)
    End Sub

    <Fact>
    Public Sub K2_SaveFillsGapsUpdatesDeletesAndStamps()
        RunUI(Sub()
                  ' Ids 1, 2 and 5 leave gaps at 3 and 4 for the words added below.
                  Db("insert into tKeywords (keywordId, keyword) values (1, 'river'), (2, 'lake'), (5, 'pond')")
                  Dim f = openKeywords()
                  For Each w As String In {"delta", "sea", "bay"}
                      f.newKeyword.Text = w
                      f.addButton.PerformClick()
                  Next
                  ' The edit box is filled without pressing Edit, so entering the edit applies to
                  ' whichever keyword is selected; the assert below shows that "Lake" keeps id 2.
                  pick(f.keywordList, "lake")
                  f.editedKeyword.Text = "Lake"
                  f.enterEditedButton.PerformClick()
                  pick(f.keywordList, "pond")
                  f.removeButton.PerformClick()
                  ' Trace of the ids: delta and sea fill the gaps 3 and 4, and bay gets 6, so the
                  ' id 5 freed by deleting pond is not handed out again in the same save.
                  f.saveButton.PerformClick()
                  Assert.Equal(" Keywords Updated .. ", Messages.Last())
                  Assert.Equal("1|river,2|Lake,3|delta,4|sea,6|bay", Db("select keywordId, keyword from tKeywords where keywordId > 0 order by keywordId").Replace(vbLf, ","))
                  ' Saving also rewrites the row with keywordId -4, whose keyword starts with the
                  ' current date in yyyyMMdd form.
                  Assert.Equal(Now.ToString("yyyyMMdd"), Db("select keyword from tKeywords where keywordId = -4").Substring(0, 8))
                  Assert.Contains("Keywords Updated.", IO.File.ReadAllText(IO.Path.Combine(Home, "database/Production/IxnonorLogFile.txt")))
                  ' After the save the list is shown again sorted.
                  Assert.Equal("bay,delta,Lake,river,sea", items(f.keywordList))
                  ' Saved entries carry their ids: a second Save inserts nothing.
                  f.saveButton.PerformClick()
                  Assert.Equal("5", Db("select count(*) from tKeywords where keywordId > 0"))
                  ' An emptied list is saved only after a warning; No reloads the stored list.
                  f.keywordList.SelectedIndex = -1
                  For i = 0 To f.keywordList.Items.Count - 1
                      f.keywordList.SetSelected(i, True)
                  Next
                  f.removeButton.PerformClick()
                  ' Queues No as the reply to the warning the following Save raises.
                  Answers.Enqueue(MsgBoxResult.No)
                  f.saveButton.PerformClick()
                  Assert.Equal("Warning: No keywords found. Continue?", Messages.Last())
                  ' Answering No leaves the table untouched and fills the list again with the five
                  ' stored keywords.
                  Assert.Equal(5, f.keywordList.Items.Count)
                  Assert.Equal("5", Db("select count(*) from tKeywords where keywordId > 0"))
              End Sub)
    End Sub

    <Fact>
    Public Sub K3_ImportFromKeywordFile()
        RunUI(Sub()
                  Db("insert into tKeywords (keywordId, keyword) values (1, 'lake')")
                  ' The file holds a padded word, a two-letter word, a one-letter word, a case
                  ' variant of the stored "lake" and a trailing line break.
                  IO.File.WriteAllText(IO.Path.Combine(Home, "database/keywords/geo.txt"), "Glacier" & vbCrLf & "  fjord " & vbCrLf & "ab" & vbCrLf & "x" & vbCrLf & "LAKE" & vbCrLf & "delta" & vbCrLf)
                  Dim f = openKeywords()
                  ' Importing before a file has been browsed is refused.
                  f.examImportButton.PerformClick()
                  Assert.Equal("No keyword file selected.", Messages.Last())
                  ' The browse dialog (under Mono a form without a name): type the file name, press Open.
                  OnDialog("") = Sub(d)
                                     ' Private FileDialog fields are read by name through
                                     ' reflection, so this handler depends on the Windows Forms
                                     ' implementation in use having fields with these names; it
                                     ' types the file name and presses Open.
                                     Dim fd As Type = GetType(FileDialog)
                                     CType(fd.GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.OpenFileDialog1), ComboBox).Text = "geo.txt"
                                     CType(fd.GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.OpenFileDialog1), Button).PerformClick()
                                 End Sub
                  f.browseButton.PerformClick()
                  ' The typed name ends up in kwfileName, whatever directory the dialog resolved
                  ' it against.
                  Assert.EndsWith("geo.txt", f.kwfileName.Text)
                  f.examImportButton.PerformClick()
                  ' Import keeps file order, trims "  fjord ", keeps "ab" but drops "x", and the
                  ' trailing line break adds no entry.
                  Assert.Equal("Glacier,fjord,ab,LAKE,delta", items(f.importedKWList))
                  f.numIKWButton.PerformClick()
                  Assert.Equal("Number of External Keywords in list: 5", Messages.Last())
                  f.sortIKWButton.PerformClick()
                  ' The imported list sorts without regard to case, like the main list.
                  Assert.Equal("ab,delta,fjord,Glacier,LAKE", items(f.importedKWList))
                  pick(f.importedKWList, "delta")
                  f.removeIKWButton.PerformClick()
                  ' Too short and already listed words leave the right-hand list without being moved.
                  pick(f.importedKWList, "ab", "fjord", "Glacier", "LAKE")
                  ' Four words are picked but only fjord and Glacier are moved: "ab" is too short
                  ' and "LAKE" matches the stored "lake"; all four leave the imported list.
                  f.moveButton.PerformClick()
                  Assert.Equal("Num of keywords moved:2", Messages.Last())
                  Assert.Equal("", items(f.importedKWList))
                  f.sortButton.PerformClick()
                  ' The stored "lake" keeps its own case; the imported "LAKE" did not replace it.
                  Assert.Equal("fjord,Glacier,lake", items(f.keywordList))
                  f.saveButton.PerformClick()
                  Assert.Equal("fjord,Glacier,lake", Db("select keyword from tKeywords where keywordId > 0 order by keyword").Replace(vbLf, ","))
              End Sub)
    End Sub

    <Fact>
    Public Sub K4_ImportFromCandidateKeywords()
        RunUI(Sub()
                  ' The candidate "Lake" differs from the stored "lake" only in case.
                  Db("insert into tKeywords (keywordId, keyword) values (1, 'lake'); insert into tCandKeywords values (1, 'glacier'), (2, 'Lake'), (3, 'moraine'), (4, 'delta')")
                  Dim f = openKeywords()
                  ' The second tab is shown, so Move now works on candidate keywords, and with
                  ' none loaded it is refused.
                  f.TabControl1.SelectedIndex = 1
                  f.moveButton.PerformClick()
                  Assert.Equal("No Candidate keywords selected", Messages.Last())
                  f.eCandidateButton.PerformClick()
                  Assert.Equal("Number of Candidate Keywords loaded: 4", Messages.Last())
                  ' The four candidates are shown sorted, not in their id order.
                  Assert.Equal("delta,glacier,Lake,moraine", items(f.candidateKeywordList))
                  pick(f.candidateKeywordList, "delta")
                  f.removeCandButton.PerformClick()
                  f.numCandButton.PerformClick()
                  Assert.Equal("Number of Candidate Keywords in list: 3", Messages.Last())
                  pick(f.candidateKeywordList, "glacier", "Lake", "moraine")
                  f.moveButton.PerformClick()
                  ' Of the three picked, "Lake" is a duplicate, so only two are moved; the list is
                  ' still emptied.
                  Assert.Equal("Num of Candidate keywords moved:2", Messages.Last())
                  Assert.Equal(0, f.candidateKeywordList.Items.Count)
                  f.sortButton.PerformClick()
                  ' The sorted result keeps the stored "lake" rather than the candidate "Lake".
                  Assert.Equal("glacier,lake,moraine", items(f.keywordList))
              End Sub)
    End Sub

    <Fact>
    Public Sub K5_LeavingWithUnsavedChangesAsksFirst()
        RunUI(Sub()
                  Dim f = openKeywords()
                  f.newKeyword.Text = "delta"
                  f.addButton.PerformClick()
                  ' Queues No for the unsaved-changes question, so the exit is cancelled and the
                  ' form stays current.
                  Answers.Enqueue(MsgBoxResult.No)
                  f.exitButton.PerformClick()
                  Assert.Equal("Changes in Keywords not yet saved. Proceed to exit? ", Messages.Last())
                  Assert.Equal("mKeywordForm", Forms.topForm.currentForm.Name)
                  Answers.Enqueue(MsgBoxResult.No)
                  ' Leaving through another menu item asks the same question; No again keeps the
                  ' keyword form.
                  Forms.topForm.editAbstractToolStripMenuItem.PerformClick()
                  Assert.Equal("mKeywordForm", Forms.topForm.currentForm.Name)
                  Answers.Enqueue(MsgBoxResult.Yes)
                  f.exitButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
                  ' After exiting with Yes nothing was saved; the query returns "" because no
                  ' keyword row exists.
                  Assert.Equal("", Db("select keyword from tKeywords where keywordId > 0"))
              End Sub)
    End Sub
End Class
