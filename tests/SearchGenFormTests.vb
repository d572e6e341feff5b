Imports System.Reflection

''' <summary>
''' General search (Search > IXNONOR General Search) over a small indexed library. The shared
''' library and helpers below serve the other search screen tests too.
''' </summary>
Public Class SearchGenFormTests

    ''' <summary>
    ''' Four text files, keywords budget/river/mountain, indexed by Update IXNONOR. beta.txt was last
    ''' written in 2001 and delta.txt is over 128 KB. A scope (tUser.restrictedTo) and a profile
    ''' (tProfile.params) are stored before the login reads them.
    ''' </summary>
    Friend Shared Sub OpenLibrary(Optional ByVal scope As String = "", Optional ByVal params As String = "0,0,100,100")
        ' Tables are written after StartProgram and before Login, because the login reads the
        ' scope and the profile.
        StartProgram()
        Db("insert into tKeywords (keywordId, keyword) values (1,'budget'),(2,'river'),(3,'mountain')")
        ' Both values enter the SQL as text, so callers pass them already in stored form, such as
        ' ",docs\," with a comma around the folder.
        Db("update tUser set restrictedTo='" & scope & "' where userId=1")
        Db("update tProfile set params='" & params & "' where userId=1")
        Login("IXNONOR", "ixnonor")
        ' Paths are relative to the files directory: three files go in docs and one in misc, which
        ' is what the docs and misc scopes select between.
        AddFile("docs/alpha.txt", "Budget report for the river project")
        AddFile("docs/beta.txt", "River survey notes")
        AddFile("docs/gamma.txt", "Budget summary of the mountain trip")
        ' 140000 dots put delta above 128 KB (131072 bytes), the limit the size filters are tried
        ' with.
        AddFile("misc/delta.txt", "Unrelated content about cooking" & New String("."c, 140000))
        ' The time is set before UpdateIxnonor so the index records it. Later changes on disk are
        ' seen only by searches that read the disk.
        IO.File.SetLastWriteTime(IO.Path.Combine(Home, "IxnonorFiles/docs/beta.txt"), New Date(2001, 5, 1))
        ' Indexing comes last, once every file and its time are in place.
        UpdateIxnonor()
    End Sub

    ''' <summary>Raises a control's Click as a mouse click does (a CheckBox also toggles).</summary>
    Friend Shared Sub Click(ByVal c As Control)
        ' OnClick is protected, so it is reached by reflection. Invoke dispatches to the actual
        ' control's override, so a CheckBox or ListBox runs its own click handling.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Raises a control's KeyDown as a key press does.</summary>
    Friend Shared Sub Key(ByVal c As Control, ByVal k As Keys)
        ' The protected OnKeyDown is reached the same way, with the key wrapped in a KeyEventArgs.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    ''' <summary>The items of a list as shown, joined by ",".</summary>
    Friend Shared Function Shown(ByVal list As ListBox) As String
        ' GetItemText gives the text the list displays for each item, not the item object itself.
        Return String.Join(",", list.Items.Cast(Of Object).Select(Function(o) list.GetItemText(o)))
    End Function

    ''' <summary>File names in currentSelection, in its order.</summary>
    Friend Shared Function Selected() As String
        ' Every item must be a ClassData.fileClassFileName, or the cast throws.
        Return String.Join(",", currentSelection.Items.Cast(Of ClassData.fileClassFileName).Select(Function(d) d.getFileName()))
    End Function

    ''' <summary>Names joined by "," in alphabetical order, for results whose order is not the point.</summary>
    Friend Shared Function Sorted(ByVal names As String) As String
        ' Default string order is used, and an empty input gives an empty result.
        Return String.Join(",", names.Split(","c).OrderBy(Function(s) s))
    End Function

    Private Shared Function Search(ByVal keywords As String, ByVal freeWords As String) As SearchGenForm
        ' go21 brings up the general search screen, which Forms.SearchGenForm then holds.
        Forms.topForm.go21()
        Dim f As SearchGenForm = Forms.SearchGenForm
        ' Typing a full keyword puts it at index 0 of the type-ahead list (typing "mount" lists
        ' mountain, then river). Selecting index 0 and clicking therefore adds exactly that
        ' keyword.
        For Each k As String In keywords.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
            f.getKWText.Text = k
            f.keywordBox.SelectedIndex = 0
            Click(f.keywordBox)
        Next
        ' Free words are set after the keywords. Nothing is searched until Run.
        f.freeKeyText.Text = freeWords
        Return f
    End Function

    Private Shared Sub Run(ByVal f As SearchGenForm)
        ' A Yes is queued before the click to answer the question the search asks. The test that
        ' answers No shows that answer leaves both the screen and the selection as they were.
        Answers.Enqueue(MsgBoxResult.Yes)
        f.searchButton.PerformClick()
    End Sub

    <Fact>
    Public Sub KeywordsArePickedByTypeAheadAndShowAndCleared()
        RunUI(Sub()
                  OpenLibrary()
                  Forms.topForm.IXNONORGeneralSearchToolStripMenuItem.PerformClick()
                  Dim f As SearchGenForm = Forms.SearchGenForm
                  ' The type-ahead list shows the keywords from the first match onward, in
                  ' alphabetical order.
                  f.getKWText.Text = "mount"
                  Assert.Equal("mountain,river", Shown(f.keywordBox))
                  f.keywordBox.SelectedIndex = 1
                  ' Index 1 is river, which the click adds.
                  Click(f.keywordBox)
                  ' Show lists every keyword again, which puts budget back at index 0.
                  f.showButton.PerformClick()
                  Assert.Equal("budget,mountain,river", Shown(f.keywordBox))
                  f.keywordBox.SelectedIndex = 0
                  Click(f.keywordBox)
                  f.showButton.PerformClick()
                  ' With nothing selected, Down in the text box moves the list to its first entry.
                  f.keywordBox.SelectedIndex = -1
                  Key(f.getKWText, Keys.Down)
                  Assert.Equal(0, f.keywordBox.SelectedIndex)
                  f.keywordBox.SelectedIndex = 2
                  ' Enter on river, already picked, leaves the words as river then budget, each
                  ' once and in the order picked. They are separated by ";" followed by Chr(30).
                  Key(f.keywordBox, Keys.Enter)
                  Assert.Equal({"river", "budget"}, f.searchWordText.Text.Split({";" & Chr(30)}, StringSplitOptions.None))
                  f.clearKButton.PerformClick()
                  ' Clear empties the picked words.
                  Assert.Equal("", f.searchWordText.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub FreeWordsAreKeptAndOfferedAgain()
        RunUI(Sub()
                  OpenLibrary()
                  Dim f As SearchGenForm = Search("", "survey")
                  ' survey appears only in beta's text and in no file name, so the abstract must
                  ' be searched to find it.
                  f.abstractCheck.Checked = True
                  Run(f)
                  Assert.Equal("beta.txt", Selected())
                  f = Search("", "")
                  ' The first saved free word is survey, from the search above.
                  OnDialog("freeWordsForm") = Sub(d)
                                                  CType(d, freeWordsForm).freeWordsList.SelectedIndex = 0
                                                  CType(d, freeWordsForm).exitButton.PerformClick()
                                              End Sub
                  f.previousButton.PerformClick()
                  Assert.Equal("survey", f.freeKeyText.Text)
                  ' clearfButton empties the free word box.
                  f.clearfButton.PerformClick()
                  Assert.Equal("", f.freeKeyText.Text)
              End Sub)
    End Sub

    ''' <summary>The date pickers' CloseUp never comes under Mono: the dates are typed.</summary>
    <Fact>
    Public Sub TypedDateAndSizeLimitsFilterByIndexOrDiskValues()
        RunUI(Sub()
                  OpenLibrary()
                  ' alpha's time changes on disk after indexing, so the index and the disk now
                  ' disagree about it.
                  IO.File.SetLastWriteTime(IO.Path.Combine(Home, "IxnonorFiles/docs/alpha.txt"), New Date(2002, 1, 1))
                  Dim f As SearchGenForm = Search("", "")
                  Click(f.lMDCheck)
                  Assert.True(f.lMDText2.Enabled)
                  ' Seven digits are refused. A date is typed as eight digits: year, month, day.
                  f.lMDText2.Text = "2010011"
                  f.searchButton.PerformClick()
                  Assert.Equal("Invalid Last modified date.", Messages.Last())
                  f.lMDText2.Text = "20100101"
                  Run(f)
                  ' Without real time the index is read. Only beta is indexed with an old time,
                  ' and alpha's change on disk is not seen.
                  Assert.Equal("beta.txt", Selected())
                  f = Search("", "")
                  Click(f.lMDCheck)
                  f.lMDText2.Text = "20100101"
                  ' Real time reads the disk, where alpha is now old too. With accumulate off, the
                  ' result replaces the list.
                  f.realTimeCheck.Checked = True
                  f.accumulateCheck.Checked = False
                  Run(f)
                  Assert.Equal("alpha.txt,beta.txt", Sorted(Selected()))
                  f = Search("", "")
                  Click(f.sizeCheck)
                  ' The first size choice drops delta, which is over 128 KB, and keeps the three
                  ' small files.
                  f.sizeCombo2.SelectedIndex = 0
                  f.accumulateCheck.Checked = False
                  Run(f)
                  Assert.DoesNotContain("delta.txt", Selected())
                  Assert.Equal(3, currentSelection.Items.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub ResultCapIsSetAndStopsTheSearch()
        RunUI(Sub()
                  ' The fourth params value caps results at 2.
                  OpenLibrary(params:="0,0,100,2")
                  ' budget or river matches three files, one more than the cap.
                  Run(Search("budget,river", ""))
                  Assert.StartsWith("Max. number of", Messages.Last())
                  Assert.Equal(2, currentSelection.Items.Count)
                  Dim f As SearchGenForm = Search("", "")
                  f.maxCombo.SelectedIndex = 1
                  ' The second cap choice is 500.
                  Assert.Equal(500, maxRecord2)
              End Sub)
    End Sub

    <Fact>
    Public Sub KeywordsOrScoresAndAndIntersects()
        RunUI(Sub()
                  OpenLibrary()
                  ' Either keyword is enough, and alpha, which has both, heads the three files.
                  Run(Search("river,budget", ""))
                  Assert.Equal("seeCurrentForm", Forms.topForm.currentForm.Name)
                  Assert.StartsWith("alpha.txt,", Selected())
                  Assert.Equal(3, currentSelection.Items.Count)
                  Dim f As SearchGenForm = Search("river,budget", "")
                  ' Index 1 needs both keywords, and accumulate off drops the earlier three,
                  ' leaving alpha.
                  f.orComboA.SelectedIndex = 1
                  f.accumulateCheck.Checked = False
                  Run(f)
                  Assert.Equal("alpha.txt", Selected())
              End Sub)
    End Sub

    <Fact>
    Public Sub FreeWordsMatchNamePathOrAbstract()
        RunUI(Sub()
                  OpenLibrary()
                  ' misc appears only in delta's folder, yet the default search finds delta by it.
                  Dim f As SearchGenForm = Search("", "misc")
                  f.accumulateCheck.Checked = False
                  Run(f)
                  Assert.Equal("delta.txt", Selected())
                  f = Search("", "misc")
                  ' With pathCheck ticked, the same word finds nothing. searchButton is clicked
                  ' without Run here, so no answer is queued.
                  f.pathCheck.Checked = True
                  f.searchButton.PerformClick()
                  Assert.Equal("No files found.", Messages.Last())
                  f = Search("", "budget river")
                  f.filenameCheck.Checked = False
                  f.abstractCheck.Checked = True
                  ' Abstract only, with index 1 needing both words: alpha's "Budget ... river"
                  ' matches despite the capital letter, while beta and gamma have one word each.
                  f.orCombo.SelectedIndex = 1
                  f.accumulateCheck.Checked = False
                  Run(f)
                  Assert.Equal("alpha.txt", Selected())
                  f = Search("", "survey mountain")
                  f.filenameCheck.Checked = False
                  f.abstractCheck.Checked = True
                  ' The result shows the defaults are back. Either word is enough (survey for
                  ' beta, mountain for gamma), and alpha is kept from before.
                  Run(f)
                  Assert.Equal("alpha.txt,beta.txt,gamma.txt", Sorted(Selected()))
              End Sub)
    End Sub

    <Fact>
    Public Sub SearchKeepsToTheUsersScope()
        RunUI(Sub()
                  OpenLibrary(scope:=",misc\,")
                  ' budget matches alpha and gamma, both outside misc, so only delta, matched by
                  ' the free word "delta", remains.
                  Run(Search("budget", "delta"))
                  Assert.Equal("delta.txt", Selected())
              End Sub)
    End Sub

    <Fact>
    Public Sub SearchRefusesIncompleteCriteria()
        RunUI(Sub()
                  OpenLibrary()
                  Dim f As SearchGenForm = Search("", "")
                  ' Nothing has been entered.
                  f.searchButton.PerformClick()
                  Assert.StartsWith("Please enter Free Search Word", Messages.Last())
                  ' "of" is under three characters.
                  f.freeKeyText.Text = "budget of"
                  f.searchButton.PerformClick()
                  Assert.StartsWith("For free search text, if used, at least 3 characters", Messages.Last())
                  f.freeKeyText.Text = "budget"
                  ' With file name unticked and abstract not ticked, the free word has nowhere to
                  ' be searched.
                  f.filenameCheck.Checked = False
                  f.searchButton.PerformClick()
                  Assert.StartsWith("For free search text, Abstract or/and Filename", Messages.Last())
                  f.freeKeyText.Text = ""
                  ' Size is ticked without choosing a size.
                  Click(f.sizeCheck)
                  f.searchButton.PerformClick()
                  Assert.Equal("File size Not selected.", Messages.Last())
                  ' Each refusal leaves this screen in place with search still usable.
                  Assert.Equal("SearchGenForm", Forms.topForm.currentForm.Name)
                  Assert.True(f.searchButton.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub ResultsReplaceOrAccumulate()
        RunUI(Sub()
                  OpenLibrary()
                  Run(Search("mountain", ""))
                  Run(Search("", "delta"))
                  ' Accumulation keeps gamma and appends delta after it.
                  Assert.Equal("gamma.txt,delta.txt", Selected())
                  Dim f As SearchGenForm = Search("", "beta")
                  f.accumulateCheck.Checked = False
                  ' Answering No leaves the screen and the earlier list untouched.
                  Answers.Enqueue(MsgBoxResult.No)
                  f.searchButton.PerformClick()
                  Assert.Equal("SearchGenForm", Forms.topForm.currentForm.Name)
                  Assert.Equal("gamma.txt,delta.txt", Selected())
                  ' Accumulate is unticked again before the search answered Yes, which then
                  ' replaces the list with beta.
                  f.accumulateCheck.Checked = False
                  Run(f)
                  Assert.Equal("beta.txt", Selected())
              End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsARunningSearch()
        RunUI(Sub()
                  OpenLibrary()
                  Dim f As SearchGenForm = Search("budget,river", "")
                  ' The queued cancel runs while the search is working, after one of the three
                  ' matching files has been added.
                  f.BeginInvoke(Sub() f.cancelSearchButton.PerformClick())
                  Run(f)
                  Assert.StartsWith("Search discontinued.", Messages.Last())
                  Assert.Equal(1, currentSelection.Items.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub ExitGoesToMainMenu()
        RunUI(Sub()
                  OpenLibrary()
                  Search("", "").exitButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub
End Class
