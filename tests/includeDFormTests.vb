Imports System.Reflection

''' <summary>includeDForm, the saved sets of target folders: Retrieve/Save of Search My Computer's targets.</summary>
Public Class includeDFormTests

    ''' <summary>
    ''' Creates the folder under Home\IxnonorFiles so that it exists on disk, which Retrieve and
    ''' Update check, and returns its path with a trailing backslash. Target list entries and stored
    ''' includeD values are compared in that form.
    ''' </summary>
    Private Function dirOf(ByVal name As String) As String
        IO.Directory.CreateDirectory(IO.Path.Combine(Home, "IxnonorFiles", name))
        Return IO.Path.Combine(Home, "IxnonorFiles", name) & "\"
    End Function

    ''' <summary>
    ''' Opens Search My Computer through go01 after start and login, then adds the named folders to
    ''' its target list in the order given. Each folder is created on disk first.
    ''' </summary>
    Private Function screen(ByVal ParamArray dirs() As String) As searchMyComputerForm
        StartProgram()
        Login("IXNONOR", "ixnonor")
        Forms.topForm.go01()
        For Each d As String In dirs
            Forms.searchMyComputerForm.targetDirList.Items.Add(dirOf(d))
        Next
        Return Forms.searchMyComputerForm
    End Function

    ''' <summary>
    ''' Each test opens includeDForm through one of the two buttons on Search My Computer and runs
    ''' its steps against that dialog; whatever UseDialog returns is passed straight back.
    ''' </summary>
    Private Function use(ByVal opener As Button, ByVal steps As Action(Of includeDForm)) As Boolean
        Return UseDialog(opener, steps)
    End Function

    ''' <summary>A mouse click on a set's name.</summary>
    Private Sub pick(ByVal list As ListBox, ByVal name As String)
        ' FindStringExact gives -1 when the name is absent, and setting SelectedIndex to -1 clears
        ' the selection, so picking a missing set leaves nothing chosen rather than throwing.
        list.SelectedIndex = list.FindStringExact(name)
        ' OnClick is protected, so it is reached by reflection; this raises the list's Click as a
        ' mouse click would. Setting SelectedIndex alone raises only the selection events.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
    End Sub

    Private Function saveAs(ByVal f As searchMyComputerForm, ByVal name As String) As Boolean
        ' Typing a name and pressing save2Button takes the save-as-new path. Saving over an
        ' existing set goes through existingFolderText and saveButton instead, as the overwrite
        ' test shows.
        Return use(f.saveTargetButton, Sub(d)
            d.newFolderText.Text = name
            d.save2Button.PerformClick()
        End Sub)
    End Function

    Private Function retrieve(ByVal f As searchMyComputerForm, ByVal name As String) As Boolean
        ' When the target list is not empty, retrieving asks a question whose answer decides merge
        ' or replace, so callers queue that answer beforehand.
        Return use(f.retrieveTargetButton, Sub(d)
            pick(d.folderList, name)
            d.retrieveButton.PerformClick()
        End Sub)
    End Function

    Private Function listed(ByVal f As searchMyComputerForm) As String
        ' The trailing backslash is trimmed first because GetFileName of "...\IxnonorFiles\a\" is
        ' empty; without it the result is "a". Entries are joined in list order.
        Return String.Join(",", f.targetDirList.Items.Cast(Of String).Select(Function(p) IO.Path.GetFileName(p.TrimEnd("\"c))))
    End Function

    <Fact>
    Public Sub SavedTargetSetRoundTripsAndMergesOrReplaces()
        RunUI(Sub()
            Dim f As searchMyComputerForm = screen("a", "b")
            saveAs(f, "work")
            Assert.Equal("New Folder Saved", Messages.Last())
            ' A saved set is one includeD string: its trailing-backslash paths in list order,
            ' separated by ChrW(30).
            Assert.Equal(dirOf("a") & ChrW(30) & dirOf("b"), Db("select includeD from tIncludeD where folderName = 'work'"))
            ' With the list emptied, retrieving asks nothing, so no answer is queued here.
            f.targetDirList.Items.Clear()
            retrieve(f, "work")
            Assert.Equal("Target directories Retrived.", Messages.Last())
            Assert.Equal("a,b", listed(f))
            f.targetDirList.Items.RemoveAt(1)
            f.targetDirList.Items.Add(dirOf("c"))
            ' The list is now a,c. Yes merges: a is already present and b is appended, giving
            ' a,c,b.
            Answers.Enqueue(MsgBoxResult.Yes)
            retrieve(f, "work")
            Assert.Equal("a,c,b", listed(f))
            ' No replaces the whole list with the saved set, giving a,b again.
            Answers.Enqueue(MsgBoxResult.No)
            retrieve(f, "work")
            Assert.Equal("a,b", listed(f))
        End Sub)
    End Sub

    <Fact>
    Public Sub SaveOverwritesChosenSetAndRefusesTakenName()
        RunUI(Sub()
            Dim f As searchMyComputerForm = screen("a")
            Answers.Enqueue(MsgBoxResult.Yes)
            use(f.saveTargetButton, Sub(d)
                d.newFolderText.Text = "old"
                d.CheckBox2.Checked = False
                d.save2Button.PerformClick()
                ' "OLD" is refused although only "old" exists, so the name check ignores case.
                d.newFolderText.Text = "OLD"
                d.save2Button.PerformClick()
                Assert.Equal("Folder name already exists", Messages.Last())
                ' Overwriting "default" under the name "old" is refused because another set
                ' already holds that name.
                pick(d.folderList, "default")
                d.existingFolderText.Text = "old"
                d.saveButton.PerformClick()
                Assert.Equal("Folder name already exists", Messages.Last())
                ' Saving over "old" as "new" keeps its row and folderId 2 but renames it and
                ' stores the current targets. The chosen name then becomes mySearchFolderName, and
                ' "default" stays as folderId 1 with an empty includeD.
                pick(d.folderList, "old")
                d.existingFolderText.Text = "new"
                d.saveButton.PerformClick()
            End Sub)
            Assert.Equal("Folder Saved", Messages.Last())
            Assert.Equal("1|default|" & vbLf & "2|new|" & dirOf("a"), Db("select folderId, folderName, includeD from tIncludeD order by folderId"))
            Assert.Equal("new", mySearchFolderName)
        End Sub)
    End Sub

    <Fact>
    Public Sub RenamedSetIsSelectedWhenSavingNext()
        RunUI(Sub()
            ' Read before the rename so the test can show that renaming a set leaves
            ' externalFolderName unchanged.
            Dim other As String = externalFolderName
            Dim f As searchMyComputerForm = screen("a")
            saveAs(f, "work")
            use(f.retrieveTargetButton, Sub(d)
                pick(d.folderList, "work")
                d.newFolderText.Text = "job"
                ' Rename takes the new name from newFolderText and applies it to the set picked in
                ' folderList; "work" was the first saved set, so it has folderId 2.
                d.renameButton.PerformClick()
                d.exitButton.PerformClick()
            End Sub)
            Assert.Equal("job", Db("select folderName from tIncludeD where folderId = 2"))
            Dim selected As String = Nothing
            ' Reopening the save dialog shows the renamed set both as the existing name and as the
            ' selected list item, hence "job/job".
            use(f.saveTargetButton, Sub(d) selected = d.existingFolderText.Text & "/" & CStr(d.folderList.SelectedItem))
            Assert.Equal("job/job", selected)
            Assert.Equal(other, externalFolderName)
        End Sub)
    End Sub

    <Fact>
    Public Sub DeleteNeedsPasswordAndKeepsDefault()
        RunUI(Sub()
            Dim f As searchMyComputerForm = screen("a")
            saveAs(f, "work")
            use(f.retrieveTargetButton, Sub(d)
                ' The default set is refused before the password matters, even with the right one.
                pick(d.folderList, "default")
                d.passwordText.Text = "sure"
                d.deleteButton.PerformClick()
                Assert.Equal("Default folder cannot be deleted", Messages.Last())
                pick(d.folderList, "work")
                d.passwordText.Text = "guess"
                d.deleteButton.PerformClick()
                Assert.Equal("Wrong password. Password is: sure", Messages.Last())
                ' " Sure " is accepted, so the password is compared after trimming and without
                ' regard to case.
                d.passwordText.Text = " Sure "
                d.deleteButton.PerformClick()
                Assert.Equal("Folder deleted ", Messages.Last())
                ' The dialog's list drops the deleted set at once, and the table afterwards holds
                ' only "default".
                Assert.Equal({"default"}, d.folderList.Items.Cast(Of String))
            End Sub)
            Assert.Equal("default", Db("select folderName from tIncludeD"))
        End Sub)
    End Sub

    <Fact>
    Public Sub UpdateDropsFoldersThatNoLongerExist()
        RunUI(Sub()
            ' "gone" exists when the set is saved, so it is stored, then deleted from disk before
            ' retrieving.
            Dim f As searchMyComputerForm = screen("a", "gone", "b")
            saveAs(f, "work")
            IO.Directory.Delete(IO.Path.Combine(Home, "IxnonorFiles", "gone"))
            f.targetDirList.Items.Clear()
            ' Retrieve already skips folders missing on disk, so the list shows a,b while the
            ' stored value still names three folders.
            retrieve(f, "work")
            Assert.Equal("a,b", listed(f))
            ' Update rewrites the stored set without the missing folder and reports how many it
            ' removed, here 1.
            use(f.retrieveTargetButton, Sub(d) d.updateButton.PerformClick())
            Assert.Equal("Updated. Number of invalid directories removed= 1", Messages.Last())
            Assert.Equal(dirOf("a") & ChrW(30) & dirOf("b"), Db("select includeD from tIncludeD where folderId = 2"))
        End Sub)
    End Sub
End Class
