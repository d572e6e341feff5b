<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class folderForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(folderForm))
        Me.folderList = New System.Windows.Forms.ListBox
        Me.exitButton = New System.Windows.Forms.Button
        Me.newFolderText = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.saveButton = New System.Windows.Forms.Button
        Me.existingFolderText = New System.Windows.Forms.TextBox
        Me.save2Button = New System.Windows.Forms.Button
        Me.newLabel = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.modeLabel = New System.Windows.Forms.Label
        Me.messageLabel = New System.Windows.Forms.Label
        Me.deleteButton = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.passwordText = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.retrieveButton = New System.Windows.Forms.Button
        Me.renameButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'folderList
        '
        Me.folderList.FormattingEnabled = True
        Me.folderList.ItemHeight = 15
        Me.folderList.Location = New System.Drawing.Point(12, 44)
        Me.folderList.Name = "folderList"
        Me.folderList.Size = New System.Drawing.Size(417, 304)
        Me.folderList.TabIndex = 0
        '
        'exitButton
        '
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(345, 495)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(83, 36)
        Me.exitButton.TabIndex = 10
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'newFolderText
        '
        Me.newFolderText.Location = New System.Drawing.Point(113, 435)
        Me.newFolderText.Name = "newFolderText"
        Me.newFolderText.Size = New System.Drawing.Size(227, 22)
        Me.newFolderText.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(152, 351)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Selected Selection Name:"
        '
        'saveButton
        '
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(12, 375)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(83, 34)
        Me.saveButton.TabIndex = 3
        Me.saveButton.Text = "Save"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'existingFolderText
        '
        Me.existingFolderText.Location = New System.Drawing.Point(113, 375)
        Me.existingFolderText.Name = "existingFolderText"
        Me.existingFolderText.Size = New System.Drawing.Size(227, 22)
        Me.existingFolderText.TabIndex = 1
        '
        'save2Button
        '
        Me.save2Button.Image = CType(resources.GetObject("save2Button.Image"), System.Drawing.Image)
        Me.save2Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.save2Button.Location = New System.Drawing.Point(12, 423)
        Me.save2Button.Name = "save2Button"
        Me.save2Button.Size = New System.Drawing.Size(83, 34)
        Me.save2Button.TabIndex = 6
        Me.save2Button.Text = "Save As"
        Me.save2Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.save2Button.UseVisualStyleBackColor = True
        '
        'newLabel
        '
        Me.newLabel.AutoSize = True
        Me.newLabel.Location = New System.Drawing.Point(152, 417)
        Me.newLabel.Name = "newLabel"
        Me.newLabel.Size = New System.Drawing.Size(122, 15)
        Me.newLabel.TabIndex = 7
        Me.newLabel.Text = "New Selection Name:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Selection Name:"
        '
        'modeLabel
        '
        Me.modeLabel.AutoSize = True
        Me.modeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.modeLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modeLabel.Location = New System.Drawing.Point(114, 9)
        Me.modeLabel.Name = "modeLabel"
        Me.modeLabel.Size = New System.Drawing.Size(169, 19)
        Me.modeLabel.TabIndex = 9
        Me.modeLabel.Text = "Save current selections:"
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(20, 468)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(138, 16)
        Me.messageLabel.TabIndex = 10
        Me.messageLabel.Text = "Save current selections:"
        Me.messageLabel.Visible = False
        '
        'deleteButton
        '
        Me.deleteButton.Image = CType(resources.GetObject("deleteButton.Image"), System.Drawing.Image)
        Me.deleteButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.deleteButton.Location = New System.Drawing.Point(10, 494)
        Me.deleteButton.Name = "deleteButton"
        Me.deleteButton.Size = New System.Drawing.Size(83, 34)
        Me.deleteButton.TabIndex = 8
        Me.deleteButton.Text = "Delete"
        Me.deleteButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.deleteButton.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(354, 378)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(69, 19)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "and Exit"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(354, 432)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(69, 19)
        Me.CheckBox2.TabIndex = 7
        Me.CheckBox2.Text = "and Exit"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'passwordText
        '
        Me.passwordText.Location = New System.Drawing.Point(99, 508)
        Me.passwordText.Name = "passwordText"
        Me.passwordText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.passwordText.Size = New System.Drawing.Size(80, 22)
        Me.passwordText.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(99, 490)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 15)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Password:"
        '
        'retrieveButton
        '
        Me.retrieveButton.Image = CType(resources.GetObject("retrieveButton.Image"), System.Drawing.Image)
        Me.retrieveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.retrieveButton.Location = New System.Drawing.Point(13, 375)
        Me.retrieveButton.Name = "retrieveButton"
        Me.retrieveButton.Size = New System.Drawing.Size(83, 34)
        Me.retrieveButton.TabIndex = 2
        Me.retrieveButton.Text = "Retrieve"
        Me.retrieveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.retrieveButton.UseVisualStyleBackColor = True
        '
        'renameButton
        '
        Me.renameButton.Image = CType(resources.GetObject("renameButton.Image"), System.Drawing.Image)
        Me.renameButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.renameButton.Location = New System.Drawing.Point(13, 423)
        Me.renameButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.renameButton.Name = "renameButton"
        Me.renameButton.Size = New System.Drawing.Size(83, 34)
        Me.renameButton.TabIndex = 63
        Me.renameButton.Text = "Rename"
        Me.renameButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.renameButton.UseVisualStyleBackColor = True
        '
        'folderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(441, 535)
        Me.Controls.Add(Me.renameButton)
        Me.Controls.Add(Me.retrieveButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.passwordText)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.deleteButton)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.modeLabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.newLabel)
        Me.Controls.Add(Me.save2Button)
        Me.Controls.Add(Me.existingFolderText)
        Me.Controls.Add(Me.saveButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.newFolderText)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.folderList)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.Name = "folderForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selections of File Names"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents folderList As System.Windows.Forms.ListBox
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents newFolderText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents existingFolderText As System.Windows.Forms.TextBox
    Friend WithEvents save2Button As System.Windows.Forms.Button
    Friend WithEvents newLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents modeLabel As System.Windows.Forms.Label
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents deleteButton As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents passwordText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents retrieveButton As System.Windows.Forms.Button
    Friend WithEvents renameButton As System.Windows.Forms.Button
End Class
