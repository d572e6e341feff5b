Imports Ixnonor.Tests.SearchGenFormTests

''' <summary>
''' Content/ID search over the library of SearchGenFormTests: ids, words in the file
''' content, and Accept into the current selection.
''' </summary>
Public Class searchPropFormTests

    Private Shared Function Id(ByVal fileName As String) As String
        ' Looks up a document's id by file name; Db returns "" when no row matches.
        Return Db("select docId from tIndex where fileName='" & fileName & "'")
    End Function

    Private Shared Function Found(ByVal f As searchPropForm) As String
        ' Names are sorted so the result does not depend on the order of the hits.
        Return String.Join(",", f.candFiles.Items.Cast(Of ClassData.fileClassFileName).Select(Function(d) d.getFileName()).OrderBy(Function(s) s))
    End Function

    <Fact>
    Public Sub IdSearchReturnsThatDocumentAndRefusesAnIdThatIsNotANumber()
        RunUI(Sub()
                  OpenLibrary()
                  Forms.topForm.SearchByIdToolStripMenuItem.PerformClick()
                  Dim f As searchPropForm = Forms.searchPropForm
                  ' The library built by OpenLibrary holds ids 1 to 4.
                  Assert.Equal("Highest ID: 4", f.maxIdLabel.Text)
                  ' Ids may be separated by a comma and a space.
                  f.idText.Text = Id("beta.txt") & ", " & Id("gamma.txt")
                  f.idSearchButton.PerformClick()
                  Assert.Equal("Number of Additional File(s) found=2 Suppressed=0 Out of scope=0 Invalid indices=0 Not in index=0", Messages.Last())
                  Assert.Equal("beta.txt,gamma.txt", Found(f))
                  f.clearButton.PerformClick()
                  f.idText.Text = "2,x3"
                  f.idSearchButton.PerformClick()
                  ' One non-numeric token refuses the whole list, and the message names it.
                  Assert.Equal("ID is not a number: x3", Messages.Last())
                  f.idText.Text = "5"
                  f.idSearchButton.PerformClick()
                  Assert.Equal("ID 5 out of range (1 - 4).", Messages.Last())
                  ' Both refusals leave the list that clearButton emptied.
                  Assert.Equal(0, f.candFiles.Items.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub ContentSearchFindsExactlyTheFilesHoldingTheWords()
        RunUI(Sub()
                  OpenLibrary()
                  Forms.topForm.go23()
                  Dim f As searchPropForm = Forms.searchPropForm
                  ' Two spaces and mixed case; in all-words mode only alpha.txt holds both words.
                  f.contentText.Text = "budget  RIVER"
                  f.contentSearchButton.PerformClick()
                  Assert.Equal("alpha.txt", Found(f))
                  f.clearButton.PerformClick()
                  f.andCheck.Checked = False
                  f.contentSearchButton.PerformClick()
                  ' Any-word mode widens the result to three files.
                  Assert.Equal("alpha.txt,beta.txt,gamma.txt", Found(f))
                  Assert.Equal("Number of Additional File(s) found=3 Out of scope=0 Invalid indices=0", Messages.Last())
                  ' The search is recorded in freeWords as "budget RIVER", with one space between
                  ' the words.
                  Assert.Contains("budget RIVER", freeWords.Items.Cast(Of String))
                  f.contentText.Text = "of"
                  f.contentSearchButton.PerformClick()
                  Assert.Equal("At least 3 characters in each search word required.", Messages.Last())
              End Sub)
    End Sub

    ''' <summary>
    ''' The selection already holds "docs\beta.txt.txt", whose name begins with "docs\beta.txt": an
    ''' accumulating Accept must still add beta.txt.
    ''' </summary>
    <Fact>
    Public Sub AcceptReplacesOrExtendsTheCurrentSelection()
        RunUI(Sub()
                  OpenLibrary()
                  AddFile("docs/beta.txt.txt", "copy")
                  ' After UpdateIxnonor the new file has a tIndex row, so Id can find it.
                  UpdateIxnonor()
                  Forms.topForm.go23()
                  Forms.searchPropForm.idText.Text = Id("beta.txt.txt")
                  Forms.searchPropForm.idSearchButton.PerformClick()
                  ' The first Accept puts beta.txt.txt in the selection and opens seeCurrentForm,
                  ' whose Back returns here.
                  Forms.searchPropForm.acceptFilesButton.PerformClick()
                  Forms.seeCurrentForm.backButton.PerformClick()
                  Dim f As searchPropForm = Forms.searchPropForm
                  f.idText.Text = Id("beta.txt")
                  f.idSearchButton.PerformClick()
                  f.acceptFilesButton.PerformClick()
                  Assert.Equal("seeCurrentForm", Forms.topForm.currentForm.Name)
                  ' The accumulating Accept keeps beta.txt.txt and appends beta.txt after it.
                  Assert.Equal("beta.txt.txt,beta.txt", Selected())
                  Forms.seeCurrentForm.backButton.PerformClick()
                  f = Forms.searchPropForm
                  f.idText.Text = Id("gamma.txt")
                  f.idSearchButton.PerformClick()
                  f.accumulateCheck.Checked = False
                  ' With accumulate cleared, Accept replaces the selection with gamma.txt alone,
                  ' and the viewer shows the same.
                  f.acceptFilesButton.PerformClick()
                  Assert.Equal("gamma.txt", Selected())
                  Assert.Equal("gamma.txt", Shown(Forms.seeCurrentForm.currentFiles))
              End Sub)
    End Sub
End Class
