<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class excludeDForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(excludeDForm))
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.messageLabel = New System.Windows.Forms.Label
        Me.modeLabel = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.newLabel = New System.Windows.Forms.Label
        Me.existingFolderText = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.newFolderText = New System.Windows.Forms.TextBox
        Me.folderList = New System.Windows.Forms.ListBox
        Me.updateButton = New System.Windows.Forms.Button
        Me.deleteButton = New System.Windows.Forms.Button
        Me.save2Button = New System.Windows.Forms.Button
        Me.saveButton = New System.Windows.Forms.Button
        Me.exitButton = New System.Windows.Forms.Button
        Me.retrieveButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.passwordText = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.renameButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(376, 428)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(69, 19)
        Me.CheckBox2.TabIndex = 7
        Me.CheckBox2.Text = "and Exit"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(376, 377)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(69, 19)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "and Exit"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(13, 460)
        Me.messageLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(138, 16)
        Me.messageLabel.TabIndex = 39
        Me.messageLabel.Text = "Save current selections:"
        Me.messageLabel.Visible = False
        '
        'modeLabel
        '
        Me.modeLabel.AutoSize = True
        Me.modeLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modeLabel.ForeColor = System.Drawing.Color.Maroon
        Me.modeLabel.Location = New System.Drawing.Point(23, 9)
        Me.modeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.modeLabel.Name = "modeLabel"
        Me.modeLabel.Size = New System.Drawing.Size(400, 19)
        Me.modeLabel.TabIndex = 38
        Me.modeLabel.Text = "Selections with Directories to be EXCLUDED from Search"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 39)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 15)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Selection Name:"
        '
        'newLabel
        '
        Me.newLabel.AutoSize = True
        Me.newLabel.Location = New System.Drawing.Point(160, 408)
        Me.newLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.newLabel.Name = "newLabel"
        Me.newLabel.Size = New System.Drawing.Size(122, 15)
        Me.newLabel.TabIndex = 36
        Me.newLabel.Text = "New Selection Name:"
        '
        'existingFolderText
        '
        Me.existingFolderText.Location = New System.Drawing.Point(122, 377)
        Me.existingFolderText.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.existingFolderText.Name = "existingFolderText"
        Me.existingFolderText.Size = New System.Drawing.Size(231, 22)
        Me.existingFolderText.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(144, 353)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 15)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Selected Selection Name:"
        '
        'newFolderText
        '
        Me.newFolderText.Location = New System.Drawing.Point(122, 426)
        Me.newFolderText.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.newFolderText.Name = "newFolderText"
        Me.newFolderText.Size = New System.Drawing.Size(231, 22)
        Me.newFolderText.TabIndex = 5
        '
        'folderList
        '
        Me.folderList.FormattingEnabled = True
        Me.folderList.ItemHeight = 15
        Me.folderList.Location = New System.Drawing.Point(13, 59)
        Me.folderList.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.folderList.Name = "folderList"
        Me.folderList.Size = New System.Drawing.Size(435, 289)
        Me.folderList.TabIndex = 0
        '
        'updateButton
        '
        Me.updateButton.Image = CType(resources.GetObject("updateButton.Image"), System.Drawing.Image)
        Me.updateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.updateButton.Location = New System.Drawing.Point(220, 485)
        Me.updateButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.updateButton.Name = "updateButton"
        Me.updateButton.Size = New System.Drawing.Size(126, 42)
        Me.updateButton.TabIndex = 9
        Me.updateButton.Text = "Update Selection"
        Me.updateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.updateButton.UseVisualStyleBackColor = True
        '
        'deleteButton
        '
        Me.deleteButton.Image = CType(resources.GetObject("deleteButton.Image"), System.Drawing.Image)
        Me.deleteButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.deleteButton.Location = New System.Drawing.Point(16, 484)
        Me.deleteButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.deleteButton.Name = "deleteButton"
        Me.deleteButton.Size = New System.Drawing.Size(91, 44)
        Me.deleteButton.TabIndex = 8
        Me.deleteButton.Text = "Delete"
        Me.deleteButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.deleteButton.UseVisualStyleBackColor = True
        '
        'save2Button
        '
        Me.save2Button.Image = CType(resources.GetObject("save2Button.Image"), System.Drawing.Image)
        Me.save2Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.save2Button.Location = New System.Drawing.Point(13, 421)
        Me.save2Button.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.save2Button.Name = "save2Button"
        Me.save2Button.Size = New System.Drawing.Size(94, 31)
        Me.save2Button.TabIndex = 6
        Me.save2Button.Text = "Save As"
        Me.save2Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.save2Button.UseVisualStyleBackColor = True
        '
        'saveButton
        '
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(15, 372)
        Me.saveButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(94, 31)
        Me.saveButton.TabIndex = 3
        Me.saveButton.Text = "Save"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(354, 485)
        Me.exitButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(94, 42)
        Me.exitButton.TabIndex = 10
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'retrieveButton
        '
        Me.retrieveButton.Image = CType(resources.GetObject("retrieveButton.Image"), System.Drawing.Image)
        Me.retrieveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.retrieveButton.Location = New System.Drawing.Point(13, 372)
        Me.retrieveButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.retrieveButton.Name = "retrieveButton"
        Me.retrieveButton.Size = New System.Drawing.Size(94, 31)
        Me.retrieveButton.TabIndex = 2
        Me.retrieveButton.Text = "Retrieve"
        Me.retrieveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.retrieveButton.UseVisualStyleBackColor = True
        '
        'passwordText
        '
        Me.passwordText.Location = New System.Drawing.Point(110, 503)
        Me.passwordText.Name = "passwordText"
        Me.passwordText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.passwordText.Size = New System.Drawing.Size(67, 22)
        Me.passwordText.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(107, 484)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 15)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Password:"
        '
        'renameButton
        '
        Me.renameButton.Image = CType(resources.GetObject("renameButton.Image"), System.Drawing.Image)
        Me.renameButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.renameButton.Location = New System.Drawing.Point(12, 422)
        Me.renameButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.renameButton.Name = "renameButton"
        Me.renameButton.Size = New System.Drawing.Size(95, 29)
        Me.renameButton.TabIndex = 45
        Me.renameButton.Text = "Rename"
        Me.renameButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.renameButton.UseVisualStyleBackColor = True
        '
        'excludeDForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(458, 530)
        Me.Controls.Add(Me.renameButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.passwordText)
        Me.Controls.Add(Me.retrieveButton)
        Me.Controls.Add(Me.updateButton)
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
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "excludeDForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "excludeDForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents updateButton As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents deleteButton As System.Windows.Forms.Button
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents modeLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents newLabel As System.Windows.Forms.Label
    Friend WithEvents save2Button As System.Windows.Forms.Button
    Friend WithEvents existingFolderText As System.Windows.Forms.TextBox
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents newFolderText As System.Windows.Forms.TextBox
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents folderList As System.Windows.Forms.ListBox
    Friend WithEvents retrieveButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents passwordText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents renameButton As System.Windows.Forms.Button
End Class
