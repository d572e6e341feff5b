<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class editAbstractForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(editAbstractForm))
        Me.messageLabel = New System.Windows.Forms.Label()
        Me.headLabel = New System.Windows.Forms.Label()
        Me.abstractText = New System.Windows.Forms.TextBox()
        Me.keywordList = New System.Windows.Forms.ListBox()
        Me.autoLoadCheck = New System.Windows.Forms.CheckBox()
        Me.kwStartText = New System.Windows.Forms.TextBox()
        Me.displayCombo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.currentFiles = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numFoundButton = New System.Windows.Forms.Button()
        Me.exitButton = New System.Windows.Forms.Button()
        Me.extractButton = New System.Windows.Forms.Button()
        Me.loadAbstractButton = New System.Windows.Forms.Button()
        Me.removeFoundButton = New System.Windows.Forms.Button()
        Me.viewFoundButton = New System.Windows.Forms.Button()
        Me.sortFoundButton = New System.Windows.Forms.Button()
        Me.saveButton = New System.Windows.Forms.Button()
        Me.retrieveButton = New System.Windows.Forms.Button()
        Me.clearFoundButton = New System.Windows.Forms.Button()
        Me.loadKwButton = New System.Windows.Forms.Button()
        Me.selectkwButton = New System.Windows.Forms.Button()
        Me.saveAbstractButton = New System.Windows.Forms.Button()
        Me.backButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ixnonorDirText = New System.Windows.Forms.TextBox()
        Me.getNewButton = New System.Windows.Forms.Button()
        Me.removeCheckBox = New System.Windows.Forms.CheckBox()
        Me.maxCombo = New System.Windows.Forms.ComboBox()
        Me.abstractNCombo = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(269, 505)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(68, 16)
        Me.messageLabel.TabIndex = 12
        Me.messageLabel.Text = "Message ..."
        Me.messageLabel.Visible = False
        '
        'headLabel
        '
        Me.headLabel.AutoSize = True
        Me.headLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headLabel.Location = New System.Drawing.Point(10, 9)
        Me.headLabel.Name = "headLabel"
        Me.headLabel.Size = New System.Drawing.Size(101, 19)
        Me.headLabel.TabIndex = 30
        Me.headLabel.Text = "Edit Abstract:"
        '
        'abstractText
        '
        Me.abstractText.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.abstractText.Location = New System.Drawing.Point(266, 82)
        Me.abstractText.Multiline = True
        Me.abstractText.Name = "abstractText"
        Me.abstractText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.abstractText.Size = New System.Drawing.Size(310, 334)
        Me.abstractText.TabIndex = 11
        '
        'keywordList
        '
        Me.keywordList.FormattingEnabled = True
        Me.keywordList.ItemHeight = 15
        Me.keywordList.Location = New System.Drawing.Point(582, 81)
        Me.keywordList.Name = "keywordList"
        Me.keywordList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.keywordList.Size = New System.Drawing.Size(185, 334)
        Me.keywordList.TabIndex = 18
        '
        'autoLoadCheck
        '
        Me.autoLoadCheck.AutoSize = True
        Me.autoLoadCheck.Checked = True
        Me.autoLoadCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.autoLoadCheck.Location = New System.Drawing.Point(313, 428)
        Me.autoLoadCheck.Name = "autoLoadCheck"
        Me.autoLoadCheck.Size = New System.Drawing.Size(220, 19)
        Me.autoLoadCheck.TabIndex = 12
        Me.autoLoadCheck.Text = "Load abstract on Click of File Name"
        Me.autoLoadCheck.UseVisualStyleBackColor = True
        '
        'kwStartText
        '
        Me.kwStartText.Location = New System.Drawing.Point(582, 51)
        Me.kwStartText.Name = "kwStartText"
        Me.kwStartText.Size = New System.Drawing.Size(185, 22)
        Me.kwStartText.TabIndex = 17
        '
        'displayCombo
        '
        Me.displayCombo.FormattingEnabled = True
        Me.displayCombo.Items.AddRange(New Object() {"Display File Name", "Display Full Name", "Display ID & File Name", "Display ID & Full Name", "Display Full Name & File Info"})
        Me.displayCombo.Location = New System.Drawing.Point(86, 53)
        Me.displayCombo.Name = "displayCombo"
        Me.displayCombo.Size = New System.Drawing.Size(172, 23)
        Me.displayCombo.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(7, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 15)
        Me.Label4.TabIndex = 142
        Me.Label4.Text = "Current Selection:"
        '
        'currentFiles
        '
        Me.currentFiles.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.currentFiles.FormattingEnabled = True
        Me.currentFiles.HorizontalScrollbar = True
        Me.currentFiles.ItemHeight = 15
        Me.currentFiles.Location = New System.Drawing.Point(14, 82)
        Me.currentFiles.Name = "currentFiles"
        Me.currentFiles.Size = New System.Drawing.Size(245, 334)
        Me.currentFiles.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(269, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(205, 15)
        Me.Label2.TabIndex = 151
        Me.Label2.Text = "Abstract of File Selected on the Left:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(269, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(244, 15)
        Me.Label1.TabIndex = 157
        Me.Label1.Text = "(use mouse right click to Copy and Paste ...)"
        '
        'numFoundButton
        '
        Me.numFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numFoundButton.Image = CType(resources.GetObject("numFoundButton.Image"), System.Drawing.Image)
        Me.numFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numFoundButton.Location = New System.Drawing.Point(5, 484)
        Me.numFoundButton.Name = "numFoundButton"
        Me.numFoundButton.Size = New System.Drawing.Size(63, 25)
        Me.numFoundButton.TabIndex = 8
        Me.numFoundButton.Text = "# Files"
        Me.numFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numFoundButton.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(582, 428)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(185, 50)
        Me.exitButton.TabIndex = 19
        Me.exitButton.Text = "Exit to Change Keywords"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'extractButton
        '
        Me.extractButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.extractButton.Image = CType(resources.GetObject("extractButton.Image"), System.Drawing.Image)
        Me.extractButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.extractButton.Location = New System.Drawing.Point(266, 49)
        Me.extractButton.Name = "extractButton"
        Me.extractButton.Size = New System.Drawing.Size(148, 27)
        Me.extractButton.TabIndex = 9
        Me.extractButton.Text = "Extract from Content"
        Me.extractButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.extractButton.UseVisualStyleBackColor = True
        '
        'loadAbstractButton
        '
        Me.loadAbstractButton.Enabled = False
        Me.loadAbstractButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loadAbstractButton.Image = CType(resources.GetObject("loadAbstractButton.Image"), System.Drawing.Image)
        Me.loadAbstractButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.loadAbstractButton.Location = New System.Drawing.Point(310, 451)
        Me.loadAbstractButton.Name = "loadAbstractButton"
        Me.loadAbstractButton.Size = New System.Drawing.Size(81, 28)
        Me.loadAbstractButton.TabIndex = 13
        Me.loadAbstractButton.Text = "Load Abs."
        Me.loadAbstractButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.loadAbstractButton.UseVisualStyleBackColor = True
        '
        'removeFoundButton
        '
        Me.removeFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeFoundButton.Image = CType(resources.GetObject("removeFoundButton.Image"), System.Drawing.Image)
        Me.removeFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeFoundButton.Location = New System.Drawing.Point(90, 422)
        Me.removeFoundButton.Name = "removeFoundButton"
        Me.removeFoundButton.Size = New System.Drawing.Size(95, 25)
        Me.removeFoundButton.TabIndex = 3
        Me.removeFoundButton.Text = "Remove"
        Me.removeFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeFoundButton.UseVisualStyleBackColor = True
        '
        'viewFoundButton
        '
        Me.viewFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewFoundButton.Image = CType(resources.GetObject("viewFoundButton.Image"), System.Drawing.Image)
        Me.viewFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.viewFoundButton.Location = New System.Drawing.Point(192, 453)
        Me.viewFoundButton.Name = "viewFoundButton"
        Me.viewFoundButton.Size = New System.Drawing.Size(70, 25)
        Me.viewFoundButton.TabIndex = 7
        Me.viewFoundButton.Text = "View"
        Me.viewFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.viewFoundButton.UseVisualStyleBackColor = True
        '
        'sortFoundButton
        '
        Me.sortFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortFoundButton.Image = CType(resources.GetObject("sortFoundButton.Image"), System.Drawing.Image)
        Me.sortFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortFoundButton.Location = New System.Drawing.Point(192, 422)
        Me.sortFoundButton.Name = "sortFoundButton"
        Me.sortFoundButton.Size = New System.Drawing.Size(70, 25)
        Me.sortFoundButton.TabIndex = 4
        Me.sortFoundButton.Text = "Sort"
        Me.sortFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortFoundButton.UseVisualStyleBackColor = True
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(5, 453)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(80, 25)
        Me.saveButton.TabIndex = 5
        Me.saveButton.Text = "Save"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'retrieveButton
        '
        Me.retrieveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.retrieveButton.Image = CType(resources.GetObject("retrieveButton.Image"), System.Drawing.Image)
        Me.retrieveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.retrieveButton.Location = New System.Drawing.Point(6, 422)
        Me.retrieveButton.Name = "retrieveButton"
        Me.retrieveButton.Size = New System.Drawing.Size(80, 25)
        Me.retrieveButton.TabIndex = 2
        Me.retrieveButton.Text = "Retrieve"
        Me.retrieveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.retrieveButton.UseVisualStyleBackColor = True
        '
        'clearFoundButton
        '
        Me.clearFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearFoundButton.Image = CType(resources.GetObject("clearFoundButton.Image"), System.Drawing.Image)
        Me.clearFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearFoundButton.Location = New System.Drawing.Point(90, 453)
        Me.clearFoundButton.Name = "clearFoundButton"
        Me.clearFoundButton.Size = New System.Drawing.Size(95, 25)
        Me.clearFoundButton.TabIndex = 6
        Me.clearFoundButton.Text = "Clear"
        Me.clearFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearFoundButton.UseVisualStyleBackColor = True
        '
        'loadKwButton
        '
        Me.loadKwButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loadKwButton.Image = CType(resources.GetObject("loadKwButton.Image"), System.Drawing.Image)
        Me.loadKwButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.loadKwButton.Location = New System.Drawing.Point(582, 19)
        Me.loadKwButton.Name = "loadKwButton"
        Me.loadKwButton.Size = New System.Drawing.Size(185, 25)
        Me.loadKwButton.TabIndex = 16
        Me.loadKwButton.Text = "Load Keyword"
        Me.loadKwButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.loadKwButton.UseVisualStyleBackColor = True
        '
        'selectkwButton
        '
        Me.selectkwButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectkwButton.Image = CType(resources.GetObject("selectkwButton.Image"), System.Drawing.Image)
        Me.selectkwButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.selectkwButton.Location = New System.Drawing.Point(491, 49)
        Me.selectkwButton.Name = "selectkwButton"
        Me.selectkwButton.Size = New System.Drawing.Size(85, 28)
        Me.selectkwButton.TabIndex = 10
        Me.selectkwButton.Text = "Keyword"
        Me.selectkwButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.selectkwButton.UseVisualStyleBackColor = True
        '
        'saveAbstractButton
        '
        Me.saveAbstractButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveAbstractButton.Image = CType(resources.GetObject("saveAbstractButton.Image"), System.Drawing.Image)
        Me.saveAbstractButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveAbstractButton.Location = New System.Drawing.Point(394, 451)
        Me.saveAbstractButton.Name = "saveAbstractButton"
        Me.saveAbstractButton.Size = New System.Drawing.Size(84, 28)
        Me.saveAbstractButton.TabIndex = 14
        Me.saveAbstractButton.Text = "Save Abs."
        Me.saveAbstractButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveAbstractButton.UseVisualStyleBackColor = True
        '
        'backButton
        '
        Me.backButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.backButton.Image = CType(resources.GetObject("backButton.Image"), System.Drawing.Image)
        Me.backButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.backButton.Location = New System.Drawing.Point(676, 482)
        Me.backButton.Name = "backButton"
        Me.backButton.Size = New System.Drawing.Size(89, 39)
        Me.backButton.TabIndex = 21
        Me.backButton.Text = "Exit"
        Me.backButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.backButton.UseVisualStyleBackColor = True
        '
        'ixnonorDirText
        '
        Me.ixnonorDirText.Location = New System.Drawing.Point(10, 54)
        Me.ixnonorDirText.Name = "ixnonorDirText"
        Me.ixnonorDirText.ReadOnly = True
        Me.ixnonorDirText.Size = New System.Drawing.Size(70, 22)
        Me.ixnonorDirText.TabIndex = 158
        '
        'getNewButton
        '
        Me.getNewButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.getNewButton.Image = CType(resources.GetObject("getNewButton.Image"), System.Drawing.Image)
        Me.getNewButton.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.getNewButton.Location = New System.Drawing.Point(70, 484)
        Me.getNewButton.Name = "getNewButton"
        Me.getNewButton.Size = New System.Drawing.Size(95, 25)
        Me.getNewButton.TabIndex = 159
        Me.getNewButton.Text = "Not Updated"
        Me.getNewButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.getNewButton.UseVisualStyleBackColor = True
        '
        'removeCheckBox
        '
        Me.removeCheckBox.AutoSize = True
        Me.removeCheckBox.Checked = True
        Me.removeCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.removeCheckBox.Location = New System.Drawing.Point(398, 482)
        Me.removeCheckBox.Name = "removeCheckBox"
        Me.removeCheckBox.Size = New System.Drawing.Size(133, 19)
        Me.removeCheckBox.TabIndex = 160
        Me.removeCheckBox.Text = "Remove After Saved"
        Me.removeCheckBox.UseVisualStyleBackColor = True
        '
        'maxCombo
        '
        Me.maxCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.maxCombo.FormattingEnabled = True
        Me.maxCombo.Items.AddRange(New Object() {"100", "500", "1000", "5000", "10000", "20000", "50000"})
        Me.maxCombo.Location = New System.Drawing.Point(202, 484)
        Me.maxCombo.Name = "maxCombo"
        Me.maxCombo.Size = New System.Drawing.Size(58, 23)
        Me.maxCombo.TabIndex = 161
        '
        'abstractNCombo
        '
        Me.abstractNCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.abstractNCombo.FormattingEnabled = True
        Me.abstractNCombo.Items.AddRange(New Object() {"100", "200", "300", "500", "1000"})
        Me.abstractNCombo.Location = New System.Drawing.Point(417, 51)
        Me.abstractNCombo.Name = "abstractNCombo"
        Me.abstractNCombo.Size = New System.Drawing.Size(68, 23)
        Me.abstractNCombo.TabIndex = 162
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(167, 489)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(33, 15)
        Me.Label26.TabIndex = 163
        Me.Label26.Text = "Max:"
        '
        'editAbstractForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.abstractNCombo)
        Me.Controls.Add(Me.maxCombo)
        Me.Controls.Add(Me.removeCheckBox)
        Me.Controls.Add(Me.getNewButton)
        Me.Controls.Add(Me.ixnonorDirText)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.numFoundButton)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.extractButton)
        Me.Controls.Add(Me.loadAbstractButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.displayCombo)
        Me.Controls.Add(Me.removeFoundButton)
        Me.Controls.Add(Me.viewFoundButton)
        Me.Controls.Add(Me.sortFoundButton)
        Me.Controls.Add(Me.saveButton)
        Me.Controls.Add(Me.retrieveButton)
        Me.Controls.Add(Me.clearFoundButton)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.currentFiles)
        Me.Controls.Add(Me.kwStartText)
        Me.Controls.Add(Me.autoLoadCheck)
        Me.Controls.Add(Me.loadKwButton)
        Me.Controls.Add(Me.keywordList)
        Me.Controls.Add(Me.selectkwButton)
        Me.Controls.Add(Me.saveAbstractButton)
        Me.Controls.Add(Me.abstractText)
        Me.Controls.Add(Me.headLabel)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.backButton)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "editAbstractForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ReIndex All"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents backButton As System.Windows.Forms.Button
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents headLabel As System.Windows.Forms.Label
    Friend WithEvents abstractText As System.Windows.Forms.TextBox
    Friend WithEvents saveAbstractButton As System.Windows.Forms.Button
    Friend WithEvents selectkwButton As System.Windows.Forms.Button
    Friend WithEvents keywordList As System.Windows.Forms.ListBox
    Friend WithEvents loadKwButton As System.Windows.Forms.Button
    Friend WithEvents autoLoadCheck As System.Windows.Forms.CheckBox
    Friend WithEvents kwStartText As System.Windows.Forms.TextBox
    Friend WithEvents displayCombo As System.Windows.Forms.ComboBox
    Friend WithEvents removeFoundButton As System.Windows.Forms.Button
    Friend WithEvents viewFoundButton As System.Windows.Forms.Button
    Friend WithEvents sortFoundButton As System.Windows.Forms.Button
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents retrieveButton As System.Windows.Forms.Button
    Friend WithEvents clearFoundButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents currentFiles As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents loadAbstractButton As System.Windows.Forms.Button
    Friend WithEvents extractButton As System.Windows.Forms.Button
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents numFoundButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ixnonorDirText As System.Windows.Forms.TextBox
    Friend WithEvents getNewButton As System.Windows.Forms.Button
    Friend WithEvents removeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents maxCombo As System.Windows.Forms.ComboBox
    Friend WithEvents abstractNCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
End Class
