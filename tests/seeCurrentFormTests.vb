Imports Ixnonor.Tests.SearchGenFormTests

''' <summary>
''' View Searched Files: the current selection after a search, Back to the search screen
''' that sent it, and the list jobs that must keep currentFiles and currentSelection parallel.
''' </summary>
Public Class seeCurrentFormTests

    ''' <summary>
    ''' Runs one free-key search from the general search screen and returns the view it leads to.
    ''' The abstract box is ticked and accumulate is cleared, so each call replaces the earlier
    ''' result rather than adding to it.
    ''' </summary>
    Private Shared Function SearchFor(ByVal word As String) As seeCurrentForm
        Forms.topForm.go21()
        Forms.SearchGenForm.freeKeyText.Text = word
        Forms.SearchGenForm.abstractCheck.Checked = True
        Forms.SearchGenForm.accumulateCheck.Checked = False
        ' The Yes is queued before the click that raises the question, so the search continues to
        ' the view.
        Answers.Enqueue(MsgBoxResult.Yes)
        Forms.SearchGenForm.searchButton.PerformClick()
        Return Forms.seeCurrentForm
    End Function

    ''' <summary>Each shown line must be the display string of the file at the same place.</summary>
    Private Shared Sub AssertParallel(ByVal f As seeCurrentForm)
        ' Maps each currentSelection entry to its display string for the mode now chosen in
        ' displayCombo, then compares the result with currentFiles in order. Any difference in
        ' count, order or text fails the test.
        Assert.Equal(currentSelection.Items.Cast(Of ClassData.fileClassFileName).Select(Function(d) d.getDisplayString(f.displayCombo.SelectedIndex)), f.currentFiles.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub AfterASearchTheScreenListsExactlyTheFoundFiles()
        RunUI(Sub()
                  OpenLibrary()
                  ' The first search gives a result that the second must replace. Without the
                  ' cleared accumulate box, "delta" would still be in the list.
                  SearchFor("delta")
                  Dim f As seeCurrentForm = SearchFor("budget")
                  Assert.Equal("seeCurrentForm", Forms.topForm.currentForm.Name)
                  ' The found files are sorted before the check, because the order of the search
                  ' result is not fixed. The next check compares the two lists unsorted.
                  Assert.Equal("alpha.txt,gamma.txt", Sorted(Shown(f.currentFiles)))
                  Assert.Equal(Selected(), Shown(f.currentFiles))
                  ' Mode 3 is checked on the first entry only. The database lookup supplies that
                  ' file's docId, and the shown line must start with it followed by ": docs\".
                  f.displayCombo.SelectedIndex = 3
                  AssertParallel(f)
                  Assert.StartsWith(Db("select docId from tIndex where fileName='" & currentSelection.Items(0).getFileName() & "'") & ": docs\", f.currentFiles.Items(0))
              End Sub)
    End Sub

    <Fact>
    Public Sub BackReturnsToTheSearchScreenThatSentIt()
        RunUI(Sub()
                  OpenLibrary()
                  ' Opened from the menu rather than from a search, the view has no sender, so
                  ' Back stays hidden.
                  Forms.topForm.ViewIXNONORSelectionToolStripMenuItem.PerformClick()
                  Assert.False(Forms.seeCurrentForm.backButton.Visible)
                  SearchFor("budget").backButton.PerformClick()
                  Assert.Equal("SearchGenForm", Forms.topForm.currentForm.Name)
                  ' go22 to go24 repeat the round trip for each of the other search screens. Each
                  ' time, Back must return to the screen that opened the view, not to the first
                  ' one.
                  Forms.topForm.go22()
                  Forms.searchCForm.exitButton.PerformClick()
                  Forms.seeCurrentForm.backButton.PerformClick()
                  Assert.Equal("searchCForm", Forms.topForm.currentForm.Name)
                  Forms.topForm.go23()
                  Forms.searchPropForm.idText.Text = "1"
                  Forms.searchPropForm.idSearchButton.PerformClick()
                  Forms.searchPropForm.acceptFilesButton.PerformClick()
                  Assert.True(Forms.seeCurrentForm.backButton.Visible)
                  Forms.seeCurrentForm.backButton.PerformClick()
                  Assert.Equal("searchPropForm", Forms.topForm.currentForm.Name)
                  ' searchPropForm sent the view last, yet Back after SearchwithinForm must lead
                  ' to SearchwithinForm.
                  Forms.topForm.go24()
                  Forms.SearchwithinForm.exitButton.PerformClick()
                  Forms.seeCurrentForm.backButton.PerformClick()
                  Assert.Equal("SearchwithinForm", Forms.topForm.currentForm.Name)
                  ' Opened with go25, Exit leaves to the main menu.
                  Forms.topForm.go25()
                  Forms.seeCurrentForm.exitButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub

    <Fact>
    Public Sub RemovingAndSortingKeepTheTwoListsParallel()
        RunUI(Sub()
                  OpenLibrary()
                  SearchFor("delta")
                  ' The check boxes are not touched here. They keep the values SearchFor set, so
                  ' "txt" replaces the delta result with all four files.
                  Forms.topForm.go21()
                  Forms.SearchGenForm.freeKeyText.Text = "txt"
                  Answers.Enqueue(MsgBoxResult.Yes)
                  Forms.SearchGenForm.searchButton.PerformClick()
                  Dim f As seeCurrentForm = Forms.seeCurrentForm
                  f.displayCombo.SelectedIndex = 2
                  Assert.Equal(4, f.currentFiles.Items.Count)
                  f.currentFiles.SetSelected(1, True)
                  f.currentFiles.SetSelected(3, True)
                  ' The texts of rows 0 and 2 are saved before the remove. Rows 1 and 3 go, and
                  ' the saved rows must remain in their old order.
                  Dim kept As String = String.Join(",", {0, 2}.Select(Function(i) f.currentFiles.Items(i)))
                  f.removeButton.PerformClick()
                  Assert.Equal(kept, Shown(f.currentFiles))
                  AssertParallel(f)
                  ' A new "txt" search brings back all four files before the sort checks.
                  Forms.topForm.go21()
                  Forms.SearchGenForm.freeKeyText.Text = "txt"
                  Answers.Enqueue(MsgBoxResult.Yes)
                  Forms.SearchGenForm.searchButton.PerformClick()
                  f = Forms.seeCurrentForm
                  f.displayCombo.SelectedIndex = 0
                  f.sortButton.PerformClick()
                  Assert.Equal("alpha.txt,beta.txt,delta.txt,gamma.txt", Shown(f.currentFiles))
                  AssertParallel(f)
                  f.currentFiles.SetSelected(0, True)
                  f.removeButton.PerformClick()
                  f.displayCombo.SelectedIndex = 2
                  f.sortButton.PerformClick()
                  ' In mode 2 every line starts with a number before the colon. The sort must be
                  ' numeric, so "9: ..." comes before "10: ...", which a plain string sort would
                  ' reverse.
                  Assert.Equal(f.currentFiles.Items.Cast(Of String).OrderBy(Function(s) CInt(s.Split(":"c)(0))), f.currentFiles.Items.Cast(Of String))
                  AssertParallel(f)
              End Sub)
    End Sub
End Class
