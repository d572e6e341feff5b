Imports System.Reflection

''' <summary>Maintain > Users (mUserForm).</summary>
Public Class mUserFormTests

    ''' <summary>
    ''' go44 opens user maintenance; every test then works on Forms.mUserForm.
    ''' </summary>
    Private Sub openUsers()
        StartProgram()
        Login("IXNONOR", "ixnonor")
        Forms.topForm.go44()
    End Sub

    ''' <summary>
    ''' Sets all six entry fields in one call; pw2 is the re-entered password that must match pw.
    ''' </summary>
    Private Sub fill(ByVal first As String, ByVal last As String, ByVal email As String, ByVal pw As String, ByVal pw2 As String, ByVal hint As String)
        With Forms.mUserForm
            .firstName.Text = first : .lastName.Text = last : .emailAddress.Text = email
            .password.Text = pw : .password2.Text = pw2 : .hint.Text = hint
        End With
    End Sub

    <Fact>
    Public Sub EditLoadsUserAndSaveUpdatesIt()
        RunUI(Sub()
                  openUsers()
                  With Forms.mUserForm
                      .loginIDCombo.SelectedIndex = .loginIDCombo.FindStringExact("IXNONOR")
                      .editButton.PerformClick()
                      ' Editing loads the selected login: the top-level account shows its names
                      ' and userId 1.
                      Assert.Equal("Ixnonor|Administrator|1", .firstName.Text & "|" & .lastName.Text & "|" & .userIdLabel.Text)
                      ' The user type cannot be changed for this account while its fields in
                      ' Panel1 are open for editing.
                      Assert.False(.UserTypeCombo.Enabled)
                      Assert.True(.Panel1.Enabled)
                      .hint.Text = "the usual"
                      .emailAddress.Text = "admin@example.org"
                      .saveButton.PerformClick()
                      Assert.Equal("Updated.", Messages.Last())
                      ' Saving returns control to Panel2, and the assert below shows userType
                      ' stays 0 because the type box was disabled.
                      Assert.True(.Panel2.Enabled)
                  End With
                  Assert.Equal("the usual|admin@example.org|0", Db("select hint, emailAddress, userType from tUser where userId = 1"))
              End Sub)
    End Sub

    <Fact>
    Public Sub NewUserGetsProfileAndDefaultFoldersAndCanLogIn()
        RunUI(Sub()
                  openUsers()
                  With Forms.mUserForm
                      ' The padded id is trimmed, so the new login is "jane".
                      .newId.Text = " jane "
                      .addButton.PerformClick()
                      Assert.Equal("jane", .loginIDLabel.Text)
                      fill("Jane", "Doe", "jane@example.org", "pw1", "pw1", "first pet")
                      ' Index 2 of the type box is stored as userType 2, as the query below shows.
                      .UserTypeCombo.SelectedIndex = 2
                      .saveButton.PerformClick()
                      Assert.Equal("New User Added.", Messages.Last())
                      ' The next free userId after the existing 1 is given to the new user.
                      Assert.Equal("2", .userIdLabel.Text)
                      Assert.True(.loginIDCombo.FindStringExact("jane") >= 0)
                  End With
                  Assert.Equal("2|jane|pw1|2|first pet", Db("select userId, loginId, passwordx, userType, hint from tUser where userId = 2"))
                  ' The new profile copies its colors from the row with userId 0.
                  Assert.Equal(Db("select colors from tProfile where userId = 0"), Db("select colors from tProfile where userId = 2"))
                  ' A row named "default" is created in each of the four folder tables for the new
                  ' user.
                  Assert.Equal("default|default|default|default", Db("select (select folderName from tSelection where userId = 2), (select folderName from tExcludeD where userId = 2), (select folderName from tIncludeD where userId = 2), (select folderName from tExternalSelection where userId = 2)"))
                  Forms.topForm.HomeToolStripMenuItem.PerformClick()
                  ' Going home and logging in with the new credentials reaches the main menu and
                  ' sets the global userType to 2.
                  Login("jane", "pw1")
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
                  Assert.Equal(2, userType)
              End Sub)
    End Sub

    <Fact>
    Public Sub AddAndSaveRefuseMissingOrTakenEntries()
        RunUI(Sub()
                  openUsers()
                  With Forms.mUserForm
                      .addButton.PerformClick()
                      Assert.Equal("No ID entered", Messages.Last())
                      ' "ixnonor" in lower case is refused as taken, so login ids are compared
                      ' without regard to case.
                      .newId.Text = "ixnonor"
                      .addButton.PerformClick()
                      Assert.Equal("Login ID already used. Please make up a new one", Messages.Last())
                      .newId.Text = "bob"
                      ' "bob" is accepted here, so the saves below check the field rules rather
                      ' than the id.
                      .addButton.PerformClick()
                      ' Each row is six inputs followed by the expected refusal, with exactly one
                      ' fault per row; a hint of a single space counts as missing.
                      For Each c As String() In {New String() {"B", "C", "b@c", "", "", "h", "Invalid Password"},
                                                 New String() {"B", "C", "b@c", "x", "y", "h", "ReEntered password does not match"},
                                                 New String() {"B", "C", "b@c", "x", "x", " ", "Password hint is mandatory."},
                                                 New String() {"B", "C", "", "x", "x", "h", "Email address is Empty."},
                                                 New String() {"", "C", "b@c", "x", "x", "h", "First Name is Empty."},
                                                 New String() {"B", "", "b@c", "x", "x", "h", "LastName is Empty."}}
                          fill(c(0), c(1), c(2), c(3), c(4), c(5))
                          .saveButton.PerformClick()
                          Assert.Equal(c(6), Messages.Last())
                      Next
                  End With
                  ' None of the refused saves added a row; only the original account remains.
                  Assert.Equal("1", Db("select count(*) from tUser"))
              End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesUserWithAllTheirRowsAfterConfirmation()
        RunUI(Sub()
                  ' User 7 is given a row in each of the six tables that deletion must clear.
                  Db("insert into tUser (userId, loginId, passwordx, userType) values (7, 'bob', 'x', 2); insert into tProfile (userId) values (7); " &
                     "insert into tSelection (folderId, userId, folderName, selection) values (7, 7, 'default', ''); " &
                     "insert into tExternalSelection (folderId, userId, folderName, selection) values (7, 7, 'default', ''); " &
                     "insert into tExcludeD (folderId, userId, folderName, excludeD) values (7, 7, 'default', ''); " &
                     "insert into tIncludeD (folderId, userId, folderName, includeD) values (7, 7, 'default', '')")
                  openUsers()
                  With Forms.mUserForm
                      .deleteCombo.SelectedIndex = .deleteCombo.FindStringExact("IXNONOR")
                      .deleteButton.PerformClick()
                      ' The top-level account is refused before any question is asked.
                      Assert.Equal("Top Level login ID Ixnonor cannot be deleted", Messages.Last())
                      .deleteCombo.SelectedIndex = .deleteCombo.FindStringExact("bob")
                      ' Answering No keeps the user row.
                      Answers.Enqueue(MsgBoxResult.No)
                      .deleteButton.PerformClick()
                      Assert.Equal("1", Db("select count(*) from tUser where userId = 7"))
                      ' bob is selected again before the confirmed delete.
                      .deleteCombo.SelectedIndex = .deleteCombo.FindStringExact("bob")
                      Answers.Enqueue(MsgBoxResult.Yes)
                      .deleteButton.PerformClick()
                      Assert.Equal("User Deleted.", Messages.Last())
                      ' The deleted login is also taken out of the delete box.
                      Assert.Equal(-1, .deleteCombo.FindStringExact("bob"))
                  End With
                  ' The sum over all six tables is 0, so no row of user 7 is left behind.
                  Assert.Equal("0", Db("select (select count(*) from tUser where userId = 7) + (select count(*) from tProfile where userId = 7) + " &
                                       "(select count(*) from tSelection where userId = 7) + (select count(*) from tExternalSelection where userId = 7) + " &
                                       "(select count(*) from tExcludeD where userId = 7) + (select count(*) from tIncludeD where userId = 7)"))
              End Sub)
    End Sub

    <Fact>
    Public Sub CancelReadOnlyHintAndExit()
        RunUI(Sub()
                  openUsers()
                  With Forms.mUserForm
                      .editButton.PerformClick()
                      ' Cancel closes the entry panel and gives control back to Panel2.
                      .cancelUserButton.PerformClick()
                      Assert.False(.Panel1.Enabled)
                      Assert.True(.Panel2.Enabled)
                      ' A label has no PerformClick, so the protected OnClick is invoked through
                      ' reflection to raise its Click event.
                      GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(.userIdLabel, {EventArgs.Empty})
                      Assert.Equal("This field is Read only ..", .messageLabel.Text)
                      .backButton.PerformClick()
                  End With
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub

    ''' <summary>
    ''' Not a test on its own: RunEnding runs it by name, because deleting the logged-in user ends
    ''' the program; bob has userType 0 and deletes himself.
    ''' </summary>
    Public Shared Sub DeleteOwnLogin()
        Db("insert into tUser (userId, loginId, passwordx, userType) values (7, 'bob', 'x', 0); insert into tProfile (userId) values (7)")
        StartProgram()
        Login("bob", "x")
        Forms.topForm.go44()
        Forms.mUserForm.deleteCombo.SelectedIndex = Forms.mUserForm.deleteCombo.FindStringExact("bob")
        Answers.Enqueue(MsgBoxResult.Yes)
        Forms.mUserForm.deleteButton.PerformClick()
    End Sub

    <Fact>
    Public Sub DeletingTheLoggedInUserEndsTheProgram()
        ' The ending run's output ends with the two messages, each followed by a line feed.
        Assert.EndsWith("User Deleted." & vbLf & "Current User is deleted. Click O.K. to end" & vbLf, RunEnding("mUserFormTests.DeleteOwnLogin"))
        ' The check is run against the database under ChildHome, not the default one.
        Assert.Equal("0", Db("select count(*) from tUser where userId = 7", ChildHome))
    End Sub
End Class
