<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class searchCForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(searchCForm))
        Me.currentFiles = New System.Windows.Forms.ListBox
        Me.classifyPanel = New System.Windows.Forms.Panel
        Me.toLabel = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.classifierValueCombo = New System.Windows.Forms.ComboBox
        Me.classifiercheckBox = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.messageLabel = New System.Windows.Forms.Label
        Me.displayCombo = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.numFoundButton = New System.Windows.Forms.Button
        Me.searchButton = New System.Windows.Forms.Button
        Me.removeFoundButton = New System.Windows.Forms.Button
        Me.viewFoundButton = New System.Windows.Forms.Button
        Me.sortFoundButton = New System.Windows.Forms.Button
        Me.saveButton = New System.Windows.Forms.Button
        Me.retrieveButton = New System.Windows.Forms.Button
        Me.clearFoundButton = New System.Windows.Forms.Button
        Me.resButton = New System.Windows.Forms.Button
        Me.exitButton = New System.Windows.Forms.Button
        Me.acceptExitButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ixnonorDirText = New System.Windows.Forms.TextBox
        Me.cancelSearchButton = New System.Windows.Forms.Button
        Me.maxCombo = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.classifyPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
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
        Me.currentFiles.Size = New System.Drawing.Size(382, 394)
        Me.currentFiles.TabIndex = 5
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
        Me.classifyPanel.Size = New System.Drawing.Size(368, 445)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 19)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Search Files by Classifier(s):"
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(381, 505)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(40, 16)
        Me.messageLabel.TabIndex = 33
        Me.messageLabel.Text = "Label"
        Me.messageLabel.Visible = False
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
        'numFoundButton
        '
        Me.numFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numFoundButton.ForeColor = System.Drawing.Color.Navy
        Me.numFoundButton.Image = CType(resources.GetObject("numFoundButton.Image"), System.Drawing.Image)
        Me.numFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numFoundButton.Location = New System.Drawing.Point(162, 3)
        Me.numFoundButton.Name = "numFoundButton"
        Me.numFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.numFoundButton.TabIndex = 8
        Me.numFoundButton.Text = "# Files"
        Me.numFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numFoundButton.UseVisualStyleBackColor = True
        '
        'searchButton
        '
        Me.searchButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.searchButton.ForeColor = System.Drawing.Color.Navy
        Me.searchButton.Image = CType(resources.GetObject("searchButton.Image"), System.Drawing.Image)
        Me.searchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.searchButton.Location = New System.Drawing.Point(297, 486)
        Me.searchButton.Name = "searchButton"
        Me.searchButton.Size = New System.Drawing.Size(81, 42)
        Me.searchButton.TabIndex = 3
        Me.searchButton.Text = "Search"
        Me.searchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.searchButton.UseVisualStyleBackColor = True
        '
        'removeFoundButton
        '
        Me.removeFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeFoundButton.ForeColor = System.Drawing.Color.Navy
        Me.removeFoundButton.Image = CType(resources.GetObject("removeFoundButton.Image"), System.Drawing.Image)
        Me.removeFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeFoundButton.Location = New System.Drawing.Point(88, 3)
        Me.removeFoundButton.Name = "removeFoundButton"
        Me.removeFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.removeFoundButton.TabIndex = 7
        Me.removeFoundButton.Text = "Remove"
        Me.removeFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeFoundButton.UseVisualStyleBackColor = True
        '
        'viewFoundButton
        '
        Me.viewFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewFoundButton.ForeColor = System.Drawing.Color.Navy
        Me.viewFoundButton.Image = CType(resources.GetObject("viewFoundButton.Image"), System.Drawing.Image)
        Me.viewFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.viewFoundButton.Location = New System.Drawing.Point(235, 3)
        Me.viewFoundButton.Name = "viewFoundButton"
        Me.viewFoundButton.Size = New System.Drawing.Size(73, 30)
        Me.viewFoundButton.TabIndex = 9
        Me.viewFoundButton.Text = "View"
        Me.viewFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.viewFoundButton.UseVisualStyleBackColor = True
        '
        'sortFoundButton
        '
        Me.sortFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortFoundButton.ForeColor = System.Drawing.Color.Navy
        Me.sortFoundButton.Image = CType(resources.GetObject("sortFoundButton.Image"), System.Drawing.Image)
        Me.sortFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortFoundButton.Location = New System.Drawing.Point(162, 34)
        Me.sortFoundButton.Name = "sortFoundButton"
        Me.sortFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.sortFoundButton.TabIndex = 12
        Me.sortFoundButton.Text = "Sort"
        Me.sortFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortFoundButton.UseVisualStyleBackColor = True
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.ForeColor = System.Drawing.Color.Navy
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(4, 34)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(81, 30)
        Me.saveButton.TabIndex = 10
        Me.saveButton.Text = "Save"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'retrieveButton
        '
        Me.retrieveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.retrieveButton.ForeColor = System.Drawing.Color.Navy
        Me.retrieveButton.Image = CType(resources.GetObject("retrieveButton.Image"), System.Drawing.Image)
        Me.retrieveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.retrieveButton.Location = New System.Drawing.Point(4, 3)
        Me.retrieveButton.Name = "retrieveButton"
        Me.retrieveButton.Size = New System.Drawing.Size(81, 30)
        Me.retrieveButton.TabIndex = 6
        Me.retrieveButton.Text = "Retrieve"
        Me.retrieveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.retrieveButton.UseVisualStyleBackColor = True
        '
        'clearFoundButton
        '
        Me.clearFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearFoundButton.ForeColor = System.Drawing.Color.Navy
        Me.clearFoundButton.Image = CType(resources.GetObject("clearFoundButton.Image"), System.Drawing.Image)
        Me.clearFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearFoundButton.Location = New System.Drawing.Point(88, 34)
        Me.clearFoundButton.Name = "clearFoundButton"
        Me.clearFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.clearFoundButton.TabIndex = 11
        Me.clearFoundButton.Text = "Clear"
        Me.clearFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearFoundButton.UseVisualStyleBackColor = True
        '
        'resButton
        '
        Me.resButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.resButton.ForeColor = System.Drawing.Color.Navy
        Me.resButton.Image = CType(resources.GetObject("resButton.Image"), System.Drawing.Image)
        Me.resButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.resButton.Location = New System.Drawing.Point(106, 484)
        Me.resButton.Name = "resButton"
        Me.resButton.Size = New System.Drawing.Size(81, 42)
        Me.resButton.TabIndex = 2
        Me.resButton.Text = "Reset"
        Me.resButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.resButton.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.ForeColor = System.Drawing.Color.Navy
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(10, 484)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(83, 42)
        Me.exitButton.TabIndex = 1
        Me.exitButton.Text = "View All"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = False
        '
        'acceptExitButton
        '
        Me.acceptExitButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.acceptExitButton.ForeColor = System.Drawing.Color.Navy
        Me.acceptExitButton.Image = CType(resources.GetObject("acceptExitButton.Image"), System.Drawing.Image)
        Me.acceptExitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.acceptExitButton.Location = New System.Drawing.Point(235, 34)
        Me.acceptExitButton.Name = "acceptExitButton"
        Me.acceptExitButton.Size = New System.Drawing.Size(73, 30)
        Me.acceptExitButton.TabIndex = 13
        Me.acceptExitButton.Text = "Exit"
        Me.acceptExitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.acceptExitButton.UseVisualStyleBackColor = True
        '
        'ixnonorDirText
        '
        Me.ixnonorDirText.Location = New System.Drawing.Point(476, 7)
        Me.ixnonorDirText.Name = "ixnonorDirText"
        Me.ixnonorDirText.ReadOnly = True
        Me.ixnonorDirText.Size = New System.Drawing.Size(86, 22)
        Me.ixnonorDirText.TabIndex = 74
        '
        'cancelSearchButton
        '
        Me.cancelSearchButton.Enabled = False
        Me.cancelSearchButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancelSearchButton.ForeColor = System.Drawing.Color.Maroon
        Me.cancelSearchButton.Image = CType(resources.GetObject("cancelSearchButton.Image"), System.Drawing.Image)
        Me.cancelSearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelSearchButton.Location = New System.Drawing.Point(384, 435)
        Me.cancelSearchButton.Name = "cancelSearchButton"
        Me.cancelSearchButton.Size = New System.Drawing.Size(68, 42)
        Me.cancelSearchButton.TabIndex = 75
        Me.cancelSearchButton.Text = "Cancel"
        Me.cancelSearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelSearchButton.UseVisualStyleBackColor = True
        '
        'maxCombo
        '
        Me.maxCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.maxCombo.FormattingEnabled = True
        Me.maxCombo.Items.AddRange(New Object() {"100", "500", "1000", "5000", "10000", "20000", "50000"})
        Me.maxCombo.Location = New System.Drawing.Point(201, 500)
        Me.maxCombo.Name = "maxCombo"
        Me.maxCombo.Size = New System.Drawing.Size(84, 23)
        Me.maxCombo.TabIndex = 77
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(197, 482)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 15)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "Max. # of Files:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.retrieveButton)
        Me.Panel2.Controls.Add(Me.saveButton)
        Me.Panel2.Controls.Add(Me.clearFoundButton)
        Me.Panel2.Controls.Add(Me.removeFoundButton)
        Me.Panel2.Controls.Add(Me.acceptExitButton)
        Me.Panel2.Controls.Add(Me.sortFoundButton)
        Me.Panel2.Controls.Add(Me.numFoundButton)
        Me.Panel2.Controls.Add(Me.viewFoundButton)
        Me.Panel2.Location = New System.Drawing.Point(455, 436)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(310, 67)
        Me.Panel2.TabIndex = 78
        '
        'searchCForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.maxCombo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cancelSearchButton)
        Me.Controls.Add(Me.ixnonorDirText)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.searchButton)
        Me.Controls.Add(Me.displayCombo)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.classifyPanel)
        Me.Controls.Add(Me.resButton)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.currentFiles)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "searchCForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Duments by Classifier(s)"
        Me.classifyPanel.ResumeLayout(False)
        Me.classifyPanel.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents acceptExitButton As System.Windows.Forms.Button
    Friend WithEvents currentFiles As System.Windows.Forms.ListBox
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents resButton As System.Windows.Forms.Button
    Friend WithEvents classifyPanel As System.Windows.Forms.Panel
    Friend WithEvents classifierValueCombo As System.Windows.Forms.ComboBox
    Friend WithEvents classifiercheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents removeFoundButton As System.Windows.Forms.Button
    Friend WithEvents viewFoundButton As System.Windows.Forms.Button
    Friend WithEvents sortFoundButton As System.Windows.Forms.Button
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents retrieveButton As System.Windows.Forms.Button
    Friend WithEvents clearFoundButton As System.Windows.Forms.Button
    Friend WithEvents displayCombo As System.Windows.Forms.ComboBox
    Friend WithEvents searchButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numFoundButton As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents toLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ixnonorDirText As System.Windows.Forms.TextBox
    Friend WithEvents cancelSearchButton As System.Windows.Forms.Button
    Friend WithEvents maxCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
