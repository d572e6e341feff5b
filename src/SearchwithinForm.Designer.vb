<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchwithinForm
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
        Me.Content = New System.Windows.Forms.TabControl
        Me.Label4 = New System.Windows.Forms.Label
        Me.ixnonorDirText = New System.Windows.Forms.TextBox
        Me.displayCombo = New System.Windows.Forms.ComboBox
        Me.currentFiles = New System.Windows.Forms.ListBox
        Me.cancelSearchButton = New System.Windows.Forms.Button
        Me.exitButton = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.retrieveButton = New System.Windows.Forms.Button
        Me.removeFoundButton = New System.Windows.Forms.Button
        Me.numFoundButton = New System.Windows.Forms.Button
        Me.viewFoundButton = New System.Windows.Forms.Button
        Me.saveButton = New System.Windows.Forms.Button
        Me.clearFoundButton = New System.Windows.Forms.Button
        Me.sortFoundButton = New System.Windows.Forms.Button
        Me.acceptExitButton = New System.Windows.Forms.Button
        Me.messageLabel = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.keywordBox = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.getKWText = New System.Windows.Forms.TextBox
        Me.showButton = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.searchWordText = New System.Windows.Forms.TextBox
        Me.clearKButton = New System.Windows.Forms.Button
        Me.andorCombo1 = New System.Windows.Forms.ComboBox
        Me.removeCombo1 = New System.Windows.Forms.ComboBox
        Me.searchButton = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.filenameCheck = New System.Windows.Forms.CheckBox
        Me.pathCheck = New System.Windows.Forms.CheckBox
        Me.abstractCheck = New System.Windows.Forms.CheckBox
        Me.freeKeyText = New System.Windows.Forms.TextBox
        Me.clearfButton = New System.Windows.Forms.Button
        Me.previousButton = New System.Windows.Forms.Button
        Me.andOrCombo2 = New System.Windows.Forms.ComboBox
        Me.removeCombo2 = New System.Windows.Forms.ComboBox
        Me.search2Button = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lADCheck = New System.Windows.Forms.CheckBox
        Me.lADCombo1 = New System.Windows.Forms.ComboBox
        Me.lADText2 = New System.Windows.Forms.TextBox
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker
        Me.cDateCheck = New System.Windows.Forms.CheckBox
        Me.cDateCombo1 = New System.Windows.Forms.ComboBox
        Me.cDateText2 = New System.Windows.Forms.TextBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.lMDCheck = New System.Windows.Forms.CheckBox
        Me.lMDCombo1 = New System.Windows.Forms.ComboBox
        Me.lMDText2 = New System.Windows.Forms.TextBox
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.sizeCheck = New System.Windows.Forms.CheckBox
        Me.sizeCombo1 = New System.Windows.Forms.ComboBox
        Me.sizeCombo2 = New System.Windows.Forms.ComboBox
        Me.realTimeCheck = New System.Windows.Forms.CheckBox
        Me.removeCombo2b = New System.Windows.Forms.ComboBox
        Me.search2BButton = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label9 = New System.Windows.Forms.Label
        Me.classifyPanel = New System.Windows.Forms.Panel
        Me.toLabel = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.classifierValueCombo = New System.Windows.Forms.ComboBox
        Me.classifiercheckBox = New System.Windows.Forms.CheckBox
        Me.removeCombo3 = New System.Windows.Forms.ComboBox
        Me.resButton = New System.Windows.Forms.Button
        Me.searchclassifierButton = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.relateCombo = New System.Windows.Forms.ComboBox
        Me.removeCombo4 = New System.Windows.Forms.ComboBox
        Me.relateSearchButton = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.contentText = New System.Windows.Forms.TextBox
        Me.clearCButton = New System.Windows.Forms.Button
        Me.previous2Button = New System.Windows.Forms.Button
        Me.andCheck = New System.Windows.Forms.CheckBox
        Me.removeCombo4b = New System.Windows.Forms.ComboBox
        Me.contentButton = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.folderCombo = New System.Windows.Forms.ComboBox
        Me.removeCombo4c = New System.Windows.Forms.ComboBox
        Me.removeFolderButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Content.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.classifyPanel.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Content
        '
        Me.Content.Controls.Add(Me.TabPage1)
        Me.Content.Controls.Add(Me.TabPage2)
        Me.Content.Controls.Add(Me.TabPage3)
        Me.Content.Controls.Add(Me.TabPage4)
        Me.Content.Location = New System.Drawing.Point(4, 4)
        Me.Content.Name = "Content"
        Me.Content.SelectedIndex = 0
        Me.Content.Size = New System.Drawing.Size(376, 522)
        Me.Content.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(384, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Current Selection:"
        '
        'ixnonorDirText
        '
        Me.ixnonorDirText.Location = New System.Drawing.Point(496, 7)
        Me.ixnonorDirText.Name = "ixnonorDirText"
        Me.ixnonorDirText.ReadOnly = True
        Me.ixnonorDirText.Size = New System.Drawing.Size(66, 22)
        Me.ixnonorDirText.TabIndex = 2
        '
        'displayCombo
        '
        Me.displayCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.displayCombo.FormattingEnabled = True
        Me.displayCombo.Items.AddRange(New Object() {"Display File Name", "Display Full Name", "Display ID & File Name", "Display ID & Full Name", "Display Full Name & File Info"})
        Me.displayCombo.Location = New System.Drawing.Point(568, 7)
        Me.displayCombo.Name = "displayCombo"
        Me.displayCombo.Size = New System.Drawing.Size(197, 23)
        Me.displayCombo.TabIndex = 3
        '
        'currentFiles
        '
        Me.currentFiles.FormattingEnabled = True
        Me.currentFiles.HorizontalScrollbar = True
        Me.currentFiles.ItemHeight = 15
        Me.currentFiles.Location = New System.Drawing.Point(384, 35)
        Me.currentFiles.Name = "currentFiles"
        Me.currentFiles.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.currentFiles.Size = New System.Drawing.Size(382, 394)
        Me.currentFiles.TabIndex = 4
        '
        'cancelSearchButton
        '
        Me.cancelSearchButton.Enabled = False
        Me.cancelSearchButton.ForeColor = System.Drawing.Color.Maroon
        Me.cancelSearchButton.Location = New System.Drawing.Point(384, 435)
        Me.cancelSearchButton.Name = "cancelSearchButton"
        Me.cancelSearchButton.Size = New System.Drawing.Size(68, 32)
        Me.cancelSearchButton.TabIndex = 5
        Me.cancelSearchButton.Text = "Cancel"
        Me.cancelSearchButton.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.Location = New System.Drawing.Point(384, 470)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(68, 32)
        Me.exitButton.TabIndex = 6
        Me.exitButton.Text = "View All"
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Controls.Add(Me.retrieveButton)
        Me.Panel3.Controls.Add(Me.saveButton)
        Me.Panel3.Controls.Add(Me.removeFoundButton)
        Me.Panel3.Controls.Add(Me.clearFoundButton)
        Me.Panel3.Controls.Add(Me.numFoundButton)
        Me.Panel3.Controls.Add(Me.sortFoundButton)
        Me.Panel3.Controls.Add(Me.viewFoundButton)
        Me.Panel3.Controls.Add(Me.acceptExitButton)
        Me.Panel3.Location = New System.Drawing.Point(455, 436)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(310, 67)
        Me.Panel3.TabIndex = 7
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
        'removeFoundButton
        '
        Me.removeFoundButton.Location = New System.Drawing.Point(88, 3)
        Me.removeFoundButton.Name = "removeFoundButton"
        Me.removeFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.removeFoundButton.TabIndex = 1
        Me.removeFoundButton.Text = "Remove"
        Me.removeFoundButton.UseVisualStyleBackColor = True
        '
        'numFoundButton
        '
        Me.numFoundButton.Location = New System.Drawing.Point(162, 3)
        Me.numFoundButton.Name = "numFoundButton"
        Me.numFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.numFoundButton.TabIndex = 2
        Me.numFoundButton.Text = "# Files"
        Me.numFoundButton.UseVisualStyleBackColor = True
        '
        'viewFoundButton
        '
        Me.viewFoundButton.Location = New System.Drawing.Point(235, 3)
        Me.viewFoundButton.Name = "viewFoundButton"
        Me.viewFoundButton.Size = New System.Drawing.Size(73, 30)
        Me.viewFoundButton.TabIndex = 3
        Me.viewFoundButton.Text = "View"
        Me.viewFoundButton.UseVisualStyleBackColor = True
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
        'clearFoundButton
        '
        Me.clearFoundButton.Location = New System.Drawing.Point(88, 34)
        Me.clearFoundButton.Name = "clearFoundButton"
        Me.clearFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.clearFoundButton.TabIndex = 5
        Me.clearFoundButton.Text = "Clear"
        Me.clearFoundButton.UseVisualStyleBackColor = True
        '
        'sortFoundButton
        '
        Me.sortFoundButton.Location = New System.Drawing.Point(162, 34)
        Me.sortFoundButton.Name = "sortFoundButton"
        Me.sortFoundButton.Size = New System.Drawing.Size(70, 30)
        Me.sortFoundButton.TabIndex = 6
        Me.sortFoundButton.Text = "Sort"
        Me.sortFoundButton.UseVisualStyleBackColor = True
        '
        'acceptExitButton
        '
        Me.acceptExitButton.Location = New System.Drawing.Point(235, 34)
        Me.acceptExitButton.Name = "acceptExitButton"
        Me.acceptExitButton.Size = New System.Drawing.Size(73, 30)
        Me.acceptExitButton.TabIndex = 7
        Me.acceptExitButton.Text = "Exit"
        Me.acceptExitButton.UseVisualStyleBackColor = True
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(384, 507)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(40, 16)
        Me.messageLabel.TabIndex = 8
        Me.messageLabel.Text = "Label"
        Me.messageLabel.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.keywordBox)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.getKWText)
        Me.TabPage1.Controls.Add(Me.showButton)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.searchWordText)
        Me.TabPage1.Controls.Add(Me.clearKButton)
        Me.TabPage1.Controls.Add(Me.andorCombo1)
        Me.TabPage1.Controls.Add(Me.removeCombo1)
        Me.TabPage1.Controls.Add(Me.searchButton)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(368, 494)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Keywords"
        '
        'keywordBox
        '
        Me.keywordBox.FormattingEnabled = True
        Me.keywordBox.ItemHeight = 15
        Me.keywordBox.Location = New System.Drawing.Point(8, 40)
        Me.keywordBox.Name = "keywordBox"
        Me.keywordBox.Size = New System.Drawing.Size(350, 214)
        Me.keywordBox.TabIndex = 3
        Me.keywordBox.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Enter search key:"
        '
        'getKWText
        '
        Me.getKWText.Location = New System.Drawing.Point(125, 9)
        Me.getKWText.Name = "getKWText"
        Me.getKWText.Size = New System.Drawing.Size(145, 22)
        Me.getKWText.TabIndex = 1
        '
        'showButton
        '
        Me.showButton.Location = New System.Drawing.Point(280, 6)
        Me.showButton.Name = "showButton"
        Me.showButton.Size = New System.Drawing.Size(78, 28)
        Me.showButton.TabIndex = 2
        Me.showButton.Text = "Keywords"
        Me.showButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Selected Keywords:"
        '
        'searchWordText
        '
        Me.searchWordText.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.searchWordText.ForeColor = System.Drawing.Color.Blue
        Me.searchWordText.Location = New System.Drawing.Point(8, 64)
        Me.searchWordText.Multiline = True
        Me.searchWordText.Name = "searchWordText"
        Me.searchWordText.ReadOnly = True
        Me.searchWordText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.searchWordText.Size = New System.Drawing.Size(350, 150)
        Me.searchWordText.TabIndex = 5
        '
        'clearKButton
        '
        Me.clearKButton.Location = New System.Drawing.Point(280, 220)
        Me.clearKButton.Name = "clearKButton"
        Me.clearKButton.Size = New System.Drawing.Size(78, 28)
        Me.clearKButton.TabIndex = 6
        Me.clearKButton.Text = "Clear"
        Me.clearKButton.UseVisualStyleBackColor = True
        '
        'andorCombo1
        '
        Me.andorCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.andorCombo1.FormattingEnabled = True
        Me.andorCombo1.Items.AddRange(New Object() {"And (all keywords)", "Or (any keyword)"})
        Me.andorCombo1.Location = New System.Drawing.Point(8, 262)
        Me.andorCombo1.Name = "andorCombo1"
        Me.andorCombo1.Size = New System.Drawing.Size(220, 23)
        Me.andorCombo1.TabIndex = 7
        '
        'removeCombo1
        '
        Me.removeCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.removeCombo1.FormattingEnabled = True
        Me.removeCombo1.Items.AddRange(New Object() {"Remove matching files", "Keep only matching files"})
        Me.removeCombo1.Location = New System.Drawing.Point(8, 294)
        Me.removeCombo1.Name = "removeCombo1"
        Me.removeCombo1.Size = New System.Drawing.Size(220, 23)
        Me.removeCombo1.TabIndex = 8
        '
        'searchButton
        '
        Me.searchButton.Location = New System.Drawing.Point(8, 330)
        Me.searchButton.Name = "searchButton"
        Me.searchButton.Size = New System.Drawing.Size(100, 42)
        Me.searchButton.TabIndex = 9
        Me.searchButton.Text = "Search"
        Me.searchButton.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.filenameCheck)
        Me.TabPage2.Controls.Add(Me.pathCheck)
        Me.TabPage2.Controls.Add(Me.abstractCheck)
        Me.TabPage2.Controls.Add(Me.freeKeyText)
        Me.TabPage2.Controls.Add(Me.clearfButton)
        Me.TabPage2.Controls.Add(Me.previousButton)
        Me.TabPage2.Controls.Add(Me.andOrCombo2)
        Me.TabPage2.Controls.Add(Me.removeCombo2)
        Me.TabPage2.Controls.Add(Me.search2Button)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(368, 494)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Free Words"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Free words (separated by space) in:"
        '
        'filenameCheck
        '
        Me.filenameCheck.AutoSize = True
        Me.filenameCheck.Location = New System.Drawing.Point(6, 26)
        Me.filenameCheck.Name = "filenameCheck"
        Me.filenameCheck.Checked = True
        Me.filenameCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.filenameCheck.Size = New System.Drawing.Size(85, 19)
        Me.filenameCheck.TabIndex = 1
        Me.filenameCheck.Text = "File Name"
        Me.filenameCheck.UseVisualStyleBackColor = True
        '
        'pathCheck
        '
        Me.pathCheck.AutoSize = True
        Me.pathCheck.Location = New System.Drawing.Point(100, 26)
        Me.pathCheck.Name = "pathCheck"
        Me.pathCheck.Size = New System.Drawing.Size(125, 19)
        Me.pathCheck.TabIndex = 2
        Me.pathCheck.Text = "Exclude SubPath"
        Me.pathCheck.UseVisualStyleBackColor = True
        '
        'abstractCheck
        '
        Me.abstractCheck.AutoSize = True
        Me.abstractCheck.Location = New System.Drawing.Point(240, 26)
        Me.abstractCheck.Name = "abstractCheck"
        Me.abstractCheck.Size = New System.Drawing.Size(75, 19)
        Me.abstractCheck.TabIndex = 3
        Me.abstractCheck.Text = "Abstract"
        Me.abstractCheck.UseVisualStyleBackColor = True
        '
        'freeKeyText
        '
        Me.freeKeyText.Location = New System.Drawing.Point(6, 50)
        Me.freeKeyText.Multiline = True
        Me.freeKeyText.Name = "freeKeyText"
        Me.freeKeyText.Size = New System.Drawing.Size(286, 44)
        Me.freeKeyText.TabIndex = 4
        '
        'clearfButton
        '
        Me.clearfButton.Location = New System.Drawing.Point(298, 48)
        Me.clearfButton.Name = "clearfButton"
        Me.clearfButton.Size = New System.Drawing.Size(62, 23)
        Me.clearfButton.TabIndex = 5
        Me.clearfButton.Text = "Clear"
        Me.clearfButton.UseVisualStyleBackColor = True
        '
        'previousButton
        '
        Me.previousButton.Location = New System.Drawing.Point(298, 72)
        Me.previousButton.Name = "previousButton"
        Me.previousButton.Size = New System.Drawing.Size(62, 23)
        Me.previousButton.TabIndex = 6
        Me.previousButton.Text = "Previous"
        Me.previousButton.UseVisualStyleBackColor = True
        '
        'andOrCombo2
        '
        Me.andOrCombo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.andOrCombo2.FormattingEnabled = True
        Me.andOrCombo2.Items.AddRange(New Object() {"And (all words)", "Or (any word)"})
        Me.andOrCombo2.Location = New System.Drawing.Point(6, 102)
        Me.andOrCombo2.Name = "andOrCombo2"
        Me.andOrCombo2.Size = New System.Drawing.Size(170, 23)
        Me.andOrCombo2.TabIndex = 7
        '
        'removeCombo2
        '
        Me.removeCombo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.removeCombo2.FormattingEnabled = True
        Me.removeCombo2.Items.AddRange(New Object() {"Remove matching files", "Keep only matching files"})
        Me.removeCombo2.Location = New System.Drawing.Point(6, 132)
        Me.removeCombo2.Name = "removeCombo2"
        Me.removeCombo2.Size = New System.Drawing.Size(220, 23)
        Me.removeCombo2.TabIndex = 8
        '
        'search2Button
        '
        Me.search2Button.Location = New System.Drawing.Point(280, 126)
        Me.search2Button.Name = "search2Button"
        Me.search2Button.Size = New System.Drawing.Size(80, 30)
        Me.search2Button.TabIndex = 9
        Me.search2Button.Text = "Search"
        Me.search2Button.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.lADCheck)
        Me.Panel2.Controls.Add(Me.lADCombo1)
        Me.Panel2.Controls.Add(Me.lADText2)
        Me.Panel2.Controls.Add(Me.DateTimePicker3)
        Me.Panel2.Controls.Add(Me.cDateCheck)
        Me.Panel2.Controls.Add(Me.cDateCombo1)
        Me.Panel2.Controls.Add(Me.cDateText2)
        Me.Panel2.Controls.Add(Me.DateTimePicker1)
        Me.Panel2.Controls.Add(Me.lMDCheck)
        Me.Panel2.Controls.Add(Me.lMDCombo1)
        Me.Panel2.Controls.Add(Me.lMDText2)
        Me.Panel2.Controls.Add(Me.DateTimePicker2)
        Me.Panel2.Controls.Add(Me.sizeCheck)
        Me.Panel2.Controls.Add(Me.sizeCombo1)
        Me.Panel2.Controls.Add(Me.sizeCombo2)
        Me.Panel2.Controls.Add(Me.realTimeCheck)
        Me.Panel2.Controls.Add(Me.removeCombo2b)
        Me.Panel2.Controls.Add(Me.search2BButton)
        Me.Panel2.Location = New System.Drawing.Point(4, 166)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(358, 236)
        Me.Panel2.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "File Properties [And]:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(210, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 15)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "YYYYMMDD"
        '
        'lADCheck
        '
        Me.lADCheck.AutoSize = True
        Me.lADCheck.Location = New System.Drawing.Point(6, 44)
        Me.lADCheck.Name = "lADCheck"
        Me.lADCheck.Size = New System.Drawing.Size(135, 19)
        Me.lADCheck.TabIndex = 2
        Me.lADCheck.Text = "Last Accessed Date:"
        Me.lADCheck.UseVisualStyleBackColor = True
        '
        'lADCombo1
        '
        Me.lADCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lADCombo1.Enabled = False
        Me.lADCombo1.FormattingEnabled = True
        Me.lADCombo1.Items.AddRange(New Object() {"<", ">="})
        Me.lADCombo1.Location = New System.Drawing.Point(150, 42)
        Me.lADCombo1.Name = "lADCombo1"
        Me.lADCombo1.Size = New System.Drawing.Size(55, 23)
        Me.lADCombo1.TabIndex = 3
        '
        'lADText2
        '
        Me.lADText2.Enabled = False
        Me.lADText2.Location = New System.Drawing.Point(210, 43)
        Me.lADText2.Name = "lADText2"
        Me.lADText2.Size = New System.Drawing.Size(77, 22)
        Me.lADText2.TabIndex = 4
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Enabled = False
        Me.DateTimePicker3.Location = New System.Drawing.Point(290, 43)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(19, 22)
        Me.DateTimePicker3.TabIndex = 5
        '
        'cDateCheck
        '
        Me.cDateCheck.AutoSize = True
        Me.cDateCheck.Location = New System.Drawing.Point(6, 74)
        Me.cDateCheck.Name = "cDateCheck"
        Me.cDateCheck.Size = New System.Drawing.Size(135, 19)
        Me.cDateCheck.TabIndex = 6
        Me.cDateCheck.Text = "Created Date:"
        Me.cDateCheck.UseVisualStyleBackColor = True
        '
        'cDateCombo1
        '
        Me.cDateCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cDateCombo1.Enabled = False
        Me.cDateCombo1.FormattingEnabled = True
        Me.cDateCombo1.Items.AddRange(New Object() {"<", ">="})
        Me.cDateCombo1.Location = New System.Drawing.Point(150, 72)
        Me.cDateCombo1.Name = "cDateCombo1"
        Me.cDateCombo1.Size = New System.Drawing.Size(55, 23)
        Me.cDateCombo1.TabIndex = 7
        '
        'cDateText2
        '
        Me.cDateText2.Enabled = False
        Me.cDateText2.Location = New System.Drawing.Point(210, 73)
        Me.cDateText2.Name = "cDateText2"
        Me.cDateText2.Size = New System.Drawing.Size(77, 22)
        Me.cDateText2.TabIndex = 8
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Location = New System.Drawing.Point(290, 73)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(19, 22)
        Me.DateTimePicker1.TabIndex = 9
        '
        'lMDCheck
        '
        Me.lMDCheck.AutoSize = True
        Me.lMDCheck.Location = New System.Drawing.Point(6, 104)
        Me.lMDCheck.Name = "lMDCheck"
        Me.lMDCheck.Size = New System.Drawing.Size(135, 19)
        Me.lMDCheck.TabIndex = 10
        Me.lMDCheck.Text = "Last Modified Date:"
        Me.lMDCheck.UseVisualStyleBackColor = True
        '
        'lMDCombo1
        '
        Me.lMDCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lMDCombo1.Enabled = False
        Me.lMDCombo1.FormattingEnabled = True
        Me.lMDCombo1.Items.AddRange(New Object() {"<", ">="})
        Me.lMDCombo1.Location = New System.Drawing.Point(150, 102)
        Me.lMDCombo1.Name = "lMDCombo1"
        Me.lMDCombo1.Size = New System.Drawing.Size(55, 23)
        Me.lMDCombo1.TabIndex = 11
        '
        'lMDText2
        '
        Me.lMDText2.Enabled = False
        Me.lMDText2.Location = New System.Drawing.Point(210, 103)
        Me.lMDText2.Name = "lMDText2"
        Me.lMDText2.Size = New System.Drawing.Size(77, 22)
        Me.lMDText2.TabIndex = 12
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Location = New System.Drawing.Point(290, 103)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(19, 22)
        Me.DateTimePicker2.TabIndex = 13
        '
        'sizeCheck
        '
        Me.sizeCheck.AutoSize = True
        Me.sizeCheck.Location = New System.Drawing.Point(6, 134)
        Me.sizeCheck.Name = "sizeCheck"
        Me.sizeCheck.Size = New System.Drawing.Size(139, 19)
        Me.sizeCheck.TabIndex = 14
        Me.sizeCheck.Text = "File Size (in KBytes)"
        Me.sizeCheck.UseVisualStyleBackColor = True
        '
        'sizeCombo1
        '
        Me.sizeCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sizeCombo1.Enabled = False
        Me.sizeCombo1.FormattingEnabled = True
        Me.sizeCombo1.Items.AddRange(New Object() {"<", ">="})
        Me.sizeCombo1.Location = New System.Drawing.Point(150, 132)
        Me.sizeCombo1.Name = "sizeCombo1"
        Me.sizeCombo1.Size = New System.Drawing.Size(55, 23)
        Me.sizeCombo1.TabIndex = 15
        '
        'sizeCombo2
        '
        Me.sizeCombo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sizeCombo2.Enabled = False
        Me.sizeCombo2.FormattingEnabled = True
        Me.sizeCombo2.Items.AddRange(New Object() {"128", "256", "512", "1024", "2048", "5120", "10240", "20480", "40960"})
        Me.sizeCombo2.Location = New System.Drawing.Point(210, 132)
        Me.sizeCombo2.Name = "sizeCombo2"
        Me.sizeCombo2.Size = New System.Drawing.Size(100, 23)
        Me.sizeCombo2.TabIndex = 16
        '
        'realTimeCheck
        '
        Me.realTimeCheck.AutoSize = True
        Me.realTimeCheck.Location = New System.Drawing.Point(6, 166)
        Me.realTimeCheck.Name = "realTimeCheck"
        Me.realTimeCheck.Size = New System.Drawing.Size(135, 19)
        Me.realTimeCheck.TabIndex = 17
        Me.realTimeCheck.Text = "Use real time info."
        Me.realTimeCheck.UseVisualStyleBackColor = True
        '
        'removeCombo2b
        '
        Me.removeCombo2b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.removeCombo2b.FormattingEnabled = True
        Me.removeCombo2b.Items.AddRange(New Object() {"Remove matching files", "Keep only matching files"})
        Me.removeCombo2b.Location = New System.Drawing.Point(6, 196)
        Me.removeCombo2b.Name = "removeCombo2b"
        Me.removeCombo2b.Size = New System.Drawing.Size(220, 23)
        Me.removeCombo2b.TabIndex = 18
        '
        'search2BButton
        '
        Me.search2BButton.Location = New System.Drawing.Point(266, 190)
        Me.search2BButton.Name = "search2BButton"
        Me.search2BButton.Size = New System.Drawing.Size(80, 30)
        Me.search2BButton.TabIndex = 19
        Me.search2BButton.Text = "Search"
        Me.search2BButton.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.classifyPanel)
        Me.TabPage3.Controls.Add(Me.removeCombo3)
        Me.TabPage3.Controls.Add(Me.resButton)
        Me.TabPage3.Controls.Add(Me.searchclassifierButton)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(368, 494)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Classifiers"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 15)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Filter by Classifier(s):"
        '
        'classifyPanel
        '
        Me.classifyPanel.AutoScroll = True
        Me.classifyPanel.Controls.Add(Me.toLabel)
        Me.classifyPanel.Controls.Add(Me.ListBox1)
        Me.classifyPanel.Controls.Add(Me.classifierValueCombo)
        Me.classifyPanel.Controls.Add(Me.classifiercheckBox)
        Me.classifyPanel.Location = New System.Drawing.Point(4, 28)
        Me.classifyPanel.Name = "classifyPanel"
        Me.classifyPanel.Size = New System.Drawing.Size(358, 380)
        Me.classifyPanel.TabIndex = 1
        '
        'toLabel
        '
        Me.toLabel.AutoSize = True
        Me.toLabel.Location = New System.Drawing.Point(296, 127)
        Me.toLabel.Name = "toLabel"
        Me.toLabel.Size = New System.Drawing.Size(27, 16)
        Me.toLabel.TabIndex = 3
        Me.toLabel.Text = "To"
        Me.toLabel.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(15, 38)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(308, 36)
        Me.ListBox1.TabIndex = 2
        Me.ListBox1.Visible = False
        '
        'classifierValueCombo
        '
        Me.classifierValueCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.classifierValueCombo.FormattingEnabled = True
        Me.classifierValueCombo.Location = New System.Drawing.Point(15, 80)
        Me.classifierValueCombo.Name = "classifierValueCombo"
        Me.classifierValueCombo.Size = New System.Drawing.Size(308, 23)
        Me.classifierValueCombo.TabIndex = 1
        Me.classifierValueCombo.Visible = False
        '
        'classifiercheckBox
        '
        Me.classifiercheckBox.Location = New System.Drawing.Point(6, 12)
        Me.classifiercheckBox.MinimumSize = New System.Drawing.Size(260, 0)
        Me.classifiercheckBox.Name = "classifiercheckBox"
        Me.classifiercheckBox.Size = New System.Drawing.Size(260, 20)
        Me.classifiercheckBox.TabIndex = 0
        Me.classifiercheckBox.Text = "CheckBox1"
        Me.classifiercheckBox.UseVisualStyleBackColor = True
        Me.classifiercheckBox.Visible = False
        '
        'removeCombo3
        '
        Me.removeCombo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.removeCombo3.FormattingEnabled = True
        Me.removeCombo3.Items.AddRange(New Object() {"Remove matching files", "Keep only matching files"})
        Me.removeCombo3.Location = New System.Drawing.Point(6, 416)
        Me.removeCombo3.Name = "removeCombo3"
        Me.removeCombo3.Size = New System.Drawing.Size(220, 23)
        Me.removeCombo3.TabIndex = 2
        '
        'resButton
        '
        Me.resButton.Location = New System.Drawing.Point(6, 446)
        Me.resButton.Name = "resButton"
        Me.resButton.Size = New System.Drawing.Size(80, 36)
        Me.resButton.TabIndex = 3
        Me.resButton.Text = "Reset"
        Me.resButton.UseVisualStyleBackColor = True
        '
        'searchclassifierButton
        '
        Me.searchclassifierButton.Location = New System.Drawing.Point(100, 446)
        Me.searchclassifierButton.Name = "searchclassifierButton"
        Me.searchclassifierButton.Size = New System.Drawing.Size(100, 36)
        Me.searchclassifierButton.TabIndex = 4
        Me.searchclassifierButton.Text = "Search"
        Me.searchclassifierButton.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel4)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.contentText)
        Me.TabPage4.Controls.Add(Me.clearCButton)
        Me.TabPage4.Controls.Add(Me.previous2Button)
        Me.TabPage4.Controls.Add(Me.andCheck)
        Me.TabPage4.Controls.Add(Me.removeCombo4b)
        Me.TabPage4.Controls.Add(Me.contentButton)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.folderCombo)
        Me.TabPage4.Controls.Add(Me.removeCombo4c)
        Me.TabPage4.Controls.Add(Me.removeFolderButton)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(368, 494)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Relation/Content"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.relateCombo)
        Me.Panel4.Controls.Add(Me.removeCombo4)
        Me.Panel4.Controls.Add(Me.relateSearchButton)
        Me.Panel4.Location = New System.Drawing.Point(4, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(358, 122)
        Me.Panel4.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(290, 15)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Relation to the file selected on the right:"
        '
        'relateCombo
        '
        Me.relateCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.relateCombo.FormattingEnabled = True
        Me.relateCombo.Items.AddRange(New Object() {"Shares a keyword", "Shares a saved selection", "Shares a keyword or a saved selection"})
        Me.relateCombo.Location = New System.Drawing.Point(6, 28)
        Me.relateCombo.Name = "relateCombo"
        Me.relateCombo.Size = New System.Drawing.Size(346, 23)
        Me.relateCombo.TabIndex = 1
        '
        'removeCombo4
        '
        Me.removeCombo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.removeCombo4.FormattingEnabled = True
        Me.removeCombo4.Items.AddRange(New Object() {"Remove matching files", "Keep only matching files"})
        Me.removeCombo4.Location = New System.Drawing.Point(6, 62)
        Me.removeCombo4.Name = "removeCombo4"
        Me.removeCombo4.Size = New System.Drawing.Size(220, 23)
        Me.removeCombo4.TabIndex = 2
        '
        'relateSearchButton
        '
        Me.relateSearchButton.Location = New System.Drawing.Point(266, 58)
        Me.relateSearchButton.Name = "relateSearchButton"
        Me.relateSearchButton.Size = New System.Drawing.Size(80, 30)
        Me.relateSearchButton.TabIndex = 3
        Me.relateSearchButton.Text = "Search"
        Me.relateSearchButton.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 136)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(300, 15)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Words in file content (separated by space):"
        '
        'contentText
        '
        Me.contentText.Location = New System.Drawing.Point(6, 156)
        Me.contentText.Multiline = True
        Me.contentText.Name = "contentText"
        Me.contentText.Size = New System.Drawing.Size(286, 44)
        Me.contentText.TabIndex = 2
        '
        'clearCButton
        '
        Me.clearCButton.Location = New System.Drawing.Point(298, 154)
        Me.clearCButton.Name = "clearCButton"
        Me.clearCButton.Size = New System.Drawing.Size(62, 23)
        Me.clearCButton.TabIndex = 3
        Me.clearCButton.Text = "Clear"
        Me.clearCButton.UseVisualStyleBackColor = True
        '
        'previous2Button
        '
        Me.previous2Button.Location = New System.Drawing.Point(298, 178)
        Me.previous2Button.Name = "previous2Button"
        Me.previous2Button.Size = New System.Drawing.Size(62, 23)
        Me.previous2Button.TabIndex = 4
        Me.previous2Button.Text = "Previous"
        Me.previous2Button.UseVisualStyleBackColor = True
        '
        'andCheck
        '
        Me.andCheck.AutoSize = True
        Me.andCheck.Location = New System.Drawing.Point(6, 206)
        Me.andCheck.Name = "andCheck"
        Me.andCheck.Checked = True
        Me.andCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.andCheck.Size = New System.Drawing.Size(140, 19)
        Me.andCheck.TabIndex = 5
        Me.andCheck.Text = "All words required"
        Me.andCheck.UseVisualStyleBackColor = True
        '
        'removeCombo4b
        '
        Me.removeCombo4b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.removeCombo4b.FormattingEnabled = True
        Me.removeCombo4b.Items.AddRange(New Object() {"Remove matching files", "Keep only matching files"})
        Me.removeCombo4b.Location = New System.Drawing.Point(6, 232)
        Me.removeCombo4b.Name = "removeCombo4b"
        Me.removeCombo4b.Size = New System.Drawing.Size(220, 23)
        Me.removeCombo4b.TabIndex = 6
        '
        'contentButton
        '
        Me.contentButton.Location = New System.Drawing.Point(266, 228)
        Me.contentButton.Name = "contentButton"
        Me.contentButton.Size = New System.Drawing.Size(80, 30)
        Me.contentButton.TabIndex = 7
        Me.contentButton.Text = "Search"
        Me.contentButton.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 276)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(260, 15)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Files saved in a selection folder:"
        '
        'folderCombo
        '
        Me.folderCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.folderCombo.FormattingEnabled = True
        Me.folderCombo.Location = New System.Drawing.Point(6, 296)
        Me.folderCombo.Name = "folderCombo"
        Me.folderCombo.Size = New System.Drawing.Size(346, 23)
        Me.folderCombo.TabIndex = 9
        '
        'removeCombo4c
        '
        Me.removeCombo4c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.removeCombo4c.FormattingEnabled = True
        Me.removeCombo4c.Items.AddRange(New Object() {"Remove matching files", "Keep only matching files"})
        Me.removeCombo4c.Location = New System.Drawing.Point(6, 328)
        Me.removeCombo4c.Name = "removeCombo4c"
        Me.removeCombo4c.Size = New System.Drawing.Size(220, 23)
        Me.removeCombo4c.TabIndex = 10
        '
        'removeFolderButton
        '
        Me.removeFolderButton.Location = New System.Drawing.Point(266, 324)
        Me.removeFolderButton.Name = "removeFolderButton"
        Me.removeFolderButton.Size = New System.Drawing.Size(80, 30)
        Me.removeFolderButton.TabIndex = 11
        Me.removeFolderButton.Text = "Search"
        Me.removeFolderButton.UseVisualStyleBackColor = True
        '
        'SearchwithinForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.Content)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ixnonorDirText)
        Me.Controls.Add(Me.displayCombo)
        Me.Controls.Add(Me.currentFiles)
        Me.Controls.Add(Me.cancelSearchButton)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.messageLabel)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SearchwithinForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nested Search"
        Me.Content.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.classifyPanel.ResumeLayout(False)
        Me.classifyPanel.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents currentFiles As System.Windows.Forms.ListBox
    Friend WithEvents searchButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents clearKButton As System.Windows.Forms.Button
    Friend WithEvents showButton As System.Windows.Forms.Button
    Friend WithEvents keywordBox As System.Windows.Forms.ListBox
    Friend WithEvents getKWText As System.Windows.Forms.TextBox
    Friend WithEvents Content As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents searchWordText As System.Windows.Forms.TextBox
    Friend WithEvents removeFoundButton As System.Windows.Forms.Button
    Friend WithEvents viewFoundButton As System.Windows.Forms.Button
    Friend WithEvents sortFoundButton As System.Windows.Forms.Button
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents retrieveButton As System.Windows.Forms.Button
    Friend WithEvents clearFoundButton As System.Windows.Forms.Button
    Friend WithEvents acceptExitButton As System.Windows.Forms.Button
    Friend WithEvents displayCombo As System.Windows.Forms.ComboBox
    Friend WithEvents removeCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents andorCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents removeCombo4c As System.Windows.Forms.ComboBox
    Friend WithEvents folderCombo As System.Windows.Forms.ComboBox
    Friend WithEvents removeFolderButton As System.Windows.Forms.Button
    Friend WithEvents removeCombo4 As System.Windows.Forms.ComboBox
    Friend WithEvents removeCombo4b As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents contentButton As System.Windows.Forms.Button
    Friend WithEvents relateSearchButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents contentText As System.Windows.Forms.TextBox
    Friend WithEvents sizeCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents sizeCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents sizeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pathCheck As System.Windows.Forms.CheckBox
    Friend WithEvents filenameCheck As System.Windows.Forms.CheckBox
    Friend WithEvents abstractCheck As System.Windows.Forms.CheckBox
    Friend WithEvents clearfButton As System.Windows.Forms.Button
    Friend WithEvents freeKeyText As System.Windows.Forms.TextBox
    Friend WithEvents classifyPanel As System.Windows.Forms.Panel
    Friend WithEvents removeCombo3 As System.Windows.Forms.ComboBox
    Friend WithEvents searchclassifierButton As System.Windows.Forms.Button
    Friend WithEvents classifierValueCombo As System.Windows.Forms.ComboBox
    Friend WithEvents classifiercheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents andOrCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents removeCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents search2Button As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lMDCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents lMDText2 As System.Windows.Forms.TextBox
    Friend WithEvents lMDCheck As System.Windows.Forms.CheckBox
    Friend WithEvents cDateCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents cDateText2 As System.Windows.Forms.TextBox
End Class
