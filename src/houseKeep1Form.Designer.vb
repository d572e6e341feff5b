<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class houseKeep1Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(houseKeep1Form))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.databaseDir = New System.Windows.Forms.Label
        Me.healthCheckButton = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.rearrangeButton = New System.Windows.Forms.Button
        Me.passwordText = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.database2Combo = New System.Windows.Forms.ComboBox
        Me.deleteButton = New System.Windows.Forms.Button
        Me.browseBUButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.backUpPathText = New System.Windows.Forms.TextBox
        Me.backUpButton = New System.Windows.Forms.Button
        Me.databaseCombo = New System.Windows.Forms.ComboBox
        Me.newDatabaseText = New System.Windows.Forms.TextBox
        Me.newDatabaseLabel = New System.Windows.Forms.Label
        Me.clearDBButton = New System.Windows.Forms.Button
        Me.editNameButton = New System.Windows.Forms.Button
        Me.addDBButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.resetButton = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.newNameText = New System.Windows.Forms.TextBox
        Me.enterNewNameButton = New System.Windows.Forms.Button
        Me.currentName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.messageLabel = New System.Windows.Forms.Label
        Me.exitButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.databaseDir)
        Me.Panel2.Controls.Add(Me.healthCheckButton)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.rearrangeButton)
        Me.Panel2.Controls.Add(Me.passwordText)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.database2Combo)
        Me.Panel2.Controls.Add(Me.deleteButton)
        Me.Panel2.Controls.Add(Me.browseBUButton)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.backUpPathText)
        Me.Panel2.Controls.Add(Me.backUpButton)
        Me.Panel2.Controls.Add(Me.databaseCombo)
        Me.Panel2.Controls.Add(Me.newDatabaseText)
        Me.Panel2.Controls.Add(Me.newDatabaseLabel)
        Me.Panel2.Controls.Add(Me.clearDBButton)
        Me.Panel2.Controls.Add(Me.editNameButton)
        Me.Panel2.Controls.Add(Me.addDBButton)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.resetButton)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.newNameText)
        Me.Panel2.Controls.Add(Me.enterNewNameButton)
        Me.Panel2.Location = New System.Drawing.Point(9, 32)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(739, 452)
        Me.Panel2.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 365)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 15)
        Me.Label10.TabIndex = 115
        Me.Label10.Text = "Database Directory:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(34, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(278, 15)
        Me.Label5.TabIndex = 114
        Me.Label5.Text = "Resetting IDs and checking on Current Database:"
        '
        'databaseDir
        '
        Me.databaseDir.AutoSize = True
        Me.databaseDir.Location = New System.Drawing.Point(143, 365)
        Me.databaseDir.Name = "databaseDir"
        Me.databaseDir.Size = New System.Drawing.Size(16, 15)
        Me.databaseDir.TabIndex = 113
        Me.databaseDir.Text = "..."
        '
        'healthCheckButton
        '
        Me.healthCheckButton.Image = CType(resources.GetObject("healthCheckButton.Image"), System.Drawing.Image)
        Me.healthCheckButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.healthCheckButton.Location = New System.Drawing.Point(189, 45)
        Me.healthCheckButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.healthCheckButton.Name = "healthCheckButton"
        Me.healthCheckButton.Size = New System.Drawing.Size(162, 46)
        Me.healthCheckButton.TabIndex = 112
        Me.healthCheckButton.Text = "Check (&& correct)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Index Integrity"
        Me.healthCheckButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.healthCheckButton.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(431, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 15)
        Me.Label9.TabIndex = 111
        Me.Label9.Text = "(5a) Clear Database"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(432, 183)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(226, 45)
        Me.Label8.TabIndex = 110
        Me.Label8.Text = "(5b) Reset/Delete Database: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Need to login as SuperAdmin:Ixnonor and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "thro" & _
            "ugh default 'Production' database)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 15)
        Me.Label7.TabIndex = 109
        Me.Label7.Text = "(1) "
        '
        'rearrangeButton
        '
        Me.rearrangeButton.Image = CType(resources.GetObject("rearrangeButton.Image"), System.Drawing.Image)
        Me.rearrangeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rearrangeButton.Location = New System.Drawing.Point(17, 45)
        Me.rearrangeButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rearrangeButton.Name = "rearrangeButton"
        Me.rearrangeButton.Size = New System.Drawing.Size(162, 46)
        Me.rearrangeButton.TabIndex = 0
        Me.rearrangeButton.Text = "Rearrange File IDs in Ascending order"
        Me.rearrangeButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rearrangeButton.UseVisualStyleBackColor = True
        '
        'passwordText
        '
        Me.passwordText.Location = New System.Drawing.Point(499, 44)
        Me.passwordText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.passwordText.Name = "passwordText"
        Me.passwordText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.passwordText.Size = New System.Drawing.Size(92, 22)
        Me.passwordText.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(432, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 15)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "Password:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(430, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(161, 15)
        Me.Label12.TabIndex = 105
        Me.Label12.Text = "(5) Clean Current Database:"
        '
        'database2Combo
        '
        Me.database2Combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.database2Combo.FormattingEnabled = True
        Me.database2Combo.Location = New System.Drawing.Point(477, 248)
        Me.database2Combo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.database2Combo.Name = "database2Combo"
        Me.database2Combo.Size = New System.Drawing.Size(212, 23)
        Me.database2Combo.TabIndex = 14
        '
        'deleteButton
        '
        Me.deleteButton.Image = CType(resources.GetObject("deleteButton.Image"), System.Drawing.Image)
        Me.deleteButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.deleteButton.Location = New System.Drawing.Point(435, 335)
        Me.deleteButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.deleteButton.Name = "deleteButton"
        Me.deleteButton.Size = New System.Drawing.Size(255, 55)
        Me.deleteButton.TabIndex = 15
        Me.deleteButton.Text = "Delete Database"
        Me.deleteButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.deleteButton.UseVisualStyleBackColor = True
        '
        'browseBUButton
        '
        Me.browseBUButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.browseBUButton.Image = CType(resources.GetObject("browseBUButton.Image"), System.Drawing.Image)
        Me.browseBUButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.browseBUButton.Location = New System.Drawing.Point(189, 214)
        Me.browseBUButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.browseBUButton.Name = "browseBUButton"
        Me.browseBUButton.Size = New System.Drawing.Size(162, 46)
        Me.browseBUButton.TabIndex = 4
        Me.browseBUButton.Text = "Browse to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "change Path"
        Me.browseBUButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.browseBUButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Back Up Destination Path:"
        '
        'backUpPathText
        '
        Me.backUpPathText.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.backUpPathText.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.backUpPathText.Location = New System.Drawing.Point(17, 173)
        Me.backUpPathText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.backUpPathText.Multiline = True
        Me.backUpPathText.Name = "backUpPathText"
        Me.backUpPathText.ReadOnly = True
        Me.backUpPathText.Size = New System.Drawing.Size(334, 42)
        Me.backUpPathText.TabIndex = 2
        '
        'backUpButton
        '
        Me.backUpButton.Image = CType(resources.GetObject("backUpButton.Image"), System.Drawing.Image)
        Me.backUpButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.backUpButton.Location = New System.Drawing.Point(17, 214)
        Me.backUpButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.backUpButton.Name = "backUpButton"
        Me.backUpButton.Size = New System.Drawing.Size(162, 46)
        Me.backUpButton.TabIndex = 3
        Me.backUpButton.Text = "BackUp Current " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Index Database"
        Me.backUpButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.backUpButton.UseVisualStyleBackColor = True
        '
        'databaseCombo
        '
        Me.databaseCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.databaseCombo.FormattingEnabled = True
        Me.databaseCombo.Location = New System.Drawing.Point(137, 388)
        Me.databaseCombo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.databaseCombo.Name = "databaseCombo"
        Me.databaseCombo.Size = New System.Drawing.Size(216, 23)
        Me.databaseCombo.TabIndex = 6
        '
        'newDatabaseText
        '
        Me.newDatabaseText.Location = New System.Drawing.Point(17, 310)
        Me.newDatabaseText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.newDatabaseText.Name = "newDatabaseText"
        Me.newDatabaseText.Size = New System.Drawing.Size(239, 22)
        Me.newDatabaseText.TabIndex = 9
        '
        'newDatabaseLabel
        '
        Me.newDatabaseLabel.AutoSize = True
        Me.newDatabaseLabel.Location = New System.Drawing.Point(5, 285)
        Me.newDatabaseLabel.Name = "newDatabaseLabel"
        Me.newDatabaseLabel.Size = New System.Drawing.Size(226, 15)
        Me.newDatabaseLabel.TabIndex = 4
        Me.newDatabaseLabel.Text = "(3) Add New Database (for SuperAdmin):"
        '
        'clearDBButton
        '
        Me.clearDBButton.Image = CType(resources.GetObject("clearDBButton.Image"), System.Drawing.Image)
        Me.clearDBButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearDBButton.Location = New System.Drawing.Point(435, 113)
        Me.clearDBButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.clearDBButton.Name = "clearDBButton"
        Me.clearDBButton.Size = New System.Drawing.Size(254, 47)
        Me.clearDBButton.TabIndex = 12
        Me.clearDBButton.Text = "Clear Current Database, retain " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "classifiers and keywords"
        Me.clearDBButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearDBButton.UseVisualStyleBackColor = True
        '
        'editNameButton
        '
        Me.editNameButton.Image = CType(resources.GetObject("editNameButton.Image"), System.Drawing.Image)
        Me.editNameButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.editNameButton.Location = New System.Drawing.Point(17, 383)
        Me.editNameButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.editNameButton.Name = "editNameButton"
        Me.editNameButton.Size = New System.Drawing.Size(110, 32)
        Me.editNameButton.TabIndex = 5
        Me.editNameButton.Text = "Edit Name:"
        Me.editNameButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.editNameButton.UseVisualStyleBackColor = True
        '
        'addDBButton
        '
        Me.addDBButton.Image = CType(resources.GetObject("addDBButton.Image"), System.Drawing.Image)
        Me.addDBButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.addDBButton.Location = New System.Drawing.Point(262, 304)
        Me.addDBButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.addDBButton.Name = "addDBButton"
        Me.addDBButton.Size = New System.Drawing.Size(89, 32)
        Me.addDBButton.TabIndex = 10
        Me.addDBButton.Text = "Add"
        Me.addDBButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.addDBButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(274, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "(2) Back Up Current Database (for SuperAdmin):"
        '
        'resetButton
        '
        Me.resetButton.Image = CType(resources.GetObject("resetButton.Image"), System.Drawing.Image)
        Me.resetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.resetButton.Location = New System.Drawing.Point(435, 277)
        Me.resetButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.resetButton.Name = "resetButton"
        Me.resetButton.Size = New System.Drawing.Size(255, 55)
        Me.resetButton.TabIndex = 16
        Me.resetButton.Text = "Reset Database and clear all records," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "passwords, classifiers and keywords"
        Me.resetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.resetButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 346)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(256, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "(4) Change Database Name (for SuperAdmin):"
        '
        'newNameText
        '
        Me.newNameText.Location = New System.Drawing.Point(17, 419)
        Me.newNameText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.newNameText.Name = "newNameText"
        Me.newNameText.Size = New System.Drawing.Size(236, 22)
        Me.newNameText.TabIndex = 7
        '
        'enterNewNameButton
        '
        Me.enterNewNameButton.Image = CType(resources.GetObject("enterNewNameButton.Image"), System.Drawing.Image)
        Me.enterNewNameButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.enterNewNameButton.Location = New System.Drawing.Point(264, 413)
        Me.enterNewNameButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.enterNewNameButton.Name = "enterNewNameButton"
        Me.enterNewNameButton.Size = New System.Drawing.Size(89, 32)
        Me.enterNewNameButton.TabIndex = 8
        Me.enterNewNameButton.Text = "Enter"
        Me.enterNewNameButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.enterNewNameButton.UseVisualStyleBackColor = True
        '
        'currentName
        '
        Me.currentName.AutoSize = True
        Me.currentName.ForeColor = System.Drawing.Color.Maroon
        Me.currentName.Location = New System.Drawing.Point(411, 8)
        Me.currentName.Name = "currentName"
        Me.currentName.Size = New System.Drawing.Size(111, 15)
        Me.currentName.TabIndex = 108
        Me.currentName.Text = "Current Database: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 19)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "House Keeping I:  On Databases"
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(12, 495)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(90, 16)
        Me.messageLabel.TabIndex = 110
        Me.messageLabel.Text = " Selected Path:"
        Me.messageLabel.Visible = False
        '
        'exitButton
        '
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(612, 488)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(84, 35)
        Me.exitButton.TabIndex = 109
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'FolderBrowserDialog1
        '
        '
        'houseKeep1Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 527)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.currentName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "houseKeep1Form"
        Me.Text = "House Keeping 1"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents databaseDir As System.Windows.Forms.Label
    Friend WithEvents healthCheckButton As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rearrangeButton As System.Windows.Forms.Button
    Friend WithEvents passwordText As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents database2Combo As System.Windows.Forms.ComboBox
    Friend WithEvents deleteButton As System.Windows.Forms.Button
    Friend WithEvents browseBUButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents backUpPathText As System.Windows.Forms.TextBox
    Friend WithEvents backUpButton As System.Windows.Forms.Button
    Friend WithEvents databaseCombo As System.Windows.Forms.ComboBox
    Friend WithEvents newDatabaseText As System.Windows.Forms.TextBox
    Friend WithEvents newDatabaseLabel As System.Windows.Forms.Label
    Friend WithEvents clearDBButton As System.Windows.Forms.Button
    Friend WithEvents editNameButton As System.Windows.Forms.Button
    Friend WithEvents addDBButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents resetButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents newNameText As System.Windows.Forms.TextBox
    Friend WithEvents enterNewNameButton As System.Windows.Forms.Button
    Friend WithEvents currentName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
