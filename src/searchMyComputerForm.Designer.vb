<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class searchMyComputerForm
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.targetDirList = New System.Windows.Forms.ListBox
        Me.addTargetButton = New System.Windows.Forms.Button
        Me.removeTargetButton = New System.Windows.Forms.Button
        Me.retrieveTargetButton = New System.Windows.Forms.Button
        Me.saveTargetButton = New System.Windows.Forms.Button
        Me.excludeCheck = New System.Windows.Forms.CheckBox
        Me.excludeList = New System.Windows.Forms.ListBox
        Me.addExcludeButton = New System.Windows.Forms.Button
        Me.removeExcludeButton = New System.Windows.Forms.Button
        Me.retrieveExcludeButton = New System.Windows.Forms.Button
        Me.saveExcludeButton = New System.Windows.Forms.Button
        Me.subDirCheck = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.fileNameText = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.contentText = New System.Windows.Forms.TextBox
        Me.andCheck = New System.Windows.Forms.CheckBox
        Me.exitButton = New System.Windows.Forms.Button
        Me.seeButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.maxCombo = New System.Windows.Forms.ComboBox
        Me.searchButton = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.candFiles = New System.Windows.Forms.ListBox
        Me.cancelSearchButton = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.retrieveButton = New System.Windows.Forms.Button
        Me.removeButton = New System.Windows.Forms.Button
        Me.numButton = New System.Windows.Forms.Button
        Me.viewButton = New System.Windows.Forms.Button
        Me.saveButton = New System.Windows.Forms.Button
        Me.clearButton = New System.Windows.Forms.Button
        Me.sortButton = New System.Windows.Forms.Button
        Me.messageLabel = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(235, 19)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Search Files on My Computer:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 15)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Target Directories:"
        '
        'targetDirList
        '
        Me.targetDirList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.targetDirList.FormattingEnabled = True
        Me.targetDirList.HorizontalScrollbar = True
        Me.targetDirList.ItemHeight = 15
        Me.targetDirList.Location = New System.Drawing.Point(10, 50)
        Me.targetDirList.Name = "targetDirList"
        Me.targetDirList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.targetDirList.Size = New System.Drawing.Size(290, 109)
        Me.targetDirList.TabIndex = 0
        '
        'addTargetButton
        '
        Me.addTargetButton.Location = New System.Drawing.Point(306, 50)
        Me.addTargetButton.Name = "addTargetButton"
        Me.addTargetButton.Size = New System.Drawing.Size(72, 26)
        Me.addTargetButton.TabIndex = 1
        Me.addTargetButton.Text = "Add"
        Me.addTargetButton.UseVisualStyleBackColor = True
        '
        'removeTargetButton
        '
        Me.removeTargetButton.Location = New System.Drawing.Point(306, 78)
        Me.removeTargetButton.Name = "removeTargetButton"
        Me.removeTargetButton.Size = New System.Drawing.Size(72, 26)
        Me.removeTargetButton.TabIndex = 2
        Me.removeTargetButton.Text = "Remove"
        Me.removeTargetButton.UseVisualStyleBackColor = True
        '
        'retrieveTargetButton
        '
        Me.retrieveTargetButton.Location = New System.Drawing.Point(306, 106)
        Me.retrieveTargetButton.Name = "retrieveTargetButton"
        Me.retrieveTargetButton.Size = New System.Drawing.Size(72, 26)
        Me.retrieveTargetButton.TabIndex = 3
        Me.retrieveTargetButton.Text = "Retrieve"
        Me.retrieveTargetButton.UseVisualStyleBackColor = True
        '
        'saveTargetButton
        '
        Me.saveTargetButton.Location = New System.Drawing.Point(306, 134)
        Me.saveTargetButton.Name = "saveTargetButton"
        Me.saveTargetButton.Size = New System.Drawing.Size(72, 26)
        Me.saveTargetButton.TabIndex = 4
        Me.saveTargetButton.Text = "Save"
        Me.saveTargetButton.UseVisualStyleBackColor = True
        '
        'excludeCheck
        '
        Me.excludeCheck.AutoSize = True
        Me.excludeCheck.Location = New System.Drawing.Point(10, 165)
        Me.excludeCheck.Name = "excludeCheck"
        Me.excludeCheck.Size = New System.Drawing.Size(149, 19)
        Me.excludeCheck.TabIndex = 5
        Me.excludeCheck.Text = "Exclude Directories:"
        Me.excludeCheck.UseVisualStyleBackColor = True
        '
        'excludeList
        '
        Me.excludeList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.excludeList.FormattingEnabled = True
        Me.excludeList.HorizontalScrollbar = True
        Me.excludeList.ItemHeight = 15
        Me.excludeList.Location = New System.Drawing.Point(10, 186)
        Me.excludeList.Name = "excludeList"
        Me.excludeList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.excludeList.Size = New System.Drawing.Size(290, 109)
        Me.excludeList.TabIndex = 6
        '
        'addExcludeButton
        '
        Me.addExcludeButton.Location = New System.Drawing.Point(306, 186)
        Me.addExcludeButton.Name = "addExcludeButton"
        Me.addExcludeButton.Size = New System.Drawing.Size(72, 26)
        Me.addExcludeButton.TabIndex = 7
        Me.addExcludeButton.Text = "Add"
        Me.addExcludeButton.UseVisualStyleBackColor = True
        '
        'removeExcludeButton
        '
        Me.removeExcludeButton.Location = New System.Drawing.Point(306, 214)
        Me.removeExcludeButton.Name = "removeExcludeButton"
        Me.removeExcludeButton.Size = New System.Drawing.Size(72, 26)
        Me.removeExcludeButton.TabIndex = 8
        Me.removeExcludeButton.Text = "Remove"
        Me.removeExcludeButton.UseVisualStyleBackColor = True
        '
        'retrieveExcludeButton
        '
        Me.retrieveExcludeButton.Location = New System.Drawing.Point(306, 242)
        Me.retrieveExcludeButton.Name = "retrieveExcludeButton"
        Me.retrieveExcludeButton.Size = New System.Drawing.Size(72, 26)
        Me.retrieveExcludeButton.TabIndex = 9
        Me.retrieveExcludeButton.Text = "Retrieve"
        Me.retrieveExcludeButton.UseVisualStyleBackColor = True
        '
        'saveExcludeButton
        '
        Me.saveExcludeButton.Location = New System.Drawing.Point(306, 270)
        Me.saveExcludeButton.Name = "saveExcludeButton"
        Me.saveExcludeButton.Size = New System.Drawing.Size(72, 26)
        Me.saveExcludeButton.TabIndex = 10
        Me.saveExcludeButton.Text = "Save"
        Me.saveExcludeButton.UseVisualStyleBackColor = True
        '
        'subDirCheck
        '
        Me.subDirCheck.AutoSize = True
        Me.subDirCheck.Checked = True
        Me.subDirCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.subDirCheck.Location = New System.Drawing.Point(10, 303)
        Me.subDirCheck.Name = "subDirCheck"
        Me.subDirCheck.Size = New System.Drawing.Size(175, 19)
        Me.subDirCheck.TabIndex = 11
        Me.subDirCheck.Text = "Include Sub Directories"
        Me.subDirCheck.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 328)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 15)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "File Name Words:"
        '
        'fileNameText
        '
        Me.fileNameText.Location = New System.Drawing.Point(10, 346)
        Me.fileNameText.Name = "fileNameText"
        Me.fileNameText.Size = New System.Drawing.Size(368, 22)
        Me.fileNameText.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 374)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 15)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Content Words:"
        '
        'contentText
        '
        Me.contentText.Location = New System.Drawing.Point(10, 392)
        Me.contentText.Name = "contentText"
        Me.contentText.Size = New System.Drawing.Size(368, 22)
        Me.contentText.TabIndex = 13
        '
        'andCheck
        '
        Me.andCheck.AutoSize = True
        Me.andCheck.Location = New System.Drawing.Point(10, 420)
        Me.andCheck.Name = "andCheck"
        Me.andCheck.Size = New System.Drawing.Size(153, 19)
        Me.andCheck.TabIndex = 14
        Me.andCheck.Text = "All Words Needed (And)"
        Me.andCheck.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.Location = New System.Drawing.Point(10, 484)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(83, 42)
        Me.exitButton.TabIndex = 18
        Me.exitButton.Text = "Exit"
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'seeButton
        '
        Me.seeButton.Location = New System.Drawing.Point(104, 484)
        Me.seeButton.Name = "seeButton"
        Me.seeButton.Size = New System.Drawing.Size(83, 42)
        Me.seeButton.TabIndex = 17
        Me.seeButton.Text = "See Files"
        Me.seeButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(197, 482)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 15)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Max. # of Files:"
        '
        'maxCombo
        '
        Me.maxCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.maxCombo.FormattingEnabled = True
        Me.maxCombo.Items.AddRange(New Object() {"100", "500", "1000", "5000", "10000", "20000", "50000"})
        Me.maxCombo.Location = New System.Drawing.Point(201, 500)
        Me.maxCombo.Name = "maxCombo"
        Me.maxCombo.Size = New System.Drawing.Size(84, 23)
        Me.maxCombo.TabIndex = 16
        '
        'searchButton
        '
        Me.searchButton.Location = New System.Drawing.Point(297, 484)
        Me.searchButton.Name = "searchButton"
        Me.searchButton.Size = New System.Drawing.Size(81, 42)
        Me.searchButton.TabIndex = 15
        Me.searchButton.Text = "Search"
        Me.searchButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(384, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 15)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Files Found:"
        '
        'candFiles
        '
        Me.candFiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.candFiles.FormattingEnabled = True
        Me.candFiles.HorizontalScrollbar = True
        Me.candFiles.ItemHeight = 15
        Me.candFiles.Location = New System.Drawing.Point(384, 35)
        Me.candFiles.Name = "candFiles"
        Me.candFiles.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.candFiles.Size = New System.Drawing.Size(382, 394)
        Me.candFiles.TabIndex = 19
        '
        'cancelSearchButton
        '
        Me.cancelSearchButton.Enabled = False
        Me.cancelSearchButton.ForeColor = System.Drawing.Color.Maroon
        Me.cancelSearchButton.Location = New System.Drawing.Point(384, 435)
        Me.cancelSearchButton.Name = "cancelSearchButton"
        Me.cancelSearchButton.Size = New System.Drawing.Size(68, 42)
        Me.cancelSearchButton.TabIndex = 20
        Me.cancelSearchButton.Text = "Cancel"
        Me.cancelSearchButton.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.retrieveButton)
        Me.Panel2.Controls.Add(Me.removeButton)
        Me.Panel2.Controls.Add(Me.numButton)
        Me.Panel2.Controls.Add(Me.viewButton)
        Me.Panel2.Controls.Add(Me.saveButton)
        Me.Panel2.Controls.Add(Me.clearButton)
        Me.Panel2.Controls.Add(Me.sortButton)
        Me.Panel2.Location = New System.Drawing.Point(455, 436)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(310, 67)
        Me.Panel2.TabIndex = 21
        '
        'retrieveButton
        '
        Me.retrieveButton.Location = New System.Drawing.Point(4, 3)
        Me.retrieveButton.Name = "retrieveButton"
        Me.retrieveButton.Size = New System.Drawing.Size(81, 30)
        Me.retrieveButton.TabIndex = 0
        Me.retrieveButton.Text = "Retrieve"
        Me.retrieveButton.UseVisualStyleBackColor = True
        '
        'removeButton
        '
        Me.removeButton.Location = New System.Drawing.Point(88, 3)
        Me.removeButton.Name = "removeButton"
        Me.removeButton.Size = New System.Drawing.Size(70, 30)
        Me.removeButton.TabIndex = 1
        Me.removeButton.Text = "Remove"
        Me.removeButton.UseVisualStyleBackColor = True
        '
        'numButton
        '
        Me.numButton.Location = New System.Drawing.Point(162, 3)
        Me.numButton.Name = "numButton"
        Me.numButton.Size = New System.Drawing.Size(70, 30)
        Me.numButton.TabIndex = 2
        Me.numButton.Text = "# Files"
        Me.numButton.UseVisualStyleBackColor = True
        '
        'viewButton
        '
        Me.viewButton.Location = New System.Drawing.Point(235, 3)
        Me.viewButton.Name = "viewButton"
        Me.viewButton.Size = New System.Drawing.Size(73, 30)
        Me.viewButton.TabIndex = 3
        Me.viewButton.Text = "View"
        Me.viewButton.UseVisualStyleBackColor = True
        '
        'saveButton
        '
        Me.saveButton.Location = New System.Drawing.Point(4, 34)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(81, 30)
        Me.saveButton.TabIndex = 4
        Me.saveButton.Text = "Save"
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'clearButton
        '
        Me.clearButton.Location = New System.Drawing.Point(88, 34)
        Me.clearButton.Name = "clearButton"
        Me.clearButton.Size = New System.Drawing.Size(70, 30)
        Me.clearButton.TabIndex = 5
        Me.clearButton.Text = "Clear"
        Me.clearButton.UseVisualStyleBackColor = True
        '
        'sortButton
        '
        Me.sortButton.Location = New System.Drawing.Point(162, 34)
        Me.sortButton.Name = "sortButton"
        Me.sortButton.Size = New System.Drawing.Size(70, 30)
        Me.sortButton.TabIndex = 6
        Me.sortButton.Text = "Sort"
        Me.sortButton.UseVisualStyleBackColor = True
        '
        'messageLabel
        '
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(10, 442)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(368, 38)
        Me.messageLabel.TabIndex = 36
        Me.messageLabel.Text = "Label"
        Me.messageLabel.Visible = False
        '
        'searchMyComputerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.cancelSearchButton)
        Me.Controls.Add(Me.candFiles)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.searchButton)
        Me.Controls.Add(Me.maxCombo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.seeButton)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.andCheck)
        Me.Controls.Add(Me.contentText)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.fileNameText)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.subDirCheck)
        Me.Controls.Add(Me.saveExcludeButton)
        Me.Controls.Add(Me.retrieveExcludeButton)
        Me.Controls.Add(Me.removeExcludeButton)
        Me.Controls.Add(Me.addExcludeButton)
        Me.Controls.Add(Me.excludeList)
        Me.Controls.Add(Me.excludeCheck)
        Me.Controls.Add(Me.saveTargetButton)
        Me.Controls.Add(Me.retrieveTargetButton)
        Me.Controls.Add(Me.removeTargetButton)
        Me.Controls.Add(Me.addTargetButton)
        Me.Controls.Add(Me.targetDirList)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "searchMyComputerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search My Computer"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents targetDirList As System.Windows.Forms.ListBox
    Friend WithEvents addTargetButton As System.Windows.Forms.Button
    Friend WithEvents removeTargetButton As System.Windows.Forms.Button
    Friend WithEvents retrieveTargetButton As System.Windows.Forms.Button
    Friend WithEvents saveTargetButton As System.Windows.Forms.Button
    Friend WithEvents excludeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents excludeList As System.Windows.Forms.ListBox
    Friend WithEvents addExcludeButton As System.Windows.Forms.Button
    Friend WithEvents removeExcludeButton As System.Windows.Forms.Button
    Friend WithEvents retrieveExcludeButton As System.Windows.Forms.Button
    Friend WithEvents saveExcludeButton As System.Windows.Forms.Button
    Friend WithEvents subDirCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents fileNameText As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents contentText As System.Windows.Forms.TextBox
    Friend WithEvents andCheck As System.Windows.Forms.CheckBox
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents seeButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents maxCombo As System.Windows.Forms.ComboBox
    Friend WithEvents searchButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents candFiles As System.Windows.Forms.ListBox
    Friend WithEvents cancelSearchButton As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents retrieveButton As System.Windows.Forms.Button
    Friend WithEvents removeButton As System.Windows.Forms.Button
    Friend WithEvents numButton As System.Windows.Forms.Button
    Friend WithEvents viewButton As System.Windows.Forms.Button
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents clearButton As System.Windows.Forms.Button
    Friend WithEvents sortButton As System.Windows.Forms.Button
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
