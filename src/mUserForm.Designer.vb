<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mUserForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mUserForm))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.userIdLabel = New System.Windows.Forms.TextBox
        Me.loginIDLabel = New System.Windows.Forms.TextBox
        Me.UserTypeCombo = New System.Windows.Forms.ComboBox
        Me.suppressCombo = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.password2 = New System.Windows.Forms.TextBox
        Me.cancelUserButton = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.hint = New System.Windows.Forms.TextBox
        Me.emailAddress = New System.Windows.Forms.TextBox
        Me.lastName = New System.Windows.Forms.TextBox
        Me.password = New System.Windows.Forms.TextBox
        Me.firstName = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.saveButton = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.messageLabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.backButton = New System.Windows.Forms.Button
        Me.editButton = New System.Windows.Forms.Button
        Me.deleteButton = New System.Windows.Forms.Button
        Me.newId = New System.Windows.Forms.TextBox
        Me.addButton = New System.Windows.Forms.Button
        Me.loginIDCombo = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.deleteCombo = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.userIdLabel)
        Me.Panel1.Controls.Add(Me.loginIDLabel)
        Me.Panel1.Controls.Add(Me.UserTypeCombo)
        Me.Panel1.Controls.Add(Me.suppressCombo)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.password2)
        Me.Panel1.Controls.Add(Me.cancelUserButton)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.hint)
        Me.Panel1.Controls.Add(Me.emailAddress)
        Me.Panel1.Controls.Add(Me.lastName)
        Me.Panel1.Controls.Add(Me.password)
        Me.Panel1.Controls.Add(Me.firstName)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.saveButton)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(15, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(743, 336)
        Me.Panel1.TabIndex = 0
        '
        'userIdLabel
        '
        Me.userIdLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.userIdLabel.Location = New System.Drawing.Point(238, 28)
        Me.userIdLabel.Name = "userIdLabel"
        Me.userIdLabel.ReadOnly = True
        Me.userIdLabel.Size = New System.Drawing.Size(89, 22)
        Me.userIdLabel.TabIndex = 28
        '
        'loginIDLabel
        '
        Me.loginIDLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.loginIDLabel.Location = New System.Drawing.Point(124, 28)
        Me.loginIDLabel.Name = "loginIDLabel"
        Me.loginIDLabel.ReadOnly = True
        Me.loginIDLabel.Size = New System.Drawing.Size(89, 22)
        Me.loginIDLabel.TabIndex = 27
        '
        'UserTypeCombo
        '
        Me.UserTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UserTypeCombo.FormattingEnabled = True
        Me.UserTypeCombo.ItemHeight = 15
        Me.UserTypeCombo.Items.AddRange(New Object() {"Super Administrator (0)", "Administrator (1)", "User(2)"})
        Me.UserTypeCombo.Location = New System.Drawing.Point(124, 223)
        Me.UserTypeCombo.Name = "UserTypeCombo"
        Me.UserTypeCombo.Size = New System.Drawing.Size(203, 23)
        Me.UserTypeCombo.TabIndex = 6
        '
        'suppressCombo
        '
        Me.suppressCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.suppressCombo.FormattingEnabled = True
        Me.suppressCombo.ItemHeight = 15
        Me.suppressCombo.Items.AddRange(New Object() {"Active (0)", "Inactive(1)"})
        Me.suppressCombo.Location = New System.Drawing.Point(488, 223)
        Me.suppressCombo.Name = "suppressCombo"
        Me.suppressCombo.Size = New System.Drawing.Size(80, 23)
        Me.suppressCombo.TabIndex = 7
        Me.suppressCombo.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(352, 132)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(130, 15)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Re-ReEnter Password:"
        '
        'password2
        '
        Me.password2.Location = New System.Drawing.Point(488, 129)
        Me.password2.Name = "password2"
        Me.password2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.password2.Size = New System.Drawing.Size(178, 22)
        Me.password2.TabIndex = 4
        '
        'cancelUserButton
        '
        Me.cancelUserButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancelUserButton.Image = CType(resources.GetObject("cancelUserButton.Image"), System.Drawing.Image)
        Me.cancelUserButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelUserButton.Location = New System.Drawing.Point(26, 269)
        Me.cancelUserButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cancelUserButton.Name = "cancelUserButton"
        Me.cancelUserButton.Size = New System.Drawing.Size(143, 45)
        Me.cancelUserButton.TabIndex = 8
        Me.cancelUserButton.Text = "Cancel"
        Me.cancelUserButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelUserButton.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 231)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 15)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "UserType:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(420, 231)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Suppress:"
        Me.Label10.Visible = False
        '
        'hint
        '
        Me.hint.Location = New System.Drawing.Point(124, 177)
        Me.hint.Name = "hint"
        Me.hint.Size = New System.Drawing.Size(203, 22)
        Me.hint.TabIndex = 5
        '
        'emailAddress
        '
        Me.emailAddress.Location = New System.Drawing.Point(124, 96)
        Me.emailAddress.Name = "emailAddress"
        Me.emailAddress.Size = New System.Drawing.Size(203, 22)
        Me.emailAddress.TabIndex = 2
        '
        'lastName
        '
        Me.lastName.Location = New System.Drawing.Point(488, 61)
        Me.lastName.Name = "lastName"
        Me.lastName.Size = New System.Drawing.Size(178, 22)
        Me.lastName.TabIndex = 1
        '
        'password
        '
        Me.password.AccessibleName = ""
        Me.password.Location = New System.Drawing.Point(124, 129)
        Me.password.Name = "password"
        Me.password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.password.Size = New System.Drawing.Size(203, 22)
        Me.password.TabIndex = 3
        '
        'firstName
        '
        Me.firstName.Location = New System.Drawing.Point(124, 61)
        Me.firstName.Name = "firstName"
        Me.firstName.Size = New System.Drawing.Size(203, 22)
        Me.firstName.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 45)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Password Hint:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(This is used to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for login):"
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(612, 269)
        Me.saveButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(117, 45)
        Me.saveButton.TabIndex = 9
        Me.saveButton.Text = "Save"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 15)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Password:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Email Address:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(348, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "LastName/SurName:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "FirstName"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Edit User of LoginID:"
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(12, 491)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(56, 16)
        Me.messageLabel.TabIndex = 27
        Me.messageLabel.Text = "Message"
        Me.messageLabel.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 19)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Maintain User(s):"
        '
        'backButton
        '
        Me.backButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.backButton.Image = CType(resources.GetObject("backButton.Image"), System.Drawing.Image)
        Me.backButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.backButton.Location = New System.Drawing.Point(627, 476)
        Me.backButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.backButton.Name = "backButton"
        Me.backButton.Size = New System.Drawing.Size(117, 45)
        Me.backButton.TabIndex = 16
        Me.backButton.Text = "Exit"
        Me.backButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.backButton.UseVisualStyleBackColor = True
        '
        'editButton
        '
        Me.editButton.Image = CType(resources.GetObject("editButton.Image"), System.Drawing.Image)
        Me.editButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.editButton.Location = New System.Drawing.Point(217, 17)
        Me.editButton.Name = "editButton"
        Me.editButton.Size = New System.Drawing.Size(159, 29)
        Me.editButton.TabIndex = 11
        Me.editButton.Text = "Edit User of Login ID:"
        Me.editButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.editButton.UseVisualStyleBackColor = True
        '
        'deleteButton
        '
        Me.deleteButton.Image = CType(resources.GetObject("deleteButton.Image"), System.Drawing.Image)
        Me.deleteButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.deleteButton.Location = New System.Drawing.Point(566, 17)
        Me.deleteButton.Name = "deleteButton"
        Me.deleteButton.Size = New System.Drawing.Size(166, 29)
        Me.deleteButton.TabIndex = 12
        Me.deleteButton.Text = "Delete User of Login ID:"
        Me.deleteButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.deleteButton.UseVisualStyleBackColor = True
        '
        'newId
        '
        Me.newId.Location = New System.Drawing.Point(17, 57)
        Me.newId.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.newId.Name = "newId"
        Me.newId.Size = New System.Drawing.Size(155, 22)
        Me.newId.TabIndex = 13
        '
        'addButton
        '
        Me.addButton.Image = CType(resources.GetObject("addButton.Image"), System.Drawing.Image)
        Me.addButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.addButton.Location = New System.Drawing.Point(17, 17)
        Me.addButton.Name = "addButton"
        Me.addButton.Size = New System.Drawing.Size(155, 29)
        Me.addButton.TabIndex = 10
        Me.addButton.Text = "Add User of Login ID:"
        Me.addButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.addButton.UseVisualStyleBackColor = True
        '
        'loginIDCombo
        '
        Me.loginIDCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.loginIDCombo.FormattingEnabled = True
        Me.loginIDCombo.ItemHeight = 15
        Me.loginIDCombo.Location = New System.Drawing.Point(217, 56)
        Me.loginIDCombo.Name = "loginIDCombo"
        Me.loginIDCombo.Size = New System.Drawing.Size(159, 23)
        Me.loginIDCombo.TabIndex = 14
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel2.Controls.Add(Me.deleteCombo)
        Me.Panel2.Controls.Add(Me.loginIDCombo)
        Me.Panel2.Controls.Add(Me.addButton)
        Me.Panel2.Controls.Add(Me.newId)
        Me.Panel2.Controls.Add(Me.deleteButton)
        Me.Panel2.Controls.Add(Me.editButton)
        Me.Panel2.Location = New System.Drawing.Point(12, 375)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(743, 94)
        Me.Panel2.TabIndex = 1
        '
        'deleteCombo
        '
        Me.deleteCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.deleteCombo.FormattingEnabled = True
        Me.deleteCombo.Location = New System.Drawing.Point(566, 52)
        Me.deleteCombo.Name = "deleteCombo"
        Me.deleteCombo.Size = New System.Drawing.Size(166, 23)
        Me.deleteCombo.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(235, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 15)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "User ID:"
        '
        'mUserForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.backButton)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "mUserForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Table Label"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cancelUserButton As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents hint As System.Windows.Forms.TextBox
    Friend WithEvents emailAddress As System.Windows.Forms.TextBox
    Friend WithEvents lastName As System.Windows.Forms.TextBox
    Friend WithEvents password As System.Windows.Forms.TextBox
    Friend WithEvents firstName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents password2 As System.Windows.Forms.TextBox
    Friend WithEvents UserTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents suppressCombo As System.Windows.Forms.ComboBox
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents userIdLabel As System.Windows.Forms.TextBox
    Friend WithEvents loginIDLabel As System.Windows.Forms.TextBox
    Friend WithEvents backButton As System.Windows.Forms.Button
    Friend WithEvents editButton As System.Windows.Forms.Button
    Friend WithEvents deleteButton As System.Windows.Forms.Button
    Friend WithEvents newId As System.Windows.Forms.TextBox
    Friend WithEvents addButton As System.Windows.Forms.Button
    Friend WithEvents loginIDCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents deleteCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
