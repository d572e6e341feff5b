<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class searchPropForm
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
        Me.idPanel = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.idText = New System.Windows.Forms.TextBox
        Me.maxIdLabel = New System.Windows.Forms.Label
        Me.idSearchButton = New System.Windows.Forms.Button
        Me.contentPanel = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.contentText = New System.Windows.Forms.TextBox
        Me.andCheck = New System.Windows.Forms.CheckBox
        Me.previousButton = New System.Windows.Forms.Button
        Me.clearfButton = New System.Windows.Forms.Button
        Me.contentSearchButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.maxCombo = New System.Windows.Forms.ComboBox
        Me.cancelSearchButton = New System.Windows.Forms.Button
        Me.exitButton = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.candFiles = New System.Windows.Forms.ListBox
        Me.listPanel = New System.Windows.Forms.Panel
        Me.numButton = New System.Windows.Forms.Button
        Me.clearButton = New System.Windows.Forms.Button
        Me.removeButton = New System.Windows.Forms.Button
        Me.accumulateCheck = New System.Windows.Forms.CheckBox
        Me.acceptFilesButton = New System.Windows.Forms.Button
        Me.messageLabel = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.idPanel.SuspendLayout()
        Me.contentPanel.SuspendLayout()
        Me.listPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(226, 19)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Search Files by ID or Content:"
        '
        'idPanel
        '
        Me.idPanel.Controls.Add(Me.Label2)
        Me.idPanel.Controls.Add(Me.idText)
        Me.idPanel.Controls.Add(Me.maxIdLabel)
        Me.idPanel.Controls.Add(Me.idSearchButton)
        Me.idPanel.Location = New System.Drawing.Point(10, 33)
        Me.idPanel.Name = "idPanel"
        Me.idPanel.Size = New System.Drawing.Size(368, 105)
        Me.idPanel.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(6, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(246, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Document ID(s), separated by commas:"
        '
        'idText
        '
        Me.idText.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.idText.Location = New System.Drawing.Point(9, 30)
        Me.idText.Name = "idText"
        Me.idText.Size = New System.Drawing.Size(350, 22)
        Me.idText.TabIndex = 1
        '
        'maxIdLabel
        '
        Me.maxIdLabel.AutoSize = True
        Me.maxIdLabel.ForeColor = System.Drawing.Color.Navy
        Me.maxIdLabel.Location = New System.Drawing.Point(6, 68)
        Me.maxIdLabel.Name = "maxIdLabel"
        Me.maxIdLabel.Size = New System.Drawing.Size(76, 15)
        Me.maxIdLabel.TabIndex = 2
        Me.maxIdLabel.Text = "Highest ID:"
        '
        'idSearchButton
        '
        Me.idSearchButton.ForeColor = System.Drawing.Color.Navy
        Me.idSearchButton.Location = New System.Drawing.Point(258, 60)
        Me.idSearchButton.Name = "idSearchButton"
        Me.idSearchButton.Size = New System.Drawing.Size(101, 32)
        Me.idSearchButton.TabIndex = 3
        Me.idSearchButton.Text = "Search ID"
        Me.idSearchButton.UseVisualStyleBackColor = True
        '
        'contentPanel
        '
        Me.contentPanel.Controls.Add(Me.Label3)
        Me.contentPanel.Controls.Add(Me.contentText)
        Me.contentPanel.Controls.Add(Me.andCheck)
        Me.contentPanel.Controls.Add(Me.previousButton)
        Me.contentPanel.Controls.Add(Me.clearfButton)
        Me.contentPanel.Controls.Add(Me.contentSearchButton)
        Me.contentPanel.Location = New System.Drawing.Point(10, 146)
        Me.contentPanel.Name = "contentPanel"
        Me.contentPanel.Size = New System.Drawing.Size(368, 270)
        Me.contentPanel.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(6, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(290, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Words in Content (at least 3 characters each):"
        '
        'contentText
        '
        Me.contentText.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.contentText.Location = New System.Drawing.Point(9, 30)
        Me.contentText.Multiline = True
        Me.contentText.Name = "contentText"
        Me.contentText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.contentText.Size = New System.Drawing.Size(350, 150)
        Me.contentText.TabIndex = 1
        '
        'andCheck
        '
        Me.andCheck.AutoSize = True
        Me.andCheck.Checked = True
        Me.andCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.andCheck.ForeColor = System.Drawing.Color.Navy
        Me.andCheck.Location = New System.Drawing.Point(9, 190)
        Me.andCheck.Name = "andCheck"
        Me.andCheck.Size = New System.Drawing.Size(263, 19)
        Me.andCheck.TabIndex = 2
        Me.andCheck.Text = "And (all words); unchecked: Or (any word)"
        Me.andCheck.UseVisualStyleBackColor = True
        '
        'previousButton
        '
        Me.previousButton.ForeColor = System.Drawing.Color.Navy
        Me.previousButton.Location = New System.Drawing.Point(9, 226)
        Me.previousButton.Name = "previousButton"
        Me.previousButton.Size = New System.Drawing.Size(81, 32)
        Me.previousButton.TabIndex = 3
        Me.previousButton.Text = "Previous"
        Me.previousButton.UseVisualStyleBackColor = True
        '
        'clearfButton
        '
        Me.clearfButton.ForeColor = System.Drawing.Color.Navy
        Me.clearfButton.Location = New System.Drawing.Point(96, 226)
        Me.clearfButton.Name = "clearfButton"
        Me.clearfButton.Size = New System.Drawing.Size(73, 32)
        Me.clearfButton.TabIndex = 4
        Me.clearfButton.Text = "Clear"
        Me.clearfButton.UseVisualStyleBackColor = True
        '
        'contentSearchButton
        '
        Me.contentSearchButton.ForeColor = System.Drawing.Color.Navy
        Me.contentSearchButton.Location = New System.Drawing.Point(258, 226)
        Me.contentSearchButton.Name = "contentSearchButton"
        Me.contentSearchButton.Size = New System.Drawing.Size(101, 32)
        Me.contentSearchButton.TabIndex = 5
        Me.contentSearchButton.Text = "Search Content"
        Me.contentSearchButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(12, 432)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 15)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Max. # of Files:"
        '
        'maxCombo
        '
        Me.maxCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.maxCombo.FormattingEnabled = True
        Me.maxCombo.Items.AddRange(New Object() {"100", "500", "1000", "5000", "10000", "20000", "50000"})
        Me.maxCombo.Location = New System.Drawing.Point(110, 428)
        Me.maxCombo.Name = "maxCombo"
        Me.maxCombo.Size = New System.Drawing.Size(84, 23)
        Me.maxCombo.TabIndex = 2
        '
        'cancelSearchButton
        '
        Me.cancelSearchButton.Enabled = False
        Me.cancelSearchButton.ForeColor = System.Drawing.Color.Maroon
        Me.cancelSearchButton.Location = New System.Drawing.Point(277, 424)
        Me.cancelSearchButton.Name = "cancelSearchButton"
        Me.cancelSearchButton.Size = New System.Drawing.Size(101, 32)
        Me.cancelSearchButton.TabIndex = 3
        Me.cancelSearchButton.Text = "Cancel"
        Me.cancelSearchButton.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.exitButton.ForeColor = System.Drawing.Color.Navy
        Me.exitButton.Location = New System.Drawing.Point(10, 484)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(83, 42)
        Me.exitButton.TabIndex = 9
        Me.exitButton.Text = "Exit"
        Me.exitButton.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(384, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 15)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Files Found:"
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
        Me.candFiles.Size = New System.Drawing.Size(382, 379)
        Me.candFiles.TabIndex = 4
        '
        'listPanel
        '
        Me.listPanel.Controls.Add(Me.numButton)
        Me.listPanel.Controls.Add(Me.clearButton)
        Me.listPanel.Controls.Add(Me.removeButton)
        Me.listPanel.Location = New System.Drawing.Point(384, 420)
        Me.listPanel.Name = "listPanel"
        Me.listPanel.Size = New System.Drawing.Size(382, 36)
        Me.listPanel.TabIndex = 5
        '
        'numButton
        '
        Me.numButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numButton.ForeColor = System.Drawing.Color.Navy
        Me.numButton.Location = New System.Drawing.Point(0, 3)
        Me.numButton.Name = "numButton"
        Me.numButton.Size = New System.Drawing.Size(70, 30)
        Me.numButton.TabIndex = 0
        Me.numButton.Text = "# Files"
        Me.numButton.UseVisualStyleBackColor = True
        '
        'clearButton
        '
        Me.clearButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearButton.ForeColor = System.Drawing.Color.Navy
        Me.clearButton.Location = New System.Drawing.Point(76, 3)
        Me.clearButton.Name = "clearButton"
        Me.clearButton.Size = New System.Drawing.Size(70, 30)
        Me.clearButton.TabIndex = 1
        Me.clearButton.Text = "Clear"
        Me.clearButton.UseVisualStyleBackColor = True
        '
        'removeButton
        '
        Me.removeButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeButton.ForeColor = System.Drawing.Color.Navy
        Me.removeButton.Location = New System.Drawing.Point(152, 3)
        Me.removeButton.Name = "removeButton"
        Me.removeButton.Size = New System.Drawing.Size(70, 30)
        Me.removeButton.TabIndex = 2
        Me.removeButton.Text = "Remove"
        Me.removeButton.UseVisualStyleBackColor = True
        '
        'accumulateCheck
        '
        Me.accumulateCheck.AutoSize = True
        Me.accumulateCheck.Checked = True
        Me.accumulateCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.accumulateCheck.ForeColor = System.Drawing.Color.Navy
        Me.accumulateCheck.Location = New System.Drawing.Point(384, 470)
        Me.accumulateCheck.Name = "accumulateCheck"
        Me.accumulateCheck.Size = New System.Drawing.Size(209, 19)
        Me.accumulateCheck.TabIndex = 6
        Me.accumulateCheck.Text = "Accumulate on Current Selection"
        Me.accumulateCheck.UseVisualStyleBackColor = True
        '
        'acceptFilesButton
        '
        Me.acceptFilesButton.ForeColor = System.Drawing.Color.Navy
        Me.acceptFilesButton.Location = New System.Drawing.Point(683, 462)
        Me.acceptFilesButton.Name = "acceptFilesButton"
        Me.acceptFilesButton.Size = New System.Drawing.Size(83, 42)
        Me.acceptFilesButton.TabIndex = 7
        Me.acceptFilesButton.Text = "Accept"
        Me.acceptFilesButton.UseVisualStyleBackColor = True
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(110, 505)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(40, 16)
        Me.messageLabel.TabIndex = 23
        Me.messageLabel.Text = "Label"
        Me.messageLabel.Visible = False
        '
        'searchPropForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.acceptFilesButton)
        Me.Controls.Add(Me.accumulateCheck)
        Me.Controls.Add(Me.listPanel)
        Me.Controls.Add(Me.candFiles)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.cancelSearchButton)
        Me.Controls.Add(Me.maxCombo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.contentPanel)
        Me.Controls.Add(Me.idPanel)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "searchPropForm"
        Me.Text = "Search Files by ID or Content"
        Me.idPanel.ResumeLayout(False)
        Me.idPanel.PerformLayout()
        Me.contentPanel.ResumeLayout(False)
        Me.contentPanel.PerformLayout()
        Me.listPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents idPanel As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents idText As System.Windows.Forms.TextBox
    Friend WithEvents maxIdLabel As System.Windows.Forms.Label
    Friend WithEvents idSearchButton As System.Windows.Forms.Button
    Friend WithEvents contentPanel As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents contentText As System.Windows.Forms.TextBox
    Friend WithEvents andCheck As System.Windows.Forms.CheckBox
    Friend WithEvents previousButton As System.Windows.Forms.Button
    Friend WithEvents clearfButton As System.Windows.Forms.Button
    Friend WithEvents contentSearchButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents maxCombo As System.Windows.Forms.ComboBox
    Friend WithEvents cancelSearchButton As System.Windows.Forms.Button
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents candFiles As System.Windows.Forms.ListBox
    Friend WithEvents listPanel As System.Windows.Forms.Panel
    Friend WithEvents numButton As System.Windows.Forms.Button
    Friend WithEvents clearButton As System.Windows.Forms.Button
    Friend WithEvents removeButton As System.Windows.Forms.Button
    Friend WithEvents accumulateCheck As System.Windows.Forms.CheckBox
    Friend WithEvents acceptFilesButton As System.Windows.Forms.Button
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
