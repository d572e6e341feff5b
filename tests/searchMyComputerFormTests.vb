''' <summary>
''' Search My Computer: a folder tree made by the test, searched from the screen as a user
''' does; its target sets go through includeDForm (see IncludeDTests).
''' </summary>
Public Class searchMyComputerFormTests

    ''' <summary>
    ''' Root of the folder tree that screen builds under Home.
    ''' </summary>
    Private ReadOnly Property Tree As String
        Get
            Return IO.Path.Combine(Home, "IxnonorFiles", "tree")
        End Get
    End Property

    ''' <summary>
    ''' Builds a five-file tree: "zebra" occurs in report-a, notes and skip/report-c, and only notes
    ''' also holds "lion"; then opens the search screen as the top-level user.
    ''' </summary>
    Private Function screen() As searchMyComputerForm
        AddFile("tree/report-a.txt", "alpha zebra")
        AddFile("tree/notes.txt", "zebra lion")
        AddFile("tree/sub/report-b.txt", "beta")
        AddFile("tree/skip/report-c.txt", "zebra")
        AddFile("tree/skip/deep/report-d.txt", "delta")
        StartProgram()
        Login("IXNONOR", "ixnonor")
        Forms.topForm.SearchMyComputerToolStripMenuItem.PerformClick()
        Return Forms.searchMyComputerForm
    End Function

    Private Function found(ByVal f As searchMyComputerForm) As String
        ' Strips the tree root and one separator, so ".../tree/sub/report-b.txt" becomes
        ' "sub/report-b.txt".
        Return String.Join(",", f.candFiles.Items.Cast(Of String).Select(Function(p) p.Substring(Tree.Length + 1)))
    End Function

    <Fact>
    Public Sub SearchFindsNamedFilesBelowTargetAndSkipsExcludedFolder()
        RunUI(Sub()
            Dim f As searchMyComputerForm = screen()
            chooseFolder(Tree)
            f.addTargetButton.PerformClick()
            chooseFolder(IO.Path.Combine(Tree, "skip"))
            f.addExcludeButton.PerformClick()
            ' Adding an excluded folder ticks the exclude box by itself.
            Assert.True(f.excludeCheck.Checked)
            f.subDirCheck.Checked = True
            f.fileNameText.Text = "report"
            f.searchButton.PerformClick()
            Assert.Equal("report-a.txt,sub/report-b.txt", found(f))
            ' Directories searched are tree and sub; skip and skip/deep make Excluded=2.
            Assert.Equal("Number of Additional File(s) found=2 Directories searched=2 Excluded=2", Messages.Last())
            f.searchButton.PerformClick()
            Assert.Equal(2, f.candFiles.Items.Count)
            ' Searching again adds nothing, since files already listed are not added twice.
            Assert.StartsWith("Number of Additional File(s) found=0", Messages.Last())
            f.excludeCheck.Checked = False
            f.subDirCheck.Checked = False
            f.candFiles.Items.Clear()
            f.searchButton.PerformClick()
            ' Without subfolders and exclusions only the file directly in the tree is found.
            Assert.Equal("report-a.txt", found(f))
        End Sub)
    End Sub

    <Fact>
    Public Sub ContentWordsAreMatchedAnyOrAll()
        RunUI(Sub()
            Dim f As searchMyComputerForm = screen()
            ' The target is added straight to the list with a trailing backslash instead of
            ' through the folder chooser.
            f.targetDirList.Items.Add(Tree & "\")
            f.contentText.Text = "zebra lion"
            f.searchButton.PerformClick()
            ' Any-word mode finds every file holding zebra or lion, including skip/report-c, so a
            ' fresh screen searches subfolders; the names are sorted because discovery order is
            ' not fixed.
            Assert.Equal("notes.txt,report-a.txt,skip/report-c.txt", String.Join(",", found(f).Split(","c).OrderBy(Function(s) s)))
            f.candFiles.Items.Clear()
            f.andCheck.Checked = True
            f.searchButton.PerformClick()
            ' All-words mode keeps only notes.txt, the one file holding both words.
            Assert.Equal("notes.txt", found(f))
        End Sub)
    End Sub

    <Fact>
    Public Sub SearchIsRefusedWithoutTargetOrWords()
        RunUI(Sub()
            Dim f As searchMyComputerForm = screen()
            f.fileNameText.Text = "report"
            f.searchButton.PerformClick()
            ' The target check comes first, before the words are looked at.
            Assert.Equal("No target directory. Please add one first.", Messages.Last())
            f.targetDirList.Items.Add(Tree & "\")
            f.fileNameText.Text = "  "
            f.searchButton.PerformClick()
            ' A name of spaces alone counts as no words.
            Assert.Equal("Please enter file name words or content words.", Messages.Last())
            f.contentText.Text = "zebra ox"
            f.searchButton.PerformClick()
            ' "ox" has two letters, so the whole search is refused and nothing is listed.
            Assert.Equal("At least 3 characters in each content word required.", Messages.Last())
            Assert.Equal(0, f.candFiles.Items.Count)
        End Sub)
    End Sub

    <Fact>
    Public Sub SearchStopsAtRecordCapEvaluationLimitAndCancel()
        RunUI(Sub()
            ' 101 matching files, one more than the default cap of 100.
            For i As Integer = 1 To 101
                AddFile("many/file" & i & ".txt", "x")
            Next
            Dim f As searchMyComputerForm = screen()
            f.targetDirList.Items.Add(IO.Path.Combine(Home, "IxnonorFiles", "many") & "\")
            f.fileNameText.Text = "file"
            f.searchButton.PerformClick()
            Assert.StartsWith("Max. number of 100 reached." & vbCrLf & "Number of Additional File(s) found=100", Messages.Last())
            Assert.Equal(100, f.candFiles.Items.Count)
            f.candFiles.Items.Clear()
            f.maxCombo.SelectedIndex = 1
            f.searchButton.PerformClick()
            ' The second maximum in the box is also stopped at 100 by the evaluation limit.
            Assert.StartsWith("Sorry, Evaluation Copy has a limit of 100 file names only.", Messages.Last())
            Assert.Equal(100, f.candFiles.Items.Count)
            f.candFiles.Items.Clear()
            Dim locked As Boolean
            ' BeginInvoke queues this to run on the UI thread while the search below is running,
            ' so it can record that both search commands are disabled and press Cancel.
            f.BeginInvoke(New MethodInvoker(Sub()
                locked = Not f.searchButton.Enabled And Not Forms.topForm.sSearchToolStripMenuItem.Enabled
                f.cancelSearchButton.PerformClick()
            End Sub))
            f.searchButton.PerformClick()
            Assert.True(locked)
            Assert.StartsWith("Search discontinued.", Messages.Last())
            ' After the cancelled search, both search commands are enabled again and Cancel is
            ' disabled.
            Assert.True(f.searchButton.Enabled And Forms.topForm.sSearchToolStripMenuItem.Enabled)
            Assert.False(f.cancelSearchButton.Enabled)
        End Sub)
    End Sub

    <Fact>
    Public Sub ResultsReachSeeExternalFormAndBackReturns()
        RunUI(Sub()
            Dim f As searchMyComputerForm = screen()
            f.targetDirList.Items.Add(Tree & "\")
            ' Any file name holding "notes" or "report" matches, which is all five files.
            f.fileNameText.Text = "notes report"
            f.searchButton.PerformClick()
            f.candFiles.ClearSelected()
            For Each gone As String In {"report-a.txt", "sub/report-b.txt", "skip/deep/report-d.txt"}
                ' Items hold full paths, so the names are looked up through Path.Combine with the
                ' tree root.
                f.candFiles.SetSelected(f.candFiles.FindStringExact(IO.Path.Combine(Tree, gone)), True)
            Next
            ' Three of the five are removed, leaving notes.txt and skip/report-c.txt.
            f.removeButton.PerformClick()
            f.seeButton.PerformClick()
            Dim see As seeExternalForm = Forms.seeExternalForm
            Assert.Same(see, Forms.topForm.currentForm)
            Assert.Equal("notes.txt,skip/report-c.txt", String.Join(",", see.currentFiles.Items.Cast(Of String).Select(Function(p) p.Substring(Tree.Length + 1)).OrderBy(Function(p) p)))
            Assert.True(see.backButton.Visible)
            see.backButton.PerformClick()
            Assert.Equal("searchMyComputerForm", Forms.topForm.currentForm.Name)
            ' The two files passed to the viewer stay in externalSelection after going back.
            Assert.Equal(2, externalSelection.Items.Count)
        End Sub)
    End Sub
End Class
