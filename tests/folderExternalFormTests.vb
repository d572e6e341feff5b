Imports System.Reflection

''' <summary>
''' folderExternalForm, the saved selections of external files, opened by the Retrieve and Save
''' buttons of seeExternalForm (callPoint 1) and of Search My Computer (callPoint 0).
''' </summary>
Public Class folderExternalFormTests

    ''' <summary>
    ''' Builds a file path under Home\IxnonorFiles\ext with no trailing separator, which is the form
    ''' the stored selections hold.
    ''' </summary>
    Private Function path(ByVal name As String) As String
        Return IO.Path.Combine(Home, "IxnonorFiles", "ext", name)
    End Function

    ''' <summary>Files a.txt and b.txt in the external selection, seeExternalForm shown from the menu.</summary>
    Private Function screen() As seeExternalForm
        ' The files exist on disk before the program starts, so later retrieves find them until a
        ' test deletes one.
        AddFile("ext/a.txt", "alpha")
        AddFile("ext/b.txt", "beta")
        StartProgram()
        Login("IXNONOR", "ixnonor")
        ' externalSelection is filled before the menu item opens seeExternalForm, whose
        ' currentFiles then shows a.txt and b.txt in this order.
        externalSelection.Items.Add(path("a.txt"))
        externalSelection.Items.Add(path("b.txt"))
        Forms.topForm.ViewCurrentOrRetriveSelectionToolStripMenuItem.PerformClick()
        Return Forms.seeExternalForm
    End Function

    ''' <summary>
    ''' Fixes the dialog type of UseDialog to folderExternalForm. The opener varies because this
    ''' dialog is reached from both seeExternalForm and searchMyComputerForm.
    ''' </summary>
    Private Function use(ByVal opener As Button, ByVal steps As Action(Of folderExternalForm)) As Boolean
        Return UseDialog(opener, steps)
    End Function

    ''' <summary>A mouse click on a selection's name.</summary>
    Private Sub pick(ByVal list As ListBox, ByVal name As String)
        ' Setting SelectedIndex alone raises no Click, so the protected OnClick is invoked by
        ' reflection to run the dialog's Click handlers. An unknown name gives index -1.
        list.SelectedIndex = list.FindStringExact(name)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
    End Sub

    Private Function names(ByVal list As ListBox) As String
        ' File paths here carry no trailing separator, so GetFileName is applied directly.
        Return String.Join(",", list.Items.Cast(Of String).Select(Function(p) IO.Path.GetFileName(p)))
    End Function

    ''' <summary>
    ''' Saves whatever list the opener's form holds as a new selection named by newFolderText.
    ''' </summary>
    Private Function saveAs(ByVal opener As Button, ByVal name As String) As Boolean
        Return use(opener, Sub(d)
            d.newFolderText.Text = name
            d.save2Button.PerformClick()
        End Sub)
    End Function

    ''' <summary>
    ''' Selects the named selection, then presses retrieveButton to load it into the opener's form.
    ''' </summary>
    Private Function retrieve(ByVal opener As Button, ByVal name As String) As Boolean
        Return use(opener, Sub(d)
            pick(d.folderList, name)
            d.retrieveButton.PerformClick()
        End Sub)
    End Function

    <Fact>
    Public Sub SeeExternalListIsSavedAsNewSelectionAndRetrieved()
        RunUI(Sub()
            Dim f As seeExternalForm = screen()
            Assert.True(saveAs(f.saveButton, "docs"))
            Assert.Equal("New Selection Folder Saved.", Messages.Last())
            ' The selection is stored as full paths in list order, joined by ChrW(30).
            Assert.Equal(path("a.txt") & ChrW(30) & path("b.txt"), Db("select selection from tExternalSelection where folderName = 'docs'"))
            ' With a.txt removed, merging (Yes) retrieves one additional file and appends it after
            ' b.txt, giving b.txt,a.txt.
            f.currentFiles.Items.RemoveAt(0)
            Answers.Enqueue(MsgBoxResult.Yes)
            retrieve(f.retriveButton, "docs")
            Assert.Equal("Number of additional files retreived: 1" & vbCrLf & "Number of files not found: 0", Messages.Last())
            Assert.Equal("b.txt,a.txt", names(f.currentFiles))
            ' Replacing (No) restores the saved order a.txt,b.txt.
            Answers.Enqueue(MsgBoxResult.No)
            retrieve(f.retriveButton, "docs")
            Assert.Equal("a.txt,b.txt", names(f.currentFiles))
            ' externalFolderName follows the selection that was last retrieved.
            Assert.Equal("docs", externalFolderName)
        End Sub)
    End Sub

    <Fact>
    Public Sub SearchResultsAreSavedIntoChosenSelectionAndMissingFilesSkipped()
        RunUI(Sub()
            ' Only the files and the login from screen are needed here; the returned form is
            ' ignored.
            screen()
            Forms.topForm.go01()
            Dim f As searchMyComputerForm = Forms.searchMyComputerForm
            f.candFiles.Items.AddRange({path("a.txt"), path("b.txt")})
            ' Saving into the chosen default row under the name "mine" renames row 1 and stores
            ' candFiles in it.
            use(f.saveButton, Sub(d)
                pick(d.folderList, "default")
                d.existingFolderText.Text = "mine"
                d.saveButton.PerformClick()
            End Sub)
            Assert.Equal("Selection Folder Saved", Messages.Last())
            Assert.Equal("mine|" & path("a.txt") & ChrW(30) & path("b.txt"), Db("select folderName, selection from tExternalSelection where folderId = 1"))
            ' With b.txt deleted, retrieve loads only a.txt and counts b.txt as not found.
            IO.File.Delete(path("b.txt"))
            f.candFiles.Items.Clear()
            retrieve(f.retrieveButton, "mine")
            Assert.Equal("Number of additional files retreived: 1" & vbCrLf & "Number of files not found: 1", Messages.Last())
            Assert.Equal("a.txt", names(f.candFiles))
            ' Adding 100 names makes 101, one over the limit of 100. Both the existing-row save
            ' and the new-row save are refused, so the table keeps its single row.
            For i As Integer = 1 To 100
                f.candFiles.Items.Add(path("n" & i & ".txt"))
            Next
            use(f.saveButton, Sub(d)
                d.saveButton.PerformClick()
                Assert.Equal("Sorry, Evaluation Copy has a limit of 100 file names only.", Messages.Last())
                d.newFolderText.Text = "more"
                d.save2Button.PerformClick()
                Assert.Equal("Sorry, Evaluation Copy has a limit of 100 file names only.", Messages.Last())
            End Sub)
            Assert.Equal("1", Db("select count(*) from tExternalSelection"))
        End Sub)
    End Sub

    <Fact>
    Public Sub RenamedSelectionIsSelectedWhenSavingNext()
        RunUI(Sub()
            Dim f As seeExternalForm = screen()
            use(f.retriveButton, Sub(d)
                pick(d.folderList, "default")
                ' "DEFAULT" is refused against "default", so rename compares names without regard
                ' to case.
                d.newFolderText.Text = "DEFAULT"
                d.renameButton.PerformClick()
                Assert.Equal("Selection Folder name already exists", Messages.Last())
                ' Renaming default to "mine" changes its only row, and the next Save dialog opens
                ' with mine typed and selected.
                d.newFolderText.Text = "mine"
                d.renameButton.PerformClick()
            End Sub)
            Dim selected As String = Nothing
            use(f.saveButton, Sub(d)
                selected = d.existingFolderText.Text & "/" & CStr(d.folderList.SelectedItem)
            End Sub)
            Assert.Equal("mine/mine", selected)
            Assert.Equal("mine", Db("select folderName from tExternalSelection"))
        End Sub)
    End Sub

    <Fact>
    Public Sub DeleteNeedsPasswordAndKeepsDefault()
        RunUI(Sub()
            Dim f As seeExternalForm = screen()
            saveAs(f.saveButton, "docs")
            use(f.retriveButton, Sub(d)
                pick(d.folderList, "default")
                ' The default selection is refused before any password is checked, here with none
                ' typed at all.
                d.deleteButton.PerformClick()
                Assert.Equal("Default Selection folder cannot be deleted", Messages.Last())
                pick(d.folderList, "docs")
                d.passwordText.Text = "nope"
                d.deleteButton.PerformClick()
                Assert.Equal("Wrong password. Password is: sure", Messages.Last())
                d.passwordText.Text = "sure"
                d.deleteButton.PerformClick()
                Assert.Equal("Selection Folder deleted ", Messages.Last())
                Assert.Equal({"default"}, d.folderList.Items.Cast(Of String))
            End Sub)
            Assert.Equal("default", Db("select folderName from tExternalSelection"))
        End Sub)
    End Sub

    <Fact>
    Public Sub UpdateDropsMissingFilesFromEverySavedSelection()
        RunUI(Sub()
            Dim f As seeExternalForm = screen()
            saveAs(f.saveButton, "docs")
            ' The same two files are also saved into default, so both rows hold a.txt and b.txt.
            use(f.saveButton, Sub(d)
                pick(d.folderList, "default")
                d.saveButton.PerformClick()
            End Sub)
            IO.File.Delete(path("a.txt"))
            use(f.retriveButton, Sub(d)
                ' Update cleans every saved selection, not just one: a.txt is removed from both
                ' rows, hence a count of 2.
                d.updateButton.PerformClick()
            End Sub)
            Assert.Equal("Updated. Number of Invalid file names removed from all saved folders= 2", Messages.Last())
            ' Db returns one line per row joined by vbLf, and each row is left with b.txt alone.
            Assert.Equal(path("b.txt") & vbLf & path("b.txt"), Db("select selection from tExternalSelection"))
        End Sub)
    End Sub
End Class
