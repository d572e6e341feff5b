''' <summary>
''' Index > Abstract: files not yet edited, the list, load/edit/save, extract from content,
''' keywords, the library folder and the exits that guard an unsaved abstract.
''' </summary>
Public Class editAbstractFormTests

    ''' <summary>Indexes the files, opens the screen and gets the files not yet updated.</summary>
    Private Shared Function Open(ByVal ParamArray files() As String) As editAbstractForm
        ' Each argument is "name|text"; only the parts before and after the first "|" are used, so
        ' text after a second "|" is dropped.
        For Each f As String In files
            AddFile(f.Split("|"c)(0), f.Split("|"c)(1))
        Next
        StartProgram()
        Login("IXNONOR", "ixnonor")
        ' The files must be indexed into tIndex before go33 opens the abstract screen, whose Get
        ' New lists the indexed files not yet edited.
        UpdateIxnonor()
        Forms.topForm.go33()
        Forms.editAbstractForm.getNewButton.PerformClick()
        Return Forms.editAbstractForm
    End Function

    ''' <summary>A click on a file of the list, as the user gives it.</summary>
    Private Shared Sub ClickFile(ByVal f As editAbstractForm, ByVal name As String)
        f.currentFiles.ClearSelected()
        ' FindStringExact returns -1 for an unknown name, which leaves nothing selected. Setting
        ' SelectedIndex raises no Click, so OnClick is invoked through reflection as a user's
        ' click would be.
        f.currentFiles.SelectedIndex = f.currentFiles.FindStringExact(name)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.currentFiles, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub NotUpdatedAddsValidFilesWhoseAbstractWasNeverEdited()
        RunUI(Sub()
                  ' b.txt and c.txt are written before Open, so all three files are indexed.
                  AddFile("b.txt", "b")
                  AddFile("c.txt", "c")
                  Dim f As editAbstractForm = Open("a.txt|a")
                  ' The first Get New has already listed all three files. This marks b.txt as
                  ' edited and c.txt as suppressed, so after the list is cleared only a.txt
                  ' qualifies: the first Get New reports 1 and the second reports 0, because a.txt
                  ' is already listed.
                  Db("update tIndex set abstractUpdated = 20200101000000 where fileName = 'b.txt'; update tIndex set suppress = 1 where fileName = 'c.txt'")
                  f.clearFoundButton.PerformClick()
                  f.getNewButton.PerformClick()
                  f.getNewButton.PerformClick()
                  Assert.Equal({"a.txt"}, f.currentFiles.Items.Cast(Of String)())
                  Assert.Equal({"Number of Additional files with abstract not yet updated: 1", "Number of Additional files with abstract not yet updated: 0"}, Messages.Skip(Messages.Count - 2))
              End Sub)
    End Sub

    ''' <summary>"Full Name &amp; File Info" shows each file's own times (classData.getS).</summary>
    <Fact>
    Public Sub ListShowsFileInfoCountsAndRemovesFromBothLists()
        RunUI(Sub()
                  AddFile("a.txt", "zebra")
                  ' A fixed write time makes the info text predictable; the form shows it as
                  ' "2020Mar04 05:06:07".
                  IO.File.SetLastWriteTime(IO.Path.Combine(Home, "IxnonorFiles", "a.txt"), New Date(2020, 3, 4, 5, 6, 7))
                  Dim f As editAbstractForm = Open("b.txt|lion")
                  ' Index 4 is the "Full Name & File Info" display. In it the name is padded with
                  ' Space(15) before the size, here 5 bytes for "zebra".
                  f.displayCombo.SelectedIndex = 4
                  Dim a As Integer = f.currentFiles.FindString("a.txt")
                  Assert.Contains("a.txt" & Space(15) & " Size:5 Bytes.| LastModified:2020Mar04 05:06:07.| Created:", CStr(f.currentFiles.Items(a)))
                  f.numFoundButton.PerformClick()
                  Assert.Equal("Number of files in List: 2", Messages.Last())
                  f.currentFiles.SelectedIndex = a
                  ' Removing a.txt drops it both from the screen's list and from currentSelection,
                  ' leaving b.txt alone in each.
                  f.removeFoundButton.PerformClick()
                  Assert.Equal("b.txt", currentSelection.Items(0).getFileName())
                  Assert.Equal(1, currentSelection.Items.Count)
                  Assert.StartsWith("b.txt", CStr(f.currentFiles.Items(0)))
              End Sub)
    End Sub

    <Fact>
    Public Sub AbstractIsLoadedEditedAndSavedAndKeptByTheNextUpdate()
        RunUI(Sub()
                  Dim f As editAbstractForm = Open("a.txt|zebra", "b.txt|lion")
                  ClickFile(f, "a.txt")
                  ' A click with auto-load on fills the abstract with the file name, a line break
                  ' and the content.
                  Assert.Equal("a.txt" & vbCrLf & "zebra", f.abstractText.Text)
                  f.abstractText.Text = "Striped animals"
                  Answers.Enqueue(MsgBoxResult.No)
                  ' The queued No cancels moving on, so a.txt stays selected and its edit is kept.
                  ClickFile(f, "b.txt")
                  Assert.Equal("Changes in Abstract not yet saved. Proceed with next? ", Messages.Last())
                  Assert.Equal("a.txt", f.currentFiles.SelectedItem)
                  f.saveAbstractButton.PerformClick()
                  Assert.Equal("Abstract for File: 'a.txt' Saved. ", Messages.Last())
                  ' After saving, a.txt has an updated abstract and leaves the list of files not
                  ' yet edited.
                  Assert.Equal({"b.txt"}, f.currentFiles.Items.Cast(Of String)())
                  Assert.Equal("Striped animals|1", Db("select abstract, abstractUpdated > 0 from tIndex where fileName = 'a.txt'"))
                  ' A check box's OnClick toggles it, which turns auto-load off. The next click
                  ' therefore only selects b.txt, and loadAbstractButton loads it.
                  GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.autoLoadCheck, {EventArgs.Empty})
                  ClickFile(f, "b.txt")
                  f.loadAbstractButton.PerformClick()
                  f.abstractText.Text = "Big cats"
                  Answers.Enqueue(MsgBoxResult.No)
                  ClickFile(f, "b.txt")
                  Assert.Equal("Changes in Abstract not yet saved. Proceed with next? ", Messages.Last())
                  Assert.Equal("Big cats", f.abstractText.Text)
                  ' A second indexing run must keep the saved abstract of a.txt.
                  UpdateIxnonor()
                  Assert.Equal("Striped animals", Db("select abstract from tIndex where fileName = 'a.txt'"))
              End Sub)
    End Sub

    <Fact>
    Public Sub ExtractAppendsTheFirstCharactersOfTheContentUpToAWordEnd()
        RunUI(Sub()
                  ' The content is 40 six-character words ("word01" to "word40"). The first 15
                  ' words span 15 × 6 + 14 = 104 characters.
                  Dim words As IEnumerable(Of String) = Enumerable.Range(1, 40).Select(Function(i) "word" & i.ToString("00"))
                  Dim f As editAbstractForm = Open("a.txt|" & String.Join(" ", words))
                  ClickFile(f, "a.txt")
                  f.abstractNCombo.SelectedIndex = 0
                  f.extractButton.PerformClick()
                  ' Extract appends to the abstract already stored for the file, with no
                  ' separator, as far as the end of word15.
                  Assert.Equal(Db("select abstract from tIndex where fileName = 'a.txt'") & String.Join(" ", words.Take(15)), f.abstractText.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub KeywordsAreFoundByTheirLeadingLettersAndAppended()
        RunUI(Sub()
                  Dim f As editAbstractForm = Open("a.txt|zebra")
                  ' go34 opens mKeywordForm. The three keywords are saved there, then go33 returns
                  ' to the abstract screen, read again from Forms.
                  Forms.topForm.go34()
                  For Each w As String In {"apple", "banana", "bank"}
                      Forms.mKeywordForm.newKeyword.Text = w
                      Forms.mKeywordForm.addButton.PerformClick()
                  Next
                  Forms.mKeywordForm.saveButton.PerformClick()
                  Forms.topForm.go33()
                  f = Forms.editAbstractForm
                  ClickFile(f, "a.txt")
                  f.loadKwButton.PerformClick()
                  Assert.Equal(3, f.keywordList.Items.Count)
                  ' Typing "ban" narrows the list to keywords beginning with those letters.
                  ' Selecting "bank" and pressing select appends it after the abstract, separated
                  ' by a space.
                  f.kwStartText.Text = "ban"
                  Assert.Equal({"banana", "bank"}, f.keywordList.Items.Cast(Of Object).Select(Function(k) k.ToString()))
                  f.keywordList.SetSelected(1, True)
                  f.selectkwButton.PerformClick()
                  Assert.EndsWith("zebra bank", f.abstractText.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub LibraryFolderIsShown()
        RunUI(Sub()
                  Dim f As editAbstractForm = Open()
                  ' A click on the directory box reports ixnonorFilesDir in a message box.
                  GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ixnonorDirText, {EventArgs.Empty})
                  Assert.Equal("Ixnonor File Directory: " & ixnonorFilesDir, Messages.Last())
              End Sub)
    End Sub

    <Fact>
    Public Sub ExitsAskBeforeLeavingAnUnsavedAbstract()
        RunUI(Sub()
                  Dim f As editAbstractForm = Open("a.txt|zebra")
                  ClickFile(f, "a.txt")
                  f.abstractText.Text = "changed"
                  ' No at the exit prompt keeps the abstract screen current. Yes lets the exit
                  ' button move on to mKeywordForm.
                  Answers.Enqueue(MsgBoxResult.No)
                  f.exitButton.PerformClick()
                  Assert.Equal("Changes in Abstract not yet saved. Proceed to exit? ", Messages.Last())
                  Assert.Equal("editAbstractForm", Forms.topForm.currentForm.Name)
                  Answers.Enqueue(MsgBoxResult.Yes)
                  f.exitButton.PerformClick()
                  Assert.Equal("mKeywordForm", Forms.topForm.currentForm.Name)
                  Forms.topForm.go33()
                  ' With nothing changed since opening, Back returns to the main menu without a
                  ' prompt.
                  Forms.editAbstractForm.backButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub
End Class
