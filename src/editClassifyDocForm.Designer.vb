<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class editClassifyDocForm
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
        Me.headLabel = New System.Windows.Forms.Label
        Me.classifyPanel = New System.Windows.Forms.Panel
        Me.toLabel = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.classifierValueCombo = New System.Windows.Forms.ComboBox
        Me.classifiercheckBox = New System.Windows.Forms.CheckBox
        Me.resButton = New System.Windows.Forms.Button
        Me.saveClassButton = New System.Windows.Forms.Button
        Me.messageLabel = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ixnonorDirText = New System.Windows.Forms.TextBox
        Me.displayCombo = New System.Windows.Forms.ComboBox
        Me.currentFiles = New System.Windows.Forms.ListBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.retrieveButton = New System.Windows.Forms.Button
        Me.saveButton = New System.Windows.Forms.Button
        Me.removeFoundButton = New System.Windows.Forms.Button
        Me.clearFoundButton = New System.Windows.Forms.Button
        Me.numFoundButton = New System.Windows.Forms.Button
        Me.sortFoundButton = New System.Windows.Forms.Button
        Me.viewFoundButton = New System.Windows.Forms.Button
        Me.cancelSearchButton = New System.Windows.Forms.Button
        Me.exitButton = New System.Windows.Forms.Button
        Me.backButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.classifyPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'headLabel
        '
        Me.headLabel.AutoSize = True
        Me.headLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headLabel.ForeColor = System.Drawing.Color.Navy
        Me.headLabel.Location = New System.Drawing.Point(12, 7)
        Me.headLabel.Name = "headLabel"
        Me.headLabel.Size = New System.Drawing.Size(196, 19)
        Me.headLabel.TabIndex = 30
        Me.headLabel.Text = "Classification of File(s):"
        '
        'classifyPanel
        '
        Me.classifyPanel.AutoScroll = True
        Me.classifyPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.classifyPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.classifyPanel.Controls.Add(Me.toLabel)
        Me.classifyPanel.Controls.Add(Me.ListBox1)
        Me.classifyPanel.Controls.Add(Me.classifierValueCombo)
        Me.classifyPanel.Controls.Add(Me.classifiercheckBox)
        Me.classifyPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.classifyPanel.ForeColor = System.Drawing.Color.Navy
        Me.classifyPanel.Location = New System.Drawing.Point(10, 33)
        Me.classifyPanel.Name = "classifyPanel"
        Me.classifyPanel.Size = New System.Drawing.Size(368, 405)
        Me.classifyPanel.TabIndex = 0
        '
        'toLabel
        '
        Me.toLabel.AutoSize = True
        Me.toLabel.Location = New System.Drawing.Point(296, 127)
        Me.toLabel.Name = "toLabel"
        Me.toLabel.Size = New System.Drawing.Size(27, 16)
        Me.toLabel.TabIndex = 27
        Me.toLabel.Text = "To"
        Me.toLabel.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(15, 38)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(308, 36)
        Me.ListBox1.TabIndex = 26
        Me.ListBox1.Visible = False
        '
        'classifierValueCombo
        '
        Me.classifierValueCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.classifierValueCombo.ForeColor = System.Drawing.Color.Navy
        Me.classifierValueCombo.FormattingEnabled = True
        Me.classifierValueCombo.Location = New System.Drawing.Point(15, 80)
        Me.classifierValueCombo.Name = "classifierValueCombo"
        Me.classifierValueCombo.Size = New System.Drawing.Size(308, 24)
        Me.classifierValueCombo.TabIndex = 25
        Me.classifierValueCombo.Visible = False
        '
        'classifiercheckBox
        '
        Me.classifiercheckBox.AutoSize = True
        Me.classifiercheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.classifiercheckBox.Location = New System.Drawing.Point(6, 12)
        Me.classifiercheckBox.MinimumSize = New System.Drawing.Size(260, 0)
        Me.classifiercheckBox.Name = "classifiercheckBox"
        Me.classifiercheckBox.Size = New System.Drawing.Size(260, 20)
        Me.classifiercheckBox.TabIndex = 0
        Me.classifiercheckBox.Text = "CheckBox1"
        Me.classifiercheckBox.UseVisualStyleBackColor = True
        Me.classifiercheckBox.Visible = False
        '
        'resButton
        '
        Me.resButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.resButton.ForeColor = System.Drawing.Color.Navy
        Me.resButton.Location = New System.Drawing.Point(10, 444)
        Me.resButton.Name = "resButton"
        Me.resButton.Size = New System.Drawing.Size(81, 35)
        Me.resButton.TabIndex = 1
        Me.resButton.Text = "Reset"
        Me.resButton.UseVisualStyleBackColor = True
        '
        'saveClassButton
        '
        Me.saveClassButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveClassButton.ForeColor = System.Drawing.Color.Navy
        Me.saveClassButton.Location = New System.Drawing.Point(198, 444)
        Me.saveClassButton.Name = "saveClassButton"
        Me.saveClassButton.Size = New System.Drawing.Size(180, 35)
        Me.saveClassButton.TabIndex = 2
        Me.saveClassButton.Text = "Save Classification"
        Me.saveClassButton.UseVisualStyleBackColor = True
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(10, 495)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(68, 16)
        Me.messageLabel.TabIndex = 33
        Me.messageLabel.Text = "Message ..."
        Me.messageLabel.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(362, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 15)
        Me.Label3.TabIndex = 73
        Me.Label3.Text = "Current Selection:"
        '
        'ixnonorDirText
        '
        Me.ixnonorDirText.Location = New System.Drawing.Point(476, 7)
        Me.ixnonorDirText.Name = "ixnonorDirText"
        Me.ixnonorDirText.ReadOnly = True
        Me.ixnonorDirText.Size = New System.Drawing.Size(86, 22)
        Me.ixnonorDirText.TabIndex = 74
        '
        'displayCombo
        '
        Me.displayCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.displayCombo.FormattingEnabled = True
        Me.displayCombo.Items.AddRange(New Object() {"Display File Name", "Display Full Name", "Display ID & File Name", "Display ID & Full Name", "Display Full Name & File Info"})
        Me.displayCombo.Location = New System.Drawing.Point(568, 7)
        Me.displayCombo.Name = "displayCombo"
        Me.displayCombo.Size = New System.Drawing.Size(197, 23)
        Me.displayCombo.TabIndex = 4
        '
        'currentFiles
        '
        Me.currentFiles.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.currentFiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.currentFiles.FormattingEnabled = True
        Me.currentFiles.HorizontalScrollbar = True
        Me.currentFiles.ItemHeight = 15
        Me.currentFiles.Location = New System.Drawing.Point(384, 35)
        Me.currentFiles.Name = "currentFiles"
        Me.currentFiles.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.currentFiles.Size = New System.Drawing.Size(382, 334)
        Me.currentFiles.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.retrieveButton)
        Me.Panel2.Controls.Add(Me.saveButton)
        Me.Panel2.Controls.Add(Me.removeFoundButton)
        Me.Panel2.Controls.Add(Me.clearFoundButton)
        Me.Panel2.Controls.Add(Me.numFoundButton)
        Me.Panel2.Controls.Add(Me.sortFoundButton)
        Me.Panel2.Controls.Add(Me.viewFoundButton)
        Me.Panel2.Location = New System.Drawing.Point(384, 373)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(382, 67)
        Me.Panel2.TabIndex = 6
        '
        'retrieveButton
        '
        Me.retrieveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.retrieveButton.ForeColor = System.Drawing.Color.Navy
        Me.retrieveButton.Location = New System.Drawing.Point(0, 3)
        Me.retrieveButton.Name = "retrieveButton"
        Me.retrieveButton.Size = New System.Drawing.Size(81, 30)
        Me.retrieveButton.TabIndex = 0
        Me.retrieveButton.Text = "Retrieve"
        Me.retrieveButton.UseVisualStyleBackColor = True
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.ForeColor = System.Drawing.Color.Navy
        Me.saveButton.Location = New System.Drawing.Point(0, 34)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(81, 30)
        Me.saveButton.TabIndex = 1
        Me.saveButton.Text = "Save"
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'removeFoundButton
        '
        Me.removeFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeFoundButton.ForeColor = System.Drawing.Color.Navy
        Me.removeFoundButton.Location = New System.Drawing.Point(85, 3)
        Me.removeFoundButton.Name = "removeFoundButton"
        Me.removeFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.removeFoundButton.TabIndex = 2
        Me.removeFoundButton.Text = "Remove"
        Me.removeFoundButton.UseVisualStyleBackColor = True
        '
        'clearFoundButton
        '
        Me.clearFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearFoundButton.ForeColor = System.Drawing.Color.Navy
        Me.clearFoundButton.Location = New System.Drawing.Point(85, 34)
        Me.clearFoundButton.Name = "clearFoundButton"
        Me.clearFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.clearFoundButton.TabIndex = 3
        Me.clearFoundButton.Text = "Clear"
        Me.clearFoundButton.UseVisualStyleBackColor = True
        '
        'numFoundButton
        '
        Me.numFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numFoundButton.ForeColor = System.Drawing.Color.Navy
        Me.numFoundButton.Location = New System.Drawing.Point(159, 3)
        Me.numFoundButton.Name = "numFoundButton"
        Me.numFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.numFoundButton.TabIndex = 4
        Me.numFoundButton.Text = "# Files"
        Me.numFoundButton.UseVisualStyleBackColor = True
        '
        'sortFoundButton
        '
        Me.sortFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortFoundButton.ForeColor = System.Drawing.Color.Navy
        Me.sortFoundButton.Location = New System.Drawing.Point(159, 34)
        Me.sortFoundButton.Name = "sortFoundButton"
        Me.sortFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.sortFoundButton.TabIndex = 5
        Me.sortFoundButton.Text = "Sort"
        Me.sortFoundButton.UseVisualStyleBackColor = True
        '
        'viewFoundButton
        '
        Me.viewFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewFoundButton.ForeColor = System.Drawing.Color.Navy
        Me.viewFoundButton.Location = New System.Drawing.Point(233, 3)
        Me.viewFoundButton.Name = "viewFoundButton"
        Me.viewFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.viewFoundButton.TabIndex = 6
        Me.viewFoundButton.Text = "View"
        Me.viewFoundButton.UseVisualStyleBackColor = True
        '
        'cancelSearchButton
        '
        Me.cancelSearchButton.Enabled = False
        Me.cancelSearchButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancelSearchButton.ForeColor = System.Drawing.Color.Maroon
        Me.cancelSearchButton.Location = New System.Drawing.Point(384, 444)
        Me.cancelSearchButton.Name = "cancelSearchButton"
        Me.cancelSearchButton.Size = New System.Drawing.Size(68, 35)
        Me.cancelSearchButton.TabIndex = 75
        Me.cancelSearchButton.Text = "Cancel"
        Me.cancelSearchButton.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.ForeColor = System.Drawing.Color.Navy
        Me.exitButton.Location = New System.Drawing.Point(582, 482)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(89, 39)
        Me.exitButton.TabIndex = 19
        Me.exitButton.Text = "Exit to Abstract"
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'backButton
        '
        Me.backButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.backButton.ForeColor = System.Drawing.Color.Navy
        Me.backButton.Location = New System.Drawing.Point(676, 482)
        Me.backButton.Name = "backButton"
        Me.backButton.Size = New System.Drawing.Size(89, 39)
        Me.backButton.TabIndex = 21
        Me.backButton.Text = "Exit"
        Me.backButton.UseVisualStyleBackColor = True
        '
        'editClassifyDocForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.backButton)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.cancelSearchButton)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.currentFiles)
        Me.Controls.Add(Me.displayCombo)
        Me.Controls.Add(Me.ixnonorDirText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.saveClassButton)
        Me.Controls.Add(Me.resButton)
        Me.Controls.Add(Me.classifyPanel)
        Me.Controls.Add(Me.headLabel)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "editClassifyDocForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Classification"
        Me.classifyPanel.ResumeLayout(False)
        Me.classifyPanel.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents headLabel As System.Windows.Forms.Label
    Friend WithEvents classifyPanel As System.Windows.Forms.Panel
    Friend WithEvents toLabel As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents classifierValueCombo As System.Windows.Forms.ComboBox
    Friend WithEvents classifiercheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents resButton As System.Windows.Forms.Button
    Friend WithEvents saveClassButton As System.Windows.Forms.Button
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ixnonorDirText As System.Windows.Forms.TextBox
    Friend WithEvents displayCombo As System.Windows.Forms.ComboBox
    Friend WithEvents currentFiles As System.Windows.Forms.ListBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents retrieveButton As System.Windows.Forms.Button
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents removeFoundButton As System.Windows.Forms.Button
    Friend WithEvents clearFoundButton As System.Windows.Forms.Button
    Friend WithEvents numFoundButton As System.Windows.Forms.Button
    Friend WithEvents sortFoundButton As System.Windows.Forms.Button
    Friend WithEvents viewFoundButton As System.Windows.Forms.Button
    Friend WithEvents cancelSearchButton As System.Windows.Forms.Button
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents backButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
