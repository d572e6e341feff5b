''' <summary>Maintain > Specify Directories (editDirectoryForm).</summary>
Public Class editDirectoryFormTests

    ''' <summary>
    ''' Each test here starts the program, logs in as IXNONOR and calls topForm.go45, after which
    ''' Forms.editDirectoryForm holds the screen under test. IXNONOR is the user with userId 1: the
    ''' second test writes that row and finds its entries listed.
    ''' </summary>
    Private Sub openDirectories()
        StartProgram()
        Login("IXNONOR", "ixnonor")
        Forms.topForm.go45()
    End Sub

    ''' <summary>
    ''' Joins the restricted list's items with commas. An empty list gives "", and three entries
    ''' give, for example, "Gone1\,Reports\,Gone2\". The value stored in tUser wraps the same text
    ''' in one more leading and trailing comma.
    ''' </summary>
    Private Function listed() As String
        Return String.Join(",", Forms.editDirectoryForm.restrictedList.Items.Cast(Of Object))
    End Function

    ''' <summary>
    ''' Two users keep separate lists: bob (userId 2, inserted here) and the logged-in user (userId
    ''' 1). Picking a subfolder and then its parent leaves only the parent, and one save writes both
    ''' users' lists.
    ''' </summary>
    <Fact>
    Public Sub ChosenSubfoldersBecomeEachUsersScopeOnSave()
        RunUI(Sub()
                  AddFile("Reports/Sub/a.txt", "a")
                  AddFile("Old/b.txt", "b")
                  Db("insert into tUser (userId, loginId, passwordx, userType) values (2, 'bob', 'x', 2)")
                  openDirectories()
                  With Forms.editDirectoryForm
                      Dim root As TreeNode = .IxnonorTreeView.Nodes(0)
                      ' Reports was added before Old, yet the root's children are expected in the
                      ' order Old, Reports.
                      Assert.Equal({"Old", "Reports"}, root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
                      root.Expand()
                      Dim reports As TreeNode = root.Nodes(1)
                      Assert.Equal("Sub", reports.Nodes(0).Text)
                      .IxnonorTreeView.SelectedNode = root
                      .selectButton.PerformClick()
                      ' The root itself is refused with a message.
                      Assert.Equal("Top Directory cannot be selected. It is by default selected.", Messages.Last())
                      ' On opening, the combo shows bob, and the switch back to index 0 below
                      ' brings bob's list again.
                      Assert.Equal("bob", .loginIDCombo.Text)
                      .IxnonorTreeView.SelectedNode = root.Nodes(0)
                      .selectButton.PerformClick()
                      ' Index 1 is the logged-in user, whose list is empty. The Old\ entry picked
                      ' a moment ago stays with bob.
                      .loginIDCombo.SelectedIndex = 1
                      Assert.Equal("", listed())
                      .IxnonorTreeView.SelectedNode = reports.Nodes(0)
                      .selectButton.PerformClick()
                      ' Entries are paths relative to the library root, each ending in a
                      ' backslash.
                      Assert.Equal("Reports\Sub\", listed())
                      .IxnonorTreeView.SelectedNode = reports
                      .selectButton.PerformClick()
                      ' The first click on Reports, the parent of the listed Reports\Sub\, brings
                      ' a warning.
                      Assert.StartsWith("Selected directory is a parent directory", Messages.Last())
                      .selectButton.PerformClick()
                      ' After the second click the list holds Reports\ alone, in place of its
                      ' subfolder rather than next to it.
                      Assert.Equal("Reports\", listed())
                      .saveButton.PerformClick()
                      Assert.Equal("Saved .. Restriction ....", Messages.Last())
                      .loginIDCombo.SelectedIndex = 0
                      ' bob's Old\ was kept across the user switch and saved together with the
                      ' other list.
                      Assert.Equal("Old\", listed())
                  End With
                  ' Ordering by userId descending puts bob (2) before user 1, so the text reads
                  ' ",Old\," then ",Reports\,". Each stored value is the comma-joined list wrapped
                  ' in commas.
                  Assert.Equal(",Old\,|,Reports\,", Db("select group_concat(restrictedTo, '|') from (select restrictedTo from tUser order by userId desc)"))
                  ' The restrictedTo field of the running program takes the logged-in user's new
                  ' value as well.
                  Assert.Equal(",Reports\,", restrictedTo)
              End Sub)
    End Sub

    <Fact>
    Public Sub UpdateRemovesEveryMissingFolderInOneClick()
        RunUI(Sub()
                  AddFile("Reports/a.txt", "a")
                  ' The stored value names two folders that do not exist and one that does.
                  Db("update tUser set restrictedTo = ',Gone1\,Reports\,Gone2\,' where userId = 1")
                  openDirectories()
                  With Forms.editDirectoryForm
                      ' On load, the wrapping commas are dropped and each entry becomes one list
                      ' item, in stored order.
                      Assert.Equal("Gone1\,Reports\,Gone2\", listed())
                      .updateButton.PerformClick()
                      ' One click removes both missing folders. A non-zero count carries the
                      ' reminder to save.
                      Assert.Equal("Number of Invalid Subdirectories removed: 2" & vbCrLf & "You need to save the change.", Messages.Last())
                      Assert.Equal("Reports\", listed())
                      .updateButton.PerformClick()
                      ' A second Update finds nothing to remove, and the message then has no save
                      ' reminder.
                      Assert.Equal("Number of Invalid Subdirectories removed: 0", Messages.Last())
                      .saveButton.PerformClick()
                  End With
                  ' Only the save writes the surviving entry back, in comma-wrapped form.
                  Assert.Equal(",Reports\,", Db("select restrictedTo from tUser where userId = 1"))
              End Sub)
    End Sub

    <Fact>
    Public Sub RemoveClearAndExit()
        RunUI(Sub()
                  Db("update tUser set restrictedTo = ',A\,B\,C\,' where userId = 1")
                  openDirectories()
                  With Forms.editDirectoryForm
                      .removeButton.PerformClick()
                      Assert.Equal("No item selected.", Messages.Last())
                      ' Indexes 0 and 2 (A\ and C\) are selected, so the removal covers entries
                      ' that are not side by side.
                      .restrictedList.SetSelected(0, True)
                      .restrictedList.SetSelected(2, True)
                      .removeButton.PerformClick()
                      Assert.Equal("B\", listed())
                      .clearButton.PerformClick()
                      ' Update on an empty list reports that there is nothing to check, instead of
                      ' giving a count.
                      .updateButton.PerformClick()
                      Assert.Equal("No restricted items.", Messages.Last())
                      .saveButton.PerformClick()
                      .acceptExitButton.PerformClick()
                  End With
                  ' An emptied list is saved as an empty string, not as a pair of commas.
                  Assert.Equal("", Db("select restrictedTo from tUser where userId = 1"))
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub
End Class
