Imports System.Reflection

''' <summary>
''' folderForm, the saved selections of indexed files, opened by the Retrieve and Save buttons of the
''' View Searched Files screen after a general search.
''' </summary>
Public Class folderFormTests

    ''' <summary>Indexes three files and searches the two whose name has "zebra": seeCurrentForm shows them.</summary>
    Private Function screen() As seeCurrentForm
        ' Three files are indexed. The search for "zebra" matches only the two zebra files, and
        ' the Yes answers the question the search raises.
        AddFile("zebra1.txt", "stripes")
        AddFile("zebra2.txt", "stripes")
        AddFile("lion.txt", "mane")
        StartProgram()
        Login("IXNONOR", "ixnonor")
        UpdateIxnonor()
        Forms.topForm.go21()
        Forms.SearchGenForm.freeKeyText.Text = "zebra"
        Answers.Enqueue(MsgBoxResult.Yes)
        Forms.SearchGenForm.searchButton.PerformClick()
        ' The rest of the tests rely on exactly these two documents being in currentSelection
        ' before seeCurrentForm is returned.
        Assert.Equal(2, currentSelection.Items.Count)
        Return Forms.seeCurrentForm
    End Function

    ''' <summary>
    ''' Fixes the dialog type of UseDialog to folderForm; the opener is one of seeCurrentForm's
    ''' buttons.
    ''' </summary>
    Private Function use(ByVal opener As Button, ByVal steps As Action(Of folderForm)) As Boolean
        Return UseDialog(opener, steps)
    End Function

    ''' <summary>A mouse click on a selection's name.</summary>
    Private Sub pick(ByVal list As ListBox, ByVal name As String)
        ' Setting SelectedIndex raises no Click, so the protected OnClick is invoked by reflection
        ' to run the dialog's Click handlers.
        list.SelectedIndex = list.FindStringExact(name)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
    End Sub

    Private Function ids() As String
        ' Joins the docIds of currentSelection with commas, which is the same text tSelection
        ' stores as a selection.
        Return String.Join(",", currentSelection.Items.Cast(Of ClassData.fileClassFileName).Select(Function(d) d.getDocId()))
    End Function

    ''' <summary>
    ''' Saves currentSelection as a new folder named by newFolderText.
    ''' </summary>
    Private Function saveAs(ByVal opener As Button, ByVal name As String) As Boolean
        Return use(opener, Sub(d)
            d.newFolderText.Text = name
            d.save2Button.PerformClick()
        End Sub)
    End Function

    ''' <summary>
    ''' Selects the named folder and presses retrieveButton, which loads its docIds back into
    ''' currentSelection.
    ''' </summary>
    Private Function retrieve(ByVal opener As Button, ByVal name As String) As Boolean
        Return use(opener, Sub(d)
            pick(d.folderList, name)
            d.retrieveButton.PerformClick()
        End Sub)
    End Function

    <Fact>
    Public Sub SelectionIsSavedAsNewFolderAndRetrieved()
        RunUI(Sub()
            Dim f As seeCurrentForm = screen()
            Dim saved As String = ids()
            Assert.True(saveAs(f.saveButton, "zebras"))
            Assert.Equal("New Selection Folder Saved.", Messages.Last())
            Assert.Equal(saved, Db("select selection from tSelection where folderName = 'zebras'"))
            ' clearButton empties the selection, so the retrieve below has to add both documents
            ' back.
            f.clearButton.PerformClick()
            Assert.True(retrieve(f.retrieveButton, "zebras"))
            Assert.Equal("Number of Additional files Retrieved: 2" & vbCrLf & "Number of files Not found or Suppressed: 0", Messages.Last())
            Assert.Equal(saved, ids())
            Assert.Equal(2, f.currentFiles.Items.Count)
            ' ixnonorFolderName follows the folder that was last retrieved.
            Assert.Equal("zebras", ixnonorFolderName)
        End Sub)
    End Sub

    <Fact>
    Public Sub RetrieveMergesOrReplacesAndCountsSuppressedOrMissingFiles()
        RunUI(Sub()
            Dim f As seeCurrentForm = screen()
            Dim saved As String = ids()
            saveAs(f.saveButton, "zebras")
            ' zebra1 is suppressed in the index, and docId 999 (SQL || concatenation) matches no
            ' indexed file.
            Db("update tIndex set suppress = 1 where fileName = 'zebra1.txt'")
            Db("update tSelection set selection = selection || ',999' where folderName = 'zebras'")
            ' Merging (Yes) adds nothing. zebra2 is already listed, while zebra1 (suppressed) and
            ' 999 (missing) count as 2 not found.
            Answers.Enqueue(MsgBoxResult.Yes)
            retrieve(f.retrieveButton, "zebras")
            Assert.Equal("Number of Additional files Retrieved: 0" & vbCrLf & "Number of files Not found or Suppressed: 2", Messages.Last())
            Assert.Equal(saved, ids())
            ' Replacing (No) rebuilds the list from the saved ids. Only zebra2 qualifies, so 1 is
            ' retrieved and 2 are still not found.
            Answers.Enqueue(MsgBoxResult.No)
            retrieve(f.retrieveButton, "zebras")
            Assert.Equal("Number of Additional files Retrieved: 1" & vbCrLf & "Number of files Not found or Suppressed: 2", Messages.Last())
            Assert.Equal(Db("select docId from tIndex where fileName = 'zebra2.txt'"), ids())
        End Sub)
    End Sub

    <Fact>
    Public Sub SaveIntoChosenFolderTakesTheTypedNameWithinLimits()
        RunUI(Sub()
            Dim f As seeCurrentForm = screen()
            use(f.saveButton, Sub(d)
                d.newFolderText.Text = "other"
                ' With CheckBox2 cleared, "other" becomes row 2 holding the current ids.
                d.CheckBox2.Checked = False
                d.save2Button.PerformClick()
                ' 41 characters are refused, so 40 is the longest name accepted.
                d.newFolderText.Text = New String("x"c, 41)
                d.save2Button.PerformClick()
                Assert.Equal("Max. 40 chars only ", Messages.Last())
                pick(d.folderList, "default")
                d.existingFolderText.Text = "OTHER"
                d.saveButton.PerformClick()
                Assert.Equal("Selection Folder name already exists.", Messages.Last())
                ' The length limit also holds when saving into an existing folder, whose message
                ' differs only by its ending.
                d.existingFolderText.Text = New String("x"c, 41)
                d.saveButton.PerformClick()
                Assert.Equal("Max. 40 chars only.", Messages.Last())
                ' Saving into default under "zebras" renames row 1, so both rows end up holding
                ' the same ids.
                d.existingFolderText.Text = "zebras"
                d.saveButton.PerformClick()
            End Sub)
            Assert.Equal("Selection Folder Saved.", Messages.Last())
            Assert.Equal("1|zebras|" & ids() & vbLf & "2|other|" & ids(), Db("select folderId, folderName, selection from tSelection order by folderId"))
        End Sub)
    End Sub

    <Fact>
    Public Sub RenamedFolderIsSelectedWhenSavingNext()
        RunUI(Sub()
            ' Taken before any folder work, so the test can show that renaming a folderForm folder
            ' leaves externalFolderName unchanged.
            Dim other As String = externalFolderName
            Dim f As seeCurrentForm = screen()
            saveAs(f.saveButton, "zebras")
            use(f.retrieveButton, Sub(d)
                pick(d.folderList, "zebras")
                d.newFolderText.Text = "stripes"
                d.renameButton.PerformClick()
            End Sub)
            ' The renamed folder keeps folderId 2, because default holds 1.
            Assert.Equal("stripes", Db("select folderName from tSelection where folderId = 2"))
            Dim selected As String = Nothing
            use(f.saveButton, Sub(d)
                selected = d.existingFolderText.Text & "/" & CStr(d.folderList.SelectedItem)
            End Sub)
            Assert.Equal("stripes/stripes", selected)
            Assert.Equal(other, externalFolderName)
        End Sub)
    End Sub

    <Fact>
    Public Sub DeleteNeedsPasswordAndKeepsDefault()
        RunUI(Sub()
            Dim f As seeCurrentForm = screen()
            saveAs(f.saveButton, "zebras")
            use(f.retrieveButton, Sub(d)
                pick(d.folderList, "default")
                d.deleteButton.PerformClick()
                Assert.Equal("Default Selection folder cannot be deleted", Messages.Last())
                pick(d.folderList, "zebras")
                ' With no password typed the delete is refused; the differently cased "Sure" below
                ' is accepted.
                d.deleteButton.PerformClick()
                Assert.Equal("Password Incorrect. Password is: sure", Messages.Last())
                d.passwordText.Text = "Sure"
                d.deleteButton.PerformClick()
                Assert.Equal("Selection Folder deleted ", Messages.Last())
                Assert.Equal({"default"}, d.folderList.Items.Cast(Of String))
            End Sub)
            Assert.Equal("default", Db("select folderName from tSelection"))
        End Sub)
    End Sub
End Class
