<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class copyFileForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(copyFileForm))
        Me.modeLabel = New System.Windows.Forms.Label
        Me.pathLabel = New System.Windows.Forms.Label
        Me.sourceFileList = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.driveCombo = New System.Windows.Forms.ComboBox
        Me.browseFolderButton = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.targetPathText = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.exitButton = New System.Windows.Forms.Button
        Me.copyButton = New System.Windows.Forms.Button
        Me.messageLabel = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.exitCheck = New System.Windows.Forms.CheckBox
        Me.overwriteCheck = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'modeLabel
        '
        Me.modeLabel.AutoSize = True
        Me.modeLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modeLabel.ForeColor = System.Drawing.Color.Navy
        Me.modeLabel.Location = New System.Drawing.Point(170, 9)
        Me.modeLabel.Name = "modeLabel"
        Me.modeLabel.Size = New System.Drawing.Size(196, 19)
        Me.modeLabel.TabIndex = 24
        Me.modeLabel.Text = "Selected File(s) to be copied"
        '
        'pathLabel
        '
        Me.pathLabel.AutoSize = True
        Me.pathLabel.Location = New System.Drawing.Point(4, 26)
        Me.pathLabel.Name = "pathLabel"
        Me.pathLabel.Size = New System.Drawing.Size(129, 15)
        Me.pathLabel.TabIndex = 25
        Me.pathLabel.Text = "Selected Source Files:"
        '
        'sourceFileList
        '
        Me.sourceFileList.FormattingEnabled = True
        Me.sourceFileList.HorizontalScrollbar = True
        Me.sourceFileList.ItemHeight = 15
        Me.sourceFileList.Location = New System.Drawing.Point(15, 47)
        Me.sourceFileList.Name = "sourceFileList"
        Me.sourceFileList.Size = New System.Drawing.Size(538, 154)
        Me.sourceFileList.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 217)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 15)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Select Destination:"
        '
        'driveCombo
        '
        Me.driveCombo.FormattingEnabled = True
        Me.driveCombo.Location = New System.Drawing.Point(128, 240)
        Me.driveCombo.Name = "driveCombo"
        Me.driveCombo.Size = New System.Drawing.Size(89, 23)
        Me.driveCombo.TabIndex = 28
        '
        'browseFolderButton
        '
        Me.browseFolderButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.browseFolderButton.Image = CType(resources.GetObject("browseFolderButton.Image"), System.Drawing.Image)
        Me.browseFolderButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.browseFolderButton.Location = New System.Drawing.Point(248, 234)
        Me.browseFolderButton.Name = "browseFolderButton"
        Me.browseFolderButton.Size = New System.Drawing.Size(207, 33)
        Me.browseFolderButton.TabIndex = 29
        Me.browseFolderButton.Text = "Browse to Select Directory"
        Me.browseFolderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.browseFolderButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 243)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 15)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Drive:"
        '
        'targetPathText
        '
        Me.targetPathText.Location = New System.Drawing.Point(15, 290)
        Me.targetPathText.Multiline = True
        Me.targetPathText.Name = "targetPathText"
        Me.targetPathText.ReadOnly = True
        Me.targetPathText.Size = New System.Drawing.Size(538, 55)
        Me.targetPathText.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 272)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 15)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Destination:"
        '
        'exitButton
        '
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(483, 371)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(70, 46)
        Me.exitButton.TabIndex = 33
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'copyButton
        '
        Me.copyButton.Image = CType(resources.GetObject("copyButton.Image"), System.Drawing.Image)
        Me.copyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.copyButton.Location = New System.Drawing.Point(15, 359)
        Me.copyButton.Name = "copyButton"
        Me.copyButton.Size = New System.Drawing.Size(141, 36)
        Me.copyButton.TabIndex = 171
        Me.copyButton.Text = "Proceed to Copy"
        Me.copyButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.copyButton.UseVisualStyleBackColor = True
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(12, 408)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(60, 16)
        Me.messageLabel.TabIndex = 172
        Me.messageLabel.Text = "Message:"
        Me.messageLabel.Visible = False
        '
        'exitCheck
        '
        Me.exitCheck.AutoSize = True
        Me.exitCheck.Checked = True
        Me.exitCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.exitCheck.Location = New System.Drawing.Point(174, 386)
        Me.exitCheck.Name = "exitCheck"
        Me.exitCheck.Size = New System.Drawing.Size(142, 19)
        Me.exitCheck.TabIndex = 173
        Me.exitCheck.Text = "&& Exit on Completion"
        Me.exitCheck.UseVisualStyleBackColor = True
        '
        'overwriteCheck
        '
        Me.overwriteCheck.AutoSize = True
        Me.overwriteCheck.Checked = True
        Me.overwriteCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.overwriteCheck.Location = New System.Drawing.Point(174, 359)
        Me.overwriteCheck.Name = "overwriteCheck"
        Me.overwriteCheck.Size = New System.Drawing.Size(123, 19)
        Me.overwriteCheck.TabIndex = 174
        Me.overwriteCheck.Text = "Overwrite if same"
        Me.overwriteCheck.UseVisualStyleBackColor = True
        '
        'copyFileForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(565, 433)
        Me.Controls.Add(Me.overwriteCheck)
        Me.Controls.Add(Me.exitCheck)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.copyButton)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.targetPathText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.browseFolderButton)
        Me.Controls.Add(Me.driveCombo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.sourceFileList)
        Me.Controls.Add(Me.pathLabel)
        Me.Controls.Add(Me.modeLabel)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "copyFileForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Copy File(s)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents modeLabel As System.Windows.Forms.Label
    Friend WithEvents pathLabel As System.Windows.Forms.Label
    Friend WithEvents sourceFileList As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents driveCombo As System.Windows.Forms.ComboBox
    Friend WithEvents browseFolderButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents targetPathText As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents copyButton As System.Windows.Forms.Button
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents exitCheck As System.Windows.Forms.CheckBox
    Friend WithEvents overwriteCheck As System.Windows.Forms.CheckBox
End Class
