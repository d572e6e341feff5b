Imports Ixnonor.Tests.SearchGenFormTests

''' <summary>
''' Classifier search (Search > Search by Classifier) over the library of SearchGenFormTests, with a
''' classifier of each type: Category (single), Topic (multiple), Pages (numeric range).
''' </summary>
Public Class SearchCFormTests

    ''' <summary>
    ''' alpha: Report, Water+Money, 12 pages. beta: Notes, Water, 4. gamma: Report, Money+Hills, 30.
    ''' delta: not classified. Opens the search screen from the menu.
    ''' </summary>
    Friend Shared Function OpenClassified(Optional ByVal scope As String = "", Optional ByVal params As String = "0,0,100,100") As searchCForm
        ' Only classifiers 2 and 3 are added here, and table1 below takes Category's values
        ' without Category being inserted. The Topic list on screen (Not Classified, Others,
        ' Water, Money, Hills) puts each Topic id at the same list index, so Water is 2, Money 3
        ' and Hills 4.
        Db("insert into tableNames values (2,'table2','Topic',1,0,'index2',2),(3,'table3','Pages',2,0,'index3',3)")
        ' Report and Notes take ids 2 and 3, and the Category combo shows them at those same
        ' indexes, which is why SelectedIndex = 2 later finds the Report files alpha and gamma.
        Db("insert into table1 values (2,'Report',2,0),(3,'Notes',3,0)")
        Db("insert into table2 values (2,'Water',2,0),(3,'Money',3,0),(4,'Hills',4,0)")
        ' The value tables are filled before OpenLibrary starts the program and logs in. The
        ' tIndex rows are classified only after it, because they are created when OpenLibrary
        ' indexes the four files.
        OpenLibrary(scope, params)
        ' Multiple values are stored as ids with a comma on both ends, so Water and Money is
        ' ',2,3,' and beta's single Water is ',2,'. The range value is a plain number held as
        ' text.
        Db("update tIndex set index1='2', index2=',2,3,', index3='12' where fileName='alpha.txt'")
        Db("update tIndex set index1='3', index2=',2,', index3='4' where fileName='beta.txt'")
        Db("update tIndex set index1='2', index2=',3,4,', index3='30' where fileName='gamma.txt'")
        ' The screen is opened through the menu item a user would click, and Forms.searchCForm
        ' then holds the instance it showed.
        Forms.topForm.SearchByCToolStripMenuItem.PerformClick()
        Return Forms.searchCForm
    End Function

    ''' <summary>A control of the classifier panel, by the name initialiseLabelsSub gives it.</summary>
    Private Shared Function Row(ByVal f As searchCForm, ByVal name As String) As Control
        ' ControlCollection matches names without regard to case, so callers can write "value1"
        ' and "Value2" alike. A name the panel lacks gives Nothing.
        Return f.classifyPanel.Controls(name)
    End Function

    ''' <summary>Ticks or unticks classifier i as a click does.</summary>
    Private Shared Sub Tick(ByVal f As searchCForm, ByVal i As Integer)
        ' The click goes through Click, so the check box toggles. A second Tick on the same number
        ' unticks it, which is how the tests move from one classifier to the next.
        Click(Row(f, "CheckBoxA" & i))
    End Sub

    ''' <summary>Selects these values of the multiple classifier Topic, and only these.</summary>
    Private Shared Sub Pick(ByVal f As searchCForm, ByVal ParamArray values() As Integer)
        ' The list indexes are the Topic ids, so Pick(f, 2, 4) means Water and Hills.
        Dim list As ListBox = Row(f, "Value2")
        ' Clearing first makes the final selection exactly the given values. With no values at all
        ' the list ends with nothing selected, which the refusal test uses.
        list.ClearSelected()
        For Each v As Integer In values
            list.SetSelected(v, True)
        Next
    End Sub

    <Fact>
    Public Sub PanelHasARowPerClassifierEnabledByItsTickAndReset()
        RunUI(Sub()
                  Dim f As searchCForm = OpenClassified()
                  ' The captions come in classifier order, 1 to 3, and carry the classifier names.
                  Assert.Equal({"Category", "Topic", "Pages"}, {1, 2, 3}.Select(Function(i) Row(f, "CheckBoxA" & i).Text))
                  ' The single Category is edited with a ComboBox, unlike the list of the multiple
                  ' Topic.
                  Assert.IsType(Of ComboBox)(Row(f, "value1"))
                  ' The Topic list holds Not Classified and Others before the table2 values, in id
                  ' order.
                  Assert.Equal("Not Classified,Others,Water,Money,Hills", Shown(Row(f, "Value2")))
                  ' Pages, a range, gets a second box Value23 for the upper bound beside Value3
                  ' for the lower one.
                  Assert.IsType(Of TextBox)(Row(f, "Value23"))
                  Tick(f, 2)
                  Tick(f, 3)
                  ' Ticking Topic enables its whole row: the list, its "+" button and its and/or
                  ' combo.
                  Assert.True(Row(f, "Value2").Enabled And Row(f, "EButton2").Enabled And Row(f, "orCombo2").Enabled)
                  Assert.True(Row(f, "Value3").Enabled And Row(f, "Value23").Enabled)
                  ' Category was not ticked, so its combo stays disabled while the other rows
                  ' change.
                  Assert.False(Row(f, "value1").Enabled)
                  Pick(f, 2, 4)
                  Row(f, "Value3").Text = "5"
                  ' Values are set on both rows first, so that reset has something to undo.
                  f.resButton.PerformClick()
                  ' Reset unticks Topic and disables both the Topic and Pages inputs.
                  Assert.False(CType(Row(f, "CheckBoxA2"), CheckBox).Checked Or Row(f, "Value2").Enabled Or Row(f, "Value3").Enabled)
                  ' The Topic selection returns to index 0, Not Classified, not to an empty
                  ' selection.
                  Assert.Equal({0}, CType(Row(f, "Value2"), ListBox).SelectedIndices.Cast(Of Integer))
                  Assert.Equal("", Row(f, "Value3").Text)
              End Sub)
    End Sub

    ''' <summary>expandListForm: the "+" of a multiple classifier edits its selection.</summary>
    <Fact>
    Public Sub ExpandListCopiesAChangedSelectionBack()
        RunUI(Sub()
                  Dim f As searchCForm = OpenClassified()
                  Tick(f, 2)
                  ' Water, index 2, is selected before the "+" is clicked, so the dialog's
                  ' starting selection can be checked.
                  Pick(f, 2)
                  Dim shownTitle As String = ""
                  Dim shownSelection As String = ""
                  ' The handler runs when expandListForm is shown. It records what the dialog was
                  ' given, then answers it, and the recorded values are checked only after the "+"
                  ' click returns.
                  OnDialog("expandListForm") = Sub(d)
                                                   Dim e As expandListForm = d
                                                   shownTitle = e.Text
                                                   ' Recorded as list indexes joined by commas, so "2"
                                                   ' below means the dialog opened on Water alone.
                                                   shownSelection = String.Join(",", e.valueList.SelectedIndices.Cast(Of Integer))
                                                   e.valueList.ClearSelected()
                                                   ' Money and Hills, ids 3 and 4, replace Water before
                                                   ' OK.
                                                   e.valueList.SetSelected(3, True)
                                                   e.valueList.SetSelected(4, True)
                                                   e.okButton.PerformClick()
                                               End Sub
                  CType(Row(f, "EButton2"), Button).PerformClick()
                  Assert.Equal("Topic", shownTitle)
                  Assert.Equal("2", shownSelection)
                  ' OK copied the dialog's new selection back into the panel in place of Water.
                  Assert.Equal({3, 4}, CType(Row(f, "Value2"), ListBox).SelectedIndices.Cast(Of Integer))
                  ' This time the dialog's selection is cleared and the dialog is left by exit,
                  ' not OK.
                  OnDialog("expandListForm") = Sub(d)
                                                   CType(d, expandListForm).valueList.ClearSelected()
                                                   CType(d, expandListForm).exitButton.PerformClick()
                                               End Sub
                  CType(Row(f, "EButton2"), Button).PerformClick()
                  ' After exit the earlier {3, 4} is unchanged, so edits made in the dialog are
                  ' dropped unless OK is used.
                  Assert.Equal({3, 4}, CType(Row(f, "Value2"), ListBox).SelectedIndices.Cast(Of Integer))
              End Sub)
    End Sub

    <Fact>
    Public Sub SingleMultipleAndRangeSearchesAddTheClassifiedFiles()
        RunUI(Sub()
                  Dim f As searchCForm = OpenClassified()
                  Tick(f, 1)
                  ' Index 2 of the Category combo is Report, id 2, which alpha and gamma carry.
                  CType(Row(f, "value1"), ComboBox).SelectedIndex = 2
                  f.searchButton.PerformClick()
                  ' Both Report files are new to the empty selection, and neither is suppressed or
                  ' missing on disk, so the counts are 2, 0 and 0.
                  Assert.Equal("Number of Additional File(s) found=2 Suppressed=0 Invalid indices=0", Messages.Last())
                  Assert.Equal("alpha.txt,gamma.txt", Sorted(Selected()))
                  ' The screen list shows the same names in the same order as currentSelection.
                  Assert.Equal(Selected(), Shown(f.currentFiles))
                  ' Category is unticked and Topic ticked, so only the multiple classifier takes
                  ' part in the next search.
                  Tick(f, 1)
                  Tick(f, 2)
                  ' Water or Hills matches alpha and beta (Water) and gamma (Hills). The search
                  ' adds to the list, and alpha and gamma are already in it, so only beta counts
                  ' as found.
                  Pick(f, 2, 4)
                  f.searchButton.PerformClick()
                  Assert.Equal("alpha.txt,beta.txt,gamma.txt", Sorted(Selected()))
                  Assert.EndsWith("found=1 Suppressed=0 Invalid indices=0", Messages.Last())
                  f.clearFoundButton.PerformClick()
                  ' Index 1 of the and/or combo needs every picked value. Of Water and Money only
                  ' alpha has both, while beta (Water) and gamma (Money) each have one.
                  CType(Row(f, "orCombo2"), ComboBox).SelectedIndex = 1
                  Pick(f, 2, 3)
                  f.searchButton.PerformClick()
                  Assert.Equal("alpha.txt", Selected())
                  f.clearFoundButton.PerformClick()
                  ' Topic is switched off and Pages on, starting again from an empty list.
                  Tick(f, 2)
                  Tick(f, 3)
                  ' The bounds 2.5 and 12 take beta (4) and alpha (12) but not gamma (30), so the
                  ' upper bound counts as inside. The spaces around 2.5 and its decimal point are
                  ' accepted.
                  Row(f, "Value3").Text = " 2.5 "
                  Row(f, "Value23").Text = "12"
                  f.searchButton.PerformClick()
                  Assert.Equal("alpha.txt,beta.txt", Sorted(Selected()))
                  ' The search writes the trimmed lower bound back into its box.
                  Assert.Equal("2.5", Row(f, "Value3").Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub SearchRefusesMissingOrWrongCriteria()
        RunUI(Sub()
                  Dim f As searchCForm = OpenClassified()
                  ' No classifier is ticked yet.
                  f.searchButton.PerformClick()
                  Assert.Equal("At least one relevant classifier needed.", Messages.Last())
                  Tick(f, 2)
                  ' Pick with no values clears the Topic list, leaving a ticked classifier with no
                  ' value at all.
                  Pick(f)
                  f.searchButton.PerformClick()
                  Assert.Equal("Please select value for classifier:2: Topic", Messages.Last())
                  ' Topic is switched off and Pages on, with only the upper bound filled.
                  Tick(f, 2)
                  Tick(f, 3)
                  Row(f, "Value23").Text = "5"
                  f.searchButton.PerformClick()
                  Assert.Equal("Range values empty for classifier:3: Pages", Messages.Last())
                  ' A bound that is not a number is refused before the two bounds are compared.
                  Row(f, "Value3").Text = "x"
                  f.searchButton.PerformClick()
                  Assert.Equal("Not numeric values detected for classifier:3: Pages", Messages.Last())
                  ' A lower bound of 20 against an upper bound of 5 makes the range reversed.
                  Row(f, "Value3").Text = "20"
                  f.searchButton.PerformClick()
                  Assert.Equal("Error in Range (1st number > 2nd number) detected for classifier:3: Pages", Messages.Last())
                  ' Every refusal came before any file was added, and the search button is left
                  ' usable.
                  Assert.Equal(0, currentSelection.Items.Count)
                  Assert.True(f.searchButton.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub SearchSkipsSuppressedMissingOutOfScopeAndListedFiles()
        RunUI(Sub()
                  ' The scope ",docs\," keeps the user to the docs folder, which puts delta, in
                  ' misc, outside it.
                  Dim f As searchCForm = OpenClassified(scope:=",docs\,")
                  ' This is set after OpenLibrary, once alpha's index row exists.
                  Db("update tIndex set suppress=1 where fileName='alpha.txt'")
                  ' gamma keeps its index row, but its file is gone from disk.
                  IO.File.Delete(IO.Path.Combine(Home, "IxnonorFiles/docs/gamma.txt"))
                  Tick(f, 1)
                  ' The Category indexes are tried in this order: Report (alpha suppressed, gamma
                  ' missing), Notes (beta), Not Classified (only delta, which is out of scope),
                  ' then Notes again once beta is listed. The four messages checked below follow
                  ' the same order.
                  For Each i As Integer In {2, 3, 0, 3}
                      CType(Row(f, "value1"), ComboBox).SelectedIndex = i
                      f.searchButton.PerformClick()
                  Next
                  ' gamma, present in the index but not on disk, counts as one invalid index.
                  ' Suppressed alpha adds to none of the three counts.
                  Assert.Equal("Number of Additional File(s) found=0 Suppressed=0 Invalid indices=1", Messages(Messages.Count - 4))
                  Assert.EndsWith("found=1 Suppressed=0 Invalid indices=0", Messages(Messages.Count - 3))
                  Assert.EndsWith("found=0 Suppressed=0 Invalid indices=0", Messages(Messages.Count - 2))
                  ' The second Notes search finds beta already listed and adds nothing.
                  Assert.EndsWith("found=0 Suppressed=0 Invalid indices=0", Messages.Last())
                  ' Only beta got through all four searches.
                  Assert.Equal("beta.txt", Selected())
              End Sub)
    End Sub

    ''' <summary>
    ''' The cap counts the whole list. Cancel is served every 500 rows read, so 600 index rows of
    ''' files no longer on disk are put behind the two hits.
    ''' </summary>
    <Fact>
    Public Sub CapStopsTheSearchAndCancelEndsIt()
        RunUI(Sub()
                  ' The fourth value of the profile params sets the cap at 2, as the message below
                  ' confirms.
                  Dim f As searchCForm = OpenClassified(params:="0,0,100,2")
                  Tick(f, 2)
                  Pick(f, 2, 4)
                  ' Water or Hills matches three files, so the cap stops the search after two.
                  f.searchButton.PerformClick()
                  Assert.StartsWith("Max. number of 2 reached.", Messages.Last())
                  Assert.Equal(2, f.currentFiles.Items.Count)
                  f.clearFoundButton.PerformClick()
                  ' The second maxCombo choice raises the cap to 500.
                  f.maxCombo.SelectedIndex = 1
                  Assert.Equal(500, maxRecord2)
                  ' The recursive query counts from 5 to 604, giving 600 rows. Each row is tagged
                  ' Water (',2,') and names a file that was never written to disk.
                  Db("with recursive n(i) as (select 5 union all select i+1 from n where i<604) insert into tIndex (docId, fileFullName, fileName, indexedDate, index2) select i, 'gone\f' || i || '.txt', 'f' || i || '.txt', 1, ',2,' from n")
                  ' BeginInvoke queues the cancel click, so it runs only while the search, already
                  ' under way, lets queued work through. A direct click here would come before the
                  ' search even starts.
                  f.BeginInvoke(Sub() f.cancelSearchButton.PerformClick())
                  f.searchButton.PerformClick()
                  Assert.StartsWith("Search discontinued.", Messages.Last())
                  ' The three real files matching Water or Hills stay listed. A cancelled search
                  ' keeps what it had added, and the rows without a file on disk add nothing.
                  Assert.Equal(3, f.currentFiles.Items.Count)
                  ' Once stopped, search can be run again and cancel is switched off.
                  Assert.True(f.searchButton.Enabled)
                  Assert.False(f.cancelSearchButton.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub SelectionListShowsCountsClearsRemovesAndSortsInStep()
        RunUI(Sub()
                  Dim f As searchCForm = OpenClassified()
                  Tick(f, 2)
                  Pick(f, 2, 4)
                  f.searchButton.PerformClick()
                  ' Display choice 2 shows each entry as "docId: fileName", built from the
                  ' selection entry at the same position.
                  f.displayCombo.SelectedIndex = 2
                  Assert.Equal(currentSelection.Items.Cast(Of ClassData.fileClassFileName).Select(Function(d) d.getDocId() & ": " & d.getFileName()), f.currentFiles.Items.Cast(Of String))
                  f.numFoundButton.PerformClick()
                  Assert.Equal("Number of files in List: 3", Messages.Last())
                  f.sortFoundButton.PerformClick()
                  Assert.Equal("Sorted ... ", Messages.Last())
                  ' After the sort, the list is in ascending docId order.
                  Assert.Equal(f.currentFiles.Items.Cast(Of String).OrderBy(Function(s) CInt(s.Split(":"c)(0))), f.currentFiles.Items.Cast(Of String))
                  f.currentFiles.SelectedIndex = 0
                  ' Removing the first entry takes it out of both lists, which stay parallel.
                  f.removeFoundButton.PerformClick()
                  Assert.Equal(currentSelection.Items.Cast(Of ClassData.fileClassFileName).Select(Function(d) d.getDocId() & ": " & d.getFileName()), f.currentFiles.Items.Cast(Of String))
                  Assert.Equal(2, currentSelection.Items.Count)
                  ' With display choice 4, clicking an entry puts ".. " followed by that entry's
                  ' last 51 characters into the message label.
                  f.displayCombo.SelectedIndex = 4
                  f.currentFiles.SelectedIndex = 0
                  Click(f.currentFiles)
                  Assert.Equal(".. " & Right(f.currentFiles.Items(0), 51), f.messageLabel.Text)
                  f.clearFoundButton.PerformClick()
                  ' Clear empties the selection and the screen list together.
                  Assert.Equal(0, currentSelection.Items.Count + f.currentFiles.Items.Count)
              End Sub)
    End Sub

    ''' <summary>
    ''' The dialog's buttons are clicked after the answering timer's tick, which must be free to
    ''' answer the message boxes they show.
    ''' </summary>
    <Fact>
    Public Sub SelectionIsSavedAndRetrievedThroughAFolder()
        RunUI(Sub()
                  Dim f As searchCForm = OpenClassified()
                  Tick(f, 1)
                  CType(Row(f, "value1"), ComboBox).SelectedIndex = 2
                  f.searchButton.PerformClick()
                  ' The dialog is given a new folder name and CheckBox2 is ticked, then save is
                  ' clicked.
                  OnDialog("folderForm") = Sub(d)
                                               Dim ff As folderForm = d
                                               ff.newFolderText.Text = "reports"
                                               ff.CheckBox2.Checked = True
                                               ff.BeginInvoke(Sub() ff.save2Button.PerformClick())
                                           End Sub
                  f.saveButton.PerformClick()
                  Assert.Equal("New Selection Folder Saved.", Messages.Last())
                  ' The stored selection is read straight from tSelection, to compare with the
                  ' result of retrieving it.
                  Dim ids As String = Db("select selection from tSelection where folderName='reports'")
                  ' Clearing first makes every retrieved file count as additional.
                  f.clearFoundButton.PerformClick()
                  OnDialog("folderForm") = Sub(d)
                                               Dim ff As folderForm = d
                                               ' The folder is chosen in the list and clicked, then
                                               ' CheckBox1 is ticked before retrieve.
                                               ff.folderList.SelectedIndex = ff.folderList.FindStringExact("reports")
                                               Click(ff.folderList)
                                               ff.CheckBox1.Checked = True
                                               ff.BeginInvoke(Sub() ff.retrieveButton.PerformClick())
                                           End Sub
                  f.retrieveButton.PerformClick()
                  Assert.StartsWith("Number of Additional files Retrieved: 2", Messages.Last())
                  Assert.Equal("alpha.txt,gamma.txt", Sorted(Shown(f.currentFiles)))
                  ' The stored value is the docIds joined by commas in list order, and retrieval
                  ' restores them in that same order.
                  Assert.Equal(ids, String.Join(",", currentSelection.Items.Cast(Of ClassData.fileClassFileName).Select(Function(d) d.getDocId())))
              End Sub)
    End Sub

    ''' <summary>The opener itself (xdg-open) is checked by hand, not here.</summary>
    <Fact>
    Public Sub ViewNeedsExactlyOneSelectedFile()
        RunUI(Sub()
                  Dim f As searchCForm = OpenClassified()
                  Tick(f, 1)
                  CType(Row(f, "value1"), ComboBox).SelectedIndex = 2
                  f.searchButton.PerformClick()
                  ' No entry is selected in the list after the search.
                  f.viewFoundButton.PerformClick()
                  Assert.Equal("No file selected. ", Messages.Last())
                  ' Two selected entries are refused just as none is, so the opener is never
                  ' reached in this test.
                  f.currentFiles.SetSelected(0, True)
                  f.currentFiles.SetSelected(1, True)
                  f.viewFoundButton.PerformClick()
                  Assert.Equal("Please Select 1 file to view only.", Messages.Last())
              End Sub)
    End Sub

    <Fact>
    Public Sub DirectoryIsShown()
        RunUI(Sub()
                  Dim f As searchCForm = OpenClassified()
                  ' The text box holds the files directory, and clicking it repeats the directory
                  ' in a message.
                  Assert.Equal(ixnonorFilesDir, f.ixnonorDirText.Text)
                  Click(f.ixnonorDirText)
                  Assert.Equal("Ixnonor File Directory: " & ixnonorFilesDir, Messages.Last())
              End Sub)
    End Sub

    <Fact>
    Public Sub ViewAllShowsTheSelectionAndExitGoesToMainMenu()
        RunUI(Sub()
                  Dim f As searchCForm = OpenClassified()
                  Tick(f, 1)
                  CType(Row(f, "value1"), ComboBox).SelectedIndex = 2
                  f.searchButton.PerformClick()
                  ' exitButton leads to the current selection screen, which carries the two files
                  ' found.
                  f.exitButton.PerformClick()
                  Assert.Equal("seeCurrentForm", Forms.topForm.currentForm.Name)
                  Assert.Equal("alpha.txt,gamma.txt", Sorted(Shown(Forms.seeCurrentForm.currentFiles)))
                  ' The classifier screen is reopened, and its acceptExitButton goes to the main
                  ' menu instead.
                  Forms.topForm.SearchByCToolStripMenuItem.PerformClick()
                  Forms.searchCForm.acceptExitButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub
End Class
