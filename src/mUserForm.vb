''' <summary>
''' Lets an administrator list, add, edit and delete user logins stored in the tUser table through
''' an OleDb connection, con. loadUsers fills the two login combos. Edit or Add copies a record, or
''' blank defaults, into Panel1 and sets mode. Save then reads mode to choose between an INSERT,
''' followed by per-user default rows in tProfile, tSelection, tExcludeD, tIncludeD and
''' tExternalSelection, and an UPDATE. Delete removes the user's rows from tUser and those same five
''' tables. While Panel1 is being edited Panel2 is disabled, and Cancel or Save swaps them back, so
''' one record is edited at a time.
''' </summary>
Public Class mUserForm
    ''' <summary>
    ''' Set to 1 by addButton and 0 by editButton; saveButton inserts when it is 1 and otherwise
    ''' updates the row named by userIdLabel. It starts at 0.
    ''' </summary>
    Dim mode As Integer
    Private Sub mUserForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' previousZoomSize is forced to 1.0 first, so the form is rescaled only when
        ' currentZoomSize differs from 1.0.
        Module1.previousZoomSize = 1.0
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        Call loadUsers()


        ' Background colours come from fixed slots 0, 5 and 6 of ixnonorColors.
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        Panel1.BackColor = Color.FromArgb(ixnonorColors(5))
        Panel2.BackColor = Color.FromArgb(ixnonorColors(6))

        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(Me.cancelUserButton, "Cancel Editing")
        ToolTip1.SetToolTip(Me.editButton, "Edit Selected User.")
        ToolTip1.SetToolTip(Me.addButton, "Add new User.")
        ToolTip1.SetToolTip(Me.deleteButton, "Delete Selected User.")
        ToolTip1.SetToolTip(Me.saveButton, "Save Changes.")
    End Sub
    ''' <summary>
    ''' Refills both combos with every loginId in tUser, in the order the reader returns them. It
    ''' runs on load, after a delete and after a save, so new or removed logins show up at once.
    ''' </summary>
    Private Sub loadUsers()
        Dim cmd As New OleDb.OleDbDataAdapter
        Dim rec As OleDb.OleDbDataReader
        On Error GoTo err1

        ' Both combos are cleared first, so repeated calls don't duplicate entries.
        loginIDCombo.Items.Clear()
        deleteCombo.Items.Clear()
        cmd.SelectCommand = New OleDb.OleDbCommand("select * from tUser ", con)
        rec = cmd.SelectCommand.ExecuteReader()

        While rec.Read()

            loginIDCombo.Items.Add(rec("loginId"))
            deleteCombo.Items.Add(rec("loginId"))


        End While
        rec.Close()

        ' If tUser has no rows, setting index 0 on an empty combo raises an error, which err1
        ' reports in a message box.
        loginIDCombo.SelectedIndex = 0
        deleteCombo.SelectedIndex = 0

        rec = Nothing
        cmd.SelectCommand.Dispose()
        cmd.Dispose()
        Exit Sub
err1:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)

    End Sub
    ''' <summary>
    ''' Looks up the login typed or chosen in loginIDCombo and copies its fields into Panel1 for
    ''' editing. mode is set to 0, so the next save becomes an UPDATE keyed on userIdLabel.
    ''' </summary>
    Private Sub editButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles editButton.Click
        Dim loginId As String


        Dim cmd As New OleDb.OleDbDataAdapter
        Dim rec As OleDb.OleDbDataReader

        On Error GoTo err1
        loginId = loginIDCombo.Text
        ' Only an empty entry is caught here; an unknown login is caught by the HasRows check
        ' below.
        If Len(loginId) = 0 Then
            MsgBox("Please enter loginID below")
            Exit Sub
        End If
        ' OleDb binds ? placeholders by position, so the parameter name "@loginId" is only a
        ' label.
        cmd.SelectCommand = New OleDb.OleDbCommand("select * from tUser where loginId = ?", con)
        cmd.SelectCommand.Parameters.AddWithValue("@loginId", loginId)
        rec = cmd.SelectCommand.ExecuteReader()

        If rec.HasRows Then
            rec.Read()
        Else
            MsgBox("User Not found")
            rec.Close()
            Exit Sub
        End If
        mode = 0
        userIdLabel.Text = rec("userId")
        loginIDLabel.Text = loginId
        firstName.Text = rec("firstName")
        lastName.Text = rec("lastName")
        emailAddress.Text = rec("emailAddress")
        hint.Text = rec("hint")

        password.Text = rec("passwordx")
        password2.Text = rec("passwordx")
        ' The stored userType number is used directly as a combo index, so it must match the item
        ' order of UserTypeCombo; suppress works the same way.
        UserTypeCombo.SelectedIndex = rec("userType")
        ' userId 1 cannot have its type changed, because the combo is locked whenever that record
        ' is loaded.
        If Val(userIdLabel.Text) = 1 Then
            UserTypeCombo.Enabled = False
        Else
            UserTypeCombo.Enabled = True
        End If
        suppressCombo.SelectedIndex = rec("suppress")
        rec.Close()
        Panel1.Enabled = True
        Panel2.Enabled = False
        rec = Nothing
        cmd.Dispose()
        Exit Sub
err1:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Pressing Enter in newId starts the same add path as clicking addButton.
    ''' </summary>
    Private Sub newId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles newId.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            addButton.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Prepares Panel1 for a new login without writing anything. The new ID is checked against
    ''' tUser, the fields are blanked and mode is set to 1. The row itself, and its userId, are
    ''' created only when saveButton runs.
    ''' </summary>
    Private Sub addButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles addButton.Click
        ' to add a new user record
        Dim cmd As New OleDb.OleDbDataAdapter
        Dim rec As OleDb.OleDbDataReader
        On Error GoTo err1

        ' The trimmed value is written back, so "  bob " is checked and stored as "bob"; an
        ' all-space entry becomes empty and is rejected.
        newId.Text = Trim(newId.Text)
        If Len(newId.Text) < 1 Then
            MsgBox("No ID entered")
            Panel1.Enabled = False
            Exit Sub
        End If
        cmd.SelectCommand = New OleDb.OleDbCommand("select * from tUser where loginId = ? ", con)
        cmd.SelectCommand.Parameters.AddWithValue("@loginId", newId.Text)
        rec = cmd.SelectCommand.ExecuteReader
        If rec.HasRows Then
            MsgBox("Login ID already used. Please make up a new one")
            rec.Close()
            cmd.Dispose()
            Exit Sub
        End If
        rec.Close()
        rec = Nothing
        loginIDLabel.Text = newId.Text
        ' userIdLabel stays blank until the insert in saveButton assigns the number.
        userIdLabel.Text = ""
        mode = 1
        hint.Text = ""
        emailAddress.Text = ""
        firstName.Text = ""
        lastName.Text = ""
        hint.Text = ""
        password.Text = ""
        password2.Text = ""
        UserTypeCombo.SelectedIndex = 0
        UserTypeCombo.Enabled = True
        suppressCombo.SelectedIndex = 0

        newId.Text = ""
        Panel1.Enabled = True
        Panel2.Enabled = False
        cmd.Dispose()
        Exit Sub
err1:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Deletes the login selected in deleteCombo, together with every row keyed by its userId in
    ''' the five related tables, after a Yes/No confirmation.
    ''' </summary>
    Private Sub deleteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles deleteButton.Click
        Dim loginId As String
        Dim cmd As New OleDb.OleDbDataAdapter
        Dim rec As OleDb.OleDbDataReader

        On Error GoTo err1
        loginId = deleteCombo.Items(deleteCombo.SelectedIndex)
        If Len(loginId) = 0 Then
            MsgBox("Please enter Login ID to be deleted")
            Exit Sub
        End If
        ' UCase makes the check case-insensitive, so "ixnonor" and "Ixnonor" are both protected.
        If UCase(loginId) = "IXNONOR" Then
            MsgBox("Top Level login ID Ixnonor cannot be deleted")
            Exit Sub
        End If
        cmd.SelectCommand = New OleDb.OleDbCommand("select * from tUser where loginId = ?", con)
        cmd.SelectCommand.Parameters.AddWithValue("@loginId", loginId)
        rec = cmd.SelectCommand.ExecuteReader
        If Not rec.HasRows Then
            MsgBox("LoginID:" & loginId & " not  found.")
            rec.Close()
            Exit Sub
        End If
        rec.Read()

        Dim uId As Integer

        uId = rec("userId")
        rec.Close()
        Dim resp As Integer
        resp = MsgBox("Are you sure to delete LoginID:" & loginId & "? ", MsgBoxStyle.YesNo)
        ' MsgBox returns 7 for No, which is the same number as DialogResult.No, so this comparison
        ' detects the No button.
        If resp = DialogResult.No Then
            Exit Sub
        End If
        Dim cmd2 As OleDb.OleDbCommand
        ' The userId is read from tUser before this row is deleted, so it is still available for
        ' the child-table deletes that follow.
        cmd2 = New OleDb.OleDbCommand("delete from tUser where userId = " & uId, con)
        cmd2.ExecuteNonQuery()
        cmd2.Dispose()
        cmd2 = New OleDb.OleDbCommand("delete from tProfile where userId = " & uId, con)
        cmd2.ExecuteNonQuery()
        cmd2.Dispose()
        cmd2 = New OleDb.OleDbCommand("delete from tSelection where userId = " & uId, con)
        cmd2.ExecuteNonQuery()
        cmd2.Dispose()

        cmd2 = New OleDb.OleDbCommand("delete from tExternalSelection where userId = " & uId, con)
        cmd2.ExecuteNonQuery()
        cmd2.Dispose()

        cmd2 = New OleDb.OleDbCommand("delete from tExcludeD where userId = " & uId, con)
        cmd2.ExecuteNonQuery()
        cmd2.Dispose()
        cmd2 = New OleDb.OleDbCommand("delete from tIncludeD where userId = " & uId, con)
        cmd2.ExecuteNonQuery()
        cmd2.Dispose()
        MsgBox("User Deleted.")
        ' When the deleted account is the one in userId, the program stops with End right after
        ' the message, and the combo reload is skipped.
        If uId = userId Then
            MsgBox("Current User is deleted. Click O.K. to end")
            End
        End If
        deleteCombo.SelectedIndex = 0
        Call loadUsers()
        cmd.Dispose()
        Exit Sub
err1:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub cancelUserButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cancelUserButton.Click
        Panel1.Enabled = False
        Panel2.Enabled = True
    End Sub

    ''' <summary>
    ''' Validates Panel1 and then writes it. In mode 1 it inserts a tUser row plus default rows in
    ''' five other tables; otherwise it updates the existing tUser row.
    ''' </summary>
    Private Sub saveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveButton.Click
        ' data from panel 1 to be updated into tUser
        Dim cmd As New OleDb.OleDbDataAdapter
        On Error GoTo err1
        ' clean up
        password.Text = Trim(password.Text)
        password2.Text = Trim(password2.Text)
        hint.Text = Trim(hint.Text)
        emailAddress.Text = Trim(emailAddress.Text)
        firstName.Text = Trim(firstName.Text)
        lastName.Text = Trim(lastName.Text)

        ' The checks run in a fixed order, and the first one that fails shows its message and
        ' returns without writing anything.
        If Len(password.Text) = 0 Then
            MsgBox("Invalid Password")
            Exit Sub
        End If
        If password2.Text <> password.Text Then
            MsgBox("ReEntered password does not match")
            Exit Sub
        End If
        If Len(hint.Text) = 0 Then
            MsgBox("Password hint is mandatory.")
            Exit Sub
        End If

        If Len(emailAddress.Text) = 0 Then
            MsgBox("Email address is Empty.")
            Exit Sub
        End If
        If Len(firstName.Text) = 0 Then
            MsgBox("First Name is Empty.")
            Exit Sub
        End If

        If Len(lastName.Text) = 0 Then
            MsgBox("LastName is Empty.")
            Exit Sub
        End If
        Dim rec As OleDb.OleDbDataReader

        Dim msg As String
        Dim cmd2 As OleDb.OleDbCommand
        If mode = 1 Then
            cmd.SelectCommand = New OleDb.OleDbCommand("select userId from tUser order by userId ", con)
            rec = cmd.SelectCommand.ExecuteReader
            Dim nextId As Integer
            ' The new userId comes from getNextId, which is passed a reader over the existing ids
            ' sorted ascending, with 1 as the second argument.
            nextId = getNextId(rec, 1)
            rec.Close()
            rec = Nothing
            cmd.SelectCommand.Dispose()

            ' nextId is placed directly into the SQL text. The other eight values bind to the ?
            ' marks by position, so the AddWithValue calls must stay in the same order as the
            ' column list.
            cmd2 = New OleDb.OleDbCommand("Insert into tUser (userId, loginId, userType, hint," & _
                                          "emailAddress, firstName,lastName,passwordx,suppress) " & _
                                          "values (" & nextId & ",?,?,?,?,?,?,?,? )", con)
            cmd2.Parameters.AddWithValue("@loginId", loginIDLabel.Text)
            cmd2.Parameters.AddWithValue("@userType", UserTypeCombo.SelectedIndex)
            cmd2.Parameters.AddWithValue("@hint", hint.Text)
            cmd2.Parameters.AddWithValue("@emailAddress", emailAddress.Text)
            cmd2.Parameters.AddWithValue("@firstName", firstName.Text)
            cmd2.Parameters.AddWithValue("@lastName", lastName.Text)
            cmd2.Parameters.AddWithValue("@passwordx", password.Text)
            cmd2.Parameters.AddWithValue("@suppress", suppressCombo.SelectedIndex)
            cmd2.ExecuteNonQuery()
            userIdLabel.Text = nextId
            ' copy standard colors to the user when added.
            Dim s As String
            ' The colors of the profile row with userId 0 serve as the template for each new user.
            ' If that row is missing, reading rec("colors") raises an error and err1 reports it.
            cmd.SelectCommand = New OleDb.OleDbCommand("select * from tProfile where userId = 0", con)
            rec = cmd.SelectCommand.ExecuteReader
            rec.Read()
            s = rec("colors")
            rec.Close()
            cmd2 = New OleDb.OleDbCommand("insert into tProfile (userId, colors) values (" & _
                                               nextId & ", ?)", con)
            cmd2.Parameters.AddWithValue("@colors", s)

            cmd2.ExecuteNonQuery()

            ' now add default selection
            cmd.SelectCommand = New OleDb.OleDbCommand("select folderId from tSelection order by folderId ", con)
            rec = cmd.SelectCommand.ExecuteReader
            Dim folderId As Integer
            folderId = getNextId(rec, 1)
            rec.Close()
            rec = Nothing
            cmd.SelectCommand.Dispose()
            cmd2 = New OleDb.OleDbCommand("insert into tSelection (userId, selection, folderName, folderId) values (" & _
                                              nextId & ", '', 'default'," & folderId & ")", con)
            cmd2.ExecuteNonQuery()
            ' now add excluded records
            cmd.SelectCommand = New OleDb.OleDbCommand("select folderId from tExcludeD order by folderId ", con)
            rec = cmd.SelectCommand.ExecuteReader
            folderId = getNextId(rec, 1)
            rec.Close()
            rec = Nothing
            cmd.SelectCommand.Dispose()
            cmd2 = New OleDb.OleDbCommand("insert into tExcludeD (userId, folderName, folderId) values (" & _
                                              nextId & ", 'default'," & folderId & ")", con)

            cmd2.ExecuteNonQuery()
            ' now add include records
            cmd.SelectCommand = New OleDb.OleDbCommand("select folderId from tIncludeD order by folderId ", con)
            rec = cmd.SelectCommand.ExecuteReader
            folderId = getNextId(rec, 1)
            rec.Close()
            rec = Nothing
            cmd.SelectCommand.Dispose()
            cmd2 = New OleDb.OleDbCommand("insert into tIncludeD (userId, folderName, folderId) values (" & _
                                              nextId & ", 'default'," & folderId & ")", con)

            cmd2.ExecuteNonQuery()
            ' now add external selection

            cmd.SelectCommand = New OleDb.OleDbCommand("select folderId from tExternalSelection order by folderId ", con)
            rec = cmd.SelectCommand.ExecuteReader
            folderId = getNextId(rec, 1)
            rec.Close()
            rec = Nothing
            cmd.SelectCommand.Dispose()
            cmd2 = New OleDb.OleDbCommand("insert into tExternalSelection (userId, selection, folderName, folderId) values (" & _
                                              nextId & ", '', 'default'," & folderId & ")", con)
            ' These inserts run one after another with no shared transaction, so an error partway
            ' through leaves the rows already written in place.
            cmd2.ExecuteNonQuery()

            msg = "New User Added."
        Else
            msg = "Updated."
            ' The placeholders follow the SET list and then the WHERE clause, so @userId must be
            ' added last.
            cmd2 = New OleDb.OleDbCommand("Update tUser set hint=?, emailAddress=?, firstName=?, " & _
                                            "lastName=? , userType=? , passwordx=?, suppress=? " & _
                                            "where userId = ?", con)
            cmd2.Parameters.AddWithValue("@hint", hint.Text)
            cmd2.Parameters.AddWithValue("@emailAddress", emailAddress.Text)
            cmd2.Parameters.AddWithValue("@firstName", firstName.Text)
            cmd2.Parameters.AddWithValue("@lastName", lastName.Text)
            cmd2.Parameters.AddWithValue("@userType", UserTypeCombo.SelectedIndex)
            cmd2.Parameters.AddWithValue("@passwordx", password.Text)
            cmd2.Parameters.AddWithValue("@suppress", suppressCombo.SelectedIndex)
            ' CInt fails when userIdLabel is blank or not numeric, and err1 then shows the error.
            cmd2.Parameters.AddWithValue("@userId", CInt(userIdLabel.Text))
            cmd2.ExecuteNonQuery()

        End If
        ' The panels are swapped back and the combos reloaded before the result message appears,
        ' so a new login is already listed.
        Panel1.Enabled = False
        Panel2.Enabled = True
        Call loadUsers()
        MsgBox(msg)
        cmd2.Dispose()
        cmd.Dispose()
        Exit Sub
err1:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)

    End Sub
    Private Sub loginIDLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles loginIDLabel.Click
        ' The read-only labels show a brief notice in messageLabel through PauseProg; the two 1
        ' arguments are passed through unchanged.
        Call PauseProg(messageLabel, "This field is Read only ..", 1, 1)
    End Sub

    Private Sub userIdLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles userIdLabel.Click
        Call PauseProg(messageLabel, "This field is Read only ..", 1, 1)
    End Sub

    Private Sub backButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles backButton.Click
        ' This form closes before the main menu is requested from topForm.
        Me.Close()
        topForm.showMainMenuForm()
    End Sub
End Class
