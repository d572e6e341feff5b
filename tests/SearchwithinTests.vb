Imports System.Reflection

''' <summary>
''' Nested search (SearchwithinForm): each filter removes the right files from the
''' current selection made by General Search.
''' </summary>
Public Class SearchwithinTests

    ''' <summary>
    ''' Four indexed files; keywords apple (alpha, beta) and banana (alpha, gamma); alpha last
    ''' modified in 2001; delta over 128 KB; classifiers Category (single), Tags (multi), Year (range).
    ''' </summary>
    Private Sub library()
        ' Files are written before StartProgram here, and are indexed by UpdateIxnonor once logged
        ' in.
        AddFile("red/alpha.txt", "apple banana cherry")
        AddFile("red/beta.txt", "apple durian")
        AddFile("blue/gamma.txt", "banana elder")
        ' 200000 characters put delta far over 128 KB.
        AddFile("blue/delta.txt", "zebra " & New String("z"c, 200000))
        ' The time is set before indexing, so alpha's indexed time is the old one.
        IO.File.SetLastWriteTime(IO.Path.Combine(Home, "IxnonorFiles/red/alpha.txt"), #2/3/2001#)
        ' One call carries four statements separated by semicolons. Letter and Bill take Category
        ' ids 2 and 3, and Red and Blue take Tags ids 2 and 3.
        Db("insert into tKeywords (keywordId, keyword) values (1,'apple'),(2,'banana');" &
           "insert into table1 values (2,'Letter',2,0),(3,'Bill',3,0);" &
           "insert into tableNames values (2,'table2','Tags',1,0,'index2',2),(3,'table3','Year',2,0,'index3',3);" &
           "insert into table2 values (2,'Red',2,0),(3,'Blue',3,0)")
        StartProgram()
        Login("IXNONOR", "ixnonor")
        UpdateIxnonor()
        ' Classification comes after indexing, once the rows exist. gamma and delta stay
        ' unclassified, and 2001 and 2010 are the numbers the range filter is tried on.
        Db("update tIndex set index1='2', index2=',2,3,', index3='2001' where fileName='alpha.txt';" &
           "update tIndex set index1='3', index2=',2,', index3='2010' where fileName='beta.txt'")
    End Sub

    ''' <summary>General Search for "txt" in the file names (every file), then Nested Search on the given tab.</summary>
    Private Function selectAll(Optional ByVal tab As Integer = 0) As SearchwithinForm
        ' "txt" is in every file name, so the general search selects all four files. Calling this
        ' again brings back files a filter removed, which several tests rely on.
        Forms.topForm.go21()
        Forms.SearchGenForm.freeKeyText.Text = "txt"
        Answers.Enqueue(MsgBoxResult.Yes)
        Forms.SearchGenForm.searchButton.PerformClick()
        ' go24 opens nested search on the selection just made.
        Forms.topForm.go24()
        ' Tab 0 holds keywords; tab 1 free words and file properties; tab 2 classifiers; tab 3 the
        ' relation, content and folder filters.
        Forms.SearchwithinForm.Content.SelectedIndex = tab
        Return Forms.SearchwithinForm
    End Function

    ''' <summary>The names left in the selection, sorted; checks the two lists are still parallel.</summary>
    Private Function remaining(ByVal f As SearchwithinForm) As String
        Dim names As New List(Of String)
        ' Both lists must hold one entry per file.
        Assert.Equal(currentSelection.Items.Count, f.currentFiles.Items.Count)
        For i As Integer = 0 To currentSelection.Items.Count - 1
            Dim d As ClassData.fileClassFileName = currentSelection.Items(i)
            ' Each screen line must equal the display string of the selection entry at the same
            ' position, under the current display choice.
            Assert.Equal(d.getDisplayString(f.displayCombo.SelectedIndex), f.currentFiles.Items(i))
            names.Add(d.getFileName())
        Next
        ' Sorting makes the result independent of list order. An empty selection gives "".
        names.Sort()
        Return String.Join(",", names)
    End Function

    Private Sub pick(ByVal f As SearchwithinForm, ByVal ParamArray names() As String)
        f.currentFiles.ClearSelected()
        ' This relies on the lists being parallel: selection position i is selected on screen at
        ' position i.
        For i As Integer = 0 To currentSelection.Items.Count - 1
            If names.Contains(CType(currentSelection.Items(i), ClassData.fileClassFileName).getFileName()) Then f.currentFiles.SetSelected(i, True)
        Next
    End Sub

    ''' <summary>A user's click on a control that has no PerformClick (list, check box).</summary>
    Private Sub click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Function docId(ByVal name As String) As String
        ' The name enters the SQL as text, and the docId comes back as a string.
        Return Db("select docId from tIndex where fileName='" & name & "'")
    End Function

    <Fact>
    Public Sub KeywordFilterPicksKeywordsAndRemovesFilesAndOr()
        RunUI(Sub()
                  library()
                  Dim f As SearchwithinForm = selectAll()
                  ' All four files start in the selection.
                  Assert.Equal("alpha.txt,beta.txt,delta.txt,gamma.txt", remaining(f))
                  f.getKWText.Text = "ban"
                  Assert.True(f.keywordBox.Visible)
                  ' Typing "ban" opens the type-ahead list on banana.
                  Assert.Equal("banana", f.keywordBox.Text)
                  click(f.keywordBox)
                  ' Picking hides the list again.
                  Assert.False(f.keywordBox.Visible)
                  f.showButton.PerformClick()
                  ' Show lists both keywords, apple then banana.
                  Assert.Equal(2, f.keywordBox.Items.Count)
                  f.keywordBox.SelectedIndex = 0
                  click(f.keywordBox)
                  f.showButton.PerformClick()
                  f.keywordBox.SelectedIndex = 0
                  ' apple is clicked a second time but not added again, so the words stay banana,
                  ' then apple.
                  click(f.keywordBox)
                  Assert.Equal("banana;" & Chr(30) & "apple", f.searchWordText.Text)
                  ' By default a file is removed if it has every keyword. alpha has both, beta
                  ' only apple, gamma only banana.
                  f.searchButton.PerformClick()
                  Assert.Equal("Number of files removed: 1", Messages.Last())
                  Assert.Equal("beta.txt,delta.txt,gamma.txt", remaining(f))
                  f.andorCombo1.SelectedIndex = 1
                  ' Index 1 on both combos makes either keyword enough and removes the files
                  ' without a match instead. So delta goes and beta and gamma stay.
                  f.removeCombo1.SelectedIndex = 1
                  f.searchButton.PerformClick()
                  Assert.Equal("beta.txt,gamma.txt", remaining(f))
                  f.clearKButton.PerformClick()
                  Assert.Equal("", f.searchWordText.Text)
                  f.searchButton.PerformClick()
                  ' With no words, the filter refuses.
                  Assert.Equal("No research entered", Messages.Last())
              End Sub)
    End Sub

    <Fact>
    Public Sub FreeWordFilterSearchesNamePathAndAbstract()
        RunUI(Sub()
                  library()
                  Dim f As SearchwithinForm = selectAll(1)
                  f.freeKeyText.Text = "red"
                  ' red appears only in the folder of alpha and beta, yet both are removed, so the
                  ' default match takes in the folder part.
                  f.search2Button.PerformClick()
                  Assert.Equal("Number of file Names removed: 2", Messages.Last())
                  Assert.Equal("delta.txt,gamma.txt", remaining(f))
                  f = selectAll(1)
                  f.freeKeyText.Text = "red"
                  f.pathCheck.Checked = True
                  f.search2Button.PerformClick()
                  ' With pathCheck ticked, the same word removes nothing.
                  Assert.Equal("alpha.txt,beta.txt,delta.txt,gamma.txt", remaining(f))
                  f.filenameCheck.Checked = False
                  f.abstractCheck.Checked = True
                  f.andOrCombo2.SelectedIndex = 1
                  ' The double space is accepted. Either word removes a file: beta (durian) and
                  ' gamma (elder).
                  f.freeKeyText.Text = "durian  elder"
                  f.search2Button.PerformClick()
                  Assert.Equal("alpha.txt,delta.txt", remaining(f))
                  ' Each word needs at least three characters.
                  f.freeKeyText.Text = "ab"
                  f.search2Button.PerformClick()
                  Assert.Equal("At least 3 characters in each free text word required.", Messages.Last())
                  f.clearfButton.PerformClick()
                  Assert.Equal("", f.freeKeyText.Text)
                  OnDialog("freeWordsForm") = Sub(d)
                                                  Dim w As freeWordsForm = d
                                                  ' The word is stored as "durian elder" with a single
                                                  ' space, not as it was typed.
                                                  w.freeWordsList.SelectedItem = "durian elder"
                                                  w.exitButton.PerformClick()
                                              End Sub
                  f.previousButton.PerformClick()
                  Assert.Equal("durian elder", f.freeKeyText.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub FilePropertyFilterUsesIndexedDatesAndSize()
        RunUI(Sub()
                  library()
                  Dim f As SearchwithinForm = selectAll(1)
                  f.search2BButton.PerformClick()
                  ' No criterion is ticked.
                  Assert.Equal("Please specify at least 1 search criterion.", Messages.Last())
                  click(f.lMDCheck)
                  ' Ticking enables both the date text and its combo.
                  Assert.True(f.lMDText2.Enabled And f.lMDCombo1.Enabled)
                  f.lMDText2.Text = "2005"
                  f.search2BButton.PerformClick()
                  ' A four-digit year is refused; the full eight digits are needed.
                  Assert.Equal("Invalid Last Modified date.", Messages.Last())
                  f.DateTimePicker2.Value = #1/1/2005#
                  ' OnCloseUp is raised by reflection, as closing the picker would do, and it
                  ' copies the picker's value into the text as eight digits.
                  GetType(DateTimePicker).GetMethod("OnCloseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DateTimePicker2, {EventArgs.Empty})
                  Assert.Equal("20050101", f.lMDText2.Text)
                  f.search2BButton.PerformClick()
                  ' Only alpha, indexed with its old time, falls on the removed side of the limit.
                  Assert.Equal("Number of file names removed: 1", Messages.Last())
                  Assert.Equal("beta.txt,delta.txt,gamma.txt", remaining(f))
                  click(f.lMDCheck)
                  ' Unticking disables the date, so it takes no part in the size search.
                  Assert.False(f.lMDText2.Enabled)
                  click(f.sizeCheck)
                  f.sizeCombo1.SelectedIndex = 1
                  f.search2BButton.PerformClick()
                  ' A size comparison without a size is refused.
                  Assert.Equal("File Size not selected.", Messages.Last())
                  f.sizeCombo2.SelectedItem = "128"
                  f.search2BButton.PerformClick()
                  ' With 128 chosen, delta, over 128 KB, is removed.
                  Assert.Equal("beta.txt,gamma.txt", remaining(f))
              End Sub)
    End Sub

    ''' <summary>With real time ticked the size filter reads the size on disk.</summary>
    <Fact>
    Public Sub RealTimeSizeFilterReadsTheFileOnDisk()
        RunUI(Sub()
                  library()
                  ' gamma is rewritten on disk after indexing, now 200000 characters long.
                  AddFile("blue/gamma.txt", New String("g"c, 200000))
                  ' The index keeps the old length of 12, the characters of "banana elder".
                  Assert.Equal("12", Db("select length from tIndex where fileName='gamma.txt'"))
                  Dim f As SearchwithinForm = selectAll(1)
                  click(f.sizeCheck)
                  f.sizeCombo1.SelectedIndex = 1
                  f.sizeCombo2.SelectedItem = "128"
                  f.realTimeCheck.Checked = True
                  f.search2BButton.PerformClick()
                  ' Reading the disk finds gamma at 200000 characters, so it is removed along with
                  ' delta.
                  Assert.Equal("alpha.txt,beta.txt", remaining(f))
              End Sub)
    End Sub

    <Fact>
    Public Sub ClassifierFilterBySingleMultiAndRangeValues()
        RunUI(Sub()
                  library()
                  Dim f As SearchwithinForm = selectAll(2)
                  Dim p As Control.ControlCollection = f.classifyPanel.Controls
                  f.searchclassifierButton.PerformClick()
                  ' No classifier is ticked.
                  Assert.Equal("At least one relevant classifier needed.", Messages.Last())
                  click(p("CheckBoxA1"))
                  Assert.True(p("value1").Enabled)
                  ' Index 2 is Letter, which only alpha has, and the matching file is removed.
                  CType(p("value1"), ComboBox).SelectedIndex = 2
                  f.searchclassifierButton.PerformClick()
                  Assert.Equal("Number of Files removed: 1", Messages.Last())
                  Assert.Equal("beta.txt,delta.txt,gamma.txt", remaining(f))
                  f.resButton.PerformClick()
                  ' Reset unticks the Category row and disables it.
                  Assert.False(CType(p("CheckBoxA1"), CheckBox).Checked Or p("value1").Enabled)
                  ' A fresh selection brings alpha back, and the panel is read again from the form
                  ' selectAll returns.
                  f = selectAll(2)
                  p = f.classifyPanel.Controls
                  click(p("CheckBoxA2"))
                  ' Ticking the multiple classifier enables its "+" button and its and/or combo.
                  Assert.True(p("EButton2").Enabled And p("orCombo2").Enabled)
                  OnDialog("expandListForm") = Sub(d)
                                                   Dim x As expandListForm = d
                                                   x.valueList.ClearSelected()
                                                   ' Indexes 2 and 3 are Red and Blue.
                                                   x.valueList.SetSelected(2, True)
                                                   x.valueList.SetSelected(3, True)
                                                   x.okButton.PerformClick()
                                               End Sub
                  CType(p("EButton2"), Button).PerformClick()
                  ' OK copies the two picks back into Value2.
                  Assert.Equal({2, 3}, CType(p("Value2"), ListBox).SelectedIndices.Cast(Of Integer).ToArray())
                  CType(p("orCombo2"), ComboBox).SelectedIndex = 1
                  ' Index 1 needs both values, and only alpha has Red and Blue.
                  f.searchclassifierButton.PerformClick()
                  Assert.Equal("beta.txt,delta.txt,gamma.txt", remaining(f))
                  CType(p("orCombo2"), ComboBox).SelectedIndex = 0
                  ' Index 0 takes either value, so beta, which has Red only, goes too.
                  f.searchclassifierButton.PerformClick()
                  Assert.Equal("delta.txt,gamma.txt", remaining(f))
                  f = selectAll(2)
                  p = f.classifyPanel.Controls
                  click(p("CheckBoxA3"))
                  p("Value3").Text = "2005"
                  ' The first bound is above the second.
                  p("Value23").Text = "2000"
                  f.searchclassifierButton.PerformClick()
                  Assert.Equal("Error in Range (1st number > 2nd number) detected for classifier:3: Year", Messages.Last())
                  p("Value3").Text = "2000"
                  p("Value23").Text = "2005"
                  ' removeCombo3 index 1 removes what lies outside the range. Only alpha's 2001 is
                  ' inside; beta's 2010 is above it, and unclassified gamma and delta go too.
                  f.removeCombo3.SelectedIndex = 1
                  f.searchclassifierButton.PerformClick()
                  Assert.Equal("alpha.txt", remaining(f))
              End Sub)
    End Sub

    <Fact>
    Public Sub RelationFilterAgainstTheSelectedFile()
        RunUI(Sub()
                  library()
                  ' A saved folder named pair holds the docIds of alpha and delta, joined by
                  ' commas as the save test reads them back.
                  Db("insert into tSelection values (2,1,'pair','" & docId("alpha.txt") & "," & docId("delta.txt") & "')")
                  Dim f As SearchwithinForm = selectAll(3)
                  ' The relation needs a file picked on the right.
                  f.relateSearchButton.PerformClick()
                  Assert.Equal("No file on the right selected. ", Messages.Last())
                  pick(f, "alpha.txt")
                  ' beta and gamma are removed, leaving alpha and delta, the two files of pair.
                  f.relateSearchButton.PerformClick()
                  Assert.Equal("Number of Files removed: 2", Messages.Last())
                  Assert.Equal("alpha.txt,delta.txt", remaining(f))
                  f = selectAll(3)
                  pick(f, "alpha.txt")
                  f.relateCombo.SelectedIndex = 1
                  ' Index 1 on both combos still leaves alpha and delta.
                  f.removeCombo4.SelectedIndex = 1
                  f.relateSearchButton.PerformClick()
                  Assert.Equal("alpha.txt,delta.txt", remaining(f))
                  f = selectAll(3)
                  pick(f, "alpha.txt")
                  f.relateCombo.SelectedIndex = 2
                  ' Relation choice 2 leaves alpha alone.
                  f.relateSearchButton.PerformClick()
                  Assert.Equal("alpha.txt", remaining(f))
              End Sub)
    End Sub

    <Fact>
    Public Sub ContentFilterMatchesTheFileText()
        RunUI(Sub()
                  library()
                  Dim f As SearchwithinForm = selectAll(3)
                  ' By default a file must hold both words. alpha has apple and cherry, while beta
                  ' has apple only.
                  f.contentText.Text = "apple cherry"
                  f.contentButton.PerformClick()
                  Assert.Equal("Number of files removed: 1", Messages.Last())
                  Assert.Equal("beta.txt,delta.txt,gamma.txt", remaining(f))
                  ' With andCheck off either word is enough, so beta (durian) and gamma (elder)
                  ' go.
                  f.andCheck.Checked = False
                  f.contentText.Text = "durian elder"
                  f.contentButton.PerformClick()
                  Assert.Equal("delta.txt", remaining(f))
                  ' Words under three characters are refused.
                  f.contentText.Text = "to"
                  f.contentButton.PerformClick()
                  Assert.Equal("At least 3 characters in each search word required.", Messages.Last())
                  f.clearCButton.PerformClick()
                  OnDialog("freeWordsForm") = Sub(d)
                                                  Dim w As freeWordsForm = d
                                                  ' "apple cherry" was saved by the first content
                                                  ' search.
                                                  w.freeWordsList.SelectedItem = "apple cherry"
                                                  w.exitButton.PerformClick()
                                              End Sub
                  f.previous2Button.PerformClick()
                  Assert.Equal("apple cherry", f.contentText.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub FolderFilterComparesWithASavedFolder()
        RunUI(Sub()
                  library()
                  Db("insert into tSelection values (2,1,'pair','" & docId("alpha.txt") & "," & docId("delta.txt") & "')")
                  Dim f As SearchwithinForm = selectAll(3)
                  ' No folder has been chosen.
                  f.removeFolderButton.PerformClick()
                  Assert.Equal("No folder selected.", Messages.Last())
                  f.folderCombo.SelectedItem = "pair"
                  ' By default the folder's own files, alpha and delta, are removed.
                  f.removeFolderButton.PerformClick()
                  Assert.Equal("Number of files removed: 2", Messages.Last())
                  Assert.Equal("beta.txt,gamma.txt", remaining(f))
                  f = selectAll(3)
                  f.folderCombo.SelectedItem = "pair"
                  ' Index 1 keeps only the folder's files.
                  f.removeCombo4c.SelectedIndex = 1
                  f.removeFolderButton.PerformClick()
                  Assert.Equal("alpha.txt,delta.txt", remaining(f))
              End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsAFilterAndFreesTheScreen()
        RunUI(Sub()
                  library()
                  Dim f As SearchwithinForm = selectAll(3)
                  ' The handler fires on the first message the running filter shows and cancels it
                  ' there, so the filter stops part way.
                  AddHandler f.messageLabel.TextChanged, Sub() If f.cancelSearchButton.Enabled Then f.cancelSearchButton.PerformClick()
                  f.contentText.Text = "nowhere"
                  ' No file contains "nowhere", so with index 1 every file would be removed. The
                  ' cancel stops this after one.
                  f.removeCombo4b.SelectedIndex = 1
                  f.contentButton.PerformClick()
                  Assert.Equal({"Search discontinued.", "Number of files removed: 1"}, Messages.Skip(Messages.Count - 2))
                  Assert.Equal(3, currentSelection.Items.Count)
                  ' A cancelled filter does not store its words in freeWords.
                  Assert.Equal(-1, freeWords.FindStringExact("nowhere"))
                  Assert.False(f.cancelSearchButton.Enabled)
                  ' Cancel is off again, and the button, the tabs and the Home menu item are
                  ' usable.
                  Assert.True(f.contentButton.Enabled And f.Content.Enabled And Forms.topForm.HomeToolStripMenuItem.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub FiltersRefuseAnEmptySelection()
        RunUI(Sub()
                  library()
                  ' go24 is called with no search before it, so the selection is empty.
                  Forms.topForm.go24()
                  Dim f As SearchwithinForm = Forms.SearchwithinForm
                  f.showButton.PerformClick()
                  f.Content.SelectedIndex = 1
                  f.search2Button.PerformClick()
                  f.search2BButton.PerformClick()
                  f.Content.SelectedIndex = 2
                  f.searchclassifierButton.PerformClick()
                  f.Content.SelectedIndex = 3
                  f.relateSearchButton.PerformClick()
                  f.contentText.Text = "apple"
                  f.contentButton.PerformClick()
                  f.removeFolderButton.PerformClick()
                  ' Each of the seven filters refuses in its own wording, in the order they were
                  ' clicked.
                  Assert.Equal({"No Files in current selection", "No Files in current selection. No nested search applicable.",
                                "No Files in current selection. No nested search applicable.", "No Files in Current Selection. ",
                                "No file in Current Selection. ", "No files in Current Selection.", "No files in current selection."},
                               Messages.Skip(Messages.Count - 7))
              End Sub)
    End Sub

    <Fact>
    Public Sub SelectionListJobs()
        RunUI(Sub()
                  library()
                  Dim f As SearchwithinForm = selectAll()
                  ' Display choice 1 shows folder and name, such as red\alpha.txt.
                  f.displayCombo.SelectedIndex = 1
                  Assert.Contains("red\alpha.txt", f.currentFiles.Items.Cast(Of String))
                  f.numFoundButton.PerformClick()
                  Assert.Equal("Number of files in List: 4", Messages.Last())
                  f.sortFoundButton.PerformClick()
                  Assert.Equal("Sorted ... ", Messages.Last())
                  ' The sort follows the displayed text, so the blue folder comes first.
                  Assert.Equal({"blue\delta.txt", "blue\gamma.txt", "red\alpha.txt", "red\beta.txt"}, f.currentFiles.Items.Cast(Of String))
                  f.displayCombo.SelectedIndex = 4
                  f.currentFiles.SelectedIndex = 0
                  click(f.currentFiles)
                  ' Display choice 4 with a click shows ".. " followed by the last 51 characters
                  ' of the entry.
                  Assert.Equal(".. " & Right(f.currentFiles.Items(0), 51), f.messageLabel.Text)
                  pick(f, "alpha.txt", "delta.txt")
                  ' Two picked files are refused for view.
                  f.viewFoundButton.PerformClick()
                  Assert.Equal("Please Select 1 file to view only.", Messages.Last())
                  ' Remove takes out both picked files.
                  f.removeFoundButton.PerformClick()
                  Assert.Equal("beta.txt,gamma.txt", remaining(f))
                  f.viewFoundButton.PerformClick()
                  Assert.Equal("No file selected. ", Messages.Last())
                  f.clearFoundButton.PerformClick()
                  ' Clear reports and empties the selection.
                  Assert.Equal("Cleared ...", Messages.Last())
                  Assert.Equal("", remaining(f))
              End Sub)
    End Sub

    ''' <summary>View hands the file's real path to the desktop opener (xdg-open, here a stand-in on PATH).</summary>
    <Fact>
    Public Sub ViewOpensTheSelectedFile()
        RunUI(Sub()
                  library()
                  Dim f As SearchwithinForm = selectAll()
                  pick(f, "beta.txt")
                  ' Opened runs the click and returns the path the view handed on.
                  Dim file As String = Opened(AddressOf f.viewFoundButton.PerformClick)
                  Assert.True(IO.File.Exists(file), file)
                  ' The path leads to beta's real file, with its original text.
                  Assert.Equal("apple durian", IO.File.ReadAllText(file))
              End Sub)
    End Sub

    <Fact>
    Public Sub SaveAndRetrieveSelectionFolders()
        RunUI(Sub()
                  library()
                  Dim f As SearchwithinForm = selectAll()
                  OnDialog("folderForm") = Sub(d)
                                               Dim x As folderForm = d
                                               x.newFolderText.Text = "mine"
                                               ' CheckBox2 is ticked with a new name, then save is
                                               ' clicked.
                                               x.CheckBox2.Checked = True
                                               x.BeginInvoke(Sub() x.save2Button.PerformClick())
                                           End Sub
                  f.saveButton.PerformClick()
                  Assert.Equal("New Selection Folder Saved.", Messages.Last())
                  ' The saved value is the four docIds joined by commas.
                  Assert.Equal(4, Db("select selection from tSelection where folderName='mine'").Split(","c).Length)
                  ' The new folder is offered in folderCombo at once.
                  Assert.Contains("mine", f.folderCombo.Items.Cast(Of String))
                  f.clearFoundButton.PerformClick()
                  ' Saving an empty selection asks before going on; No stops it.
                  Answers.Enqueue(MsgBoxResult.No)
                  f.saveButton.PerformClick()
                  Assert.Equal("No files in current selection.(You can proceed to erase a saved selection.) Continue?", Messages.Last())
                  OnDialog("folderForm") = Sub(d)
                                               Dim x As folderForm = d
                                               x.folderList.SelectedItem = "mine"
                                               click(x.folderList)
                                               ' The folder is picked and clicked, CheckBox1 is
                                               ' ticked, then retrieve is clicked.
                                               x.CheckBox1.Checked = True
                                               x.BeginInvoke(Sub() x.retrieveButton.PerformClick())
                                           End Sub
                  f.retrieveButton.PerformClick()
                  ' All four files come back into the cleared selection.
                  Assert.StartsWith("Number of Additional files Retrieved: 4", Messages.Last())
                  Assert.Equal("alpha.txt,beta.txt,delta.txt,gamma.txt", remaining(f))
              End Sub)
    End Sub

    <Fact>
    Public Sub DirectoryAndNavigation()
        RunUI(Sub()
                  library()
                  Dim f As SearchwithinForm = selectAll()
                  ' Clicking repeats the directory in a message.
                  click(f.ixnonorDirText)
                  Assert.Equal("Ixnonor File Directory: " & ixnonorFilesDir, Messages.Last())
                  ' Exit goes to the current selection screen with all four files.
                  f.exitButton.PerformClick()
                  Assert.Equal("seeCurrentForm", Forms.topForm.currentForm.Name)
                  Assert.Equal(4, Forms.seeCurrentForm.currentFiles.Items.Count)
                  Forms.topForm.go24()
                  ' acceptExitButton goes to the main menu.
                  Forms.SearchwithinForm.acceptExitButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub
End Class
