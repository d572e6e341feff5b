<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class houseKeep2Form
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.reportText = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.systemStatButton = New System.Windows.Forms.Button
        Me.keywordInfoButton = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.pageCombo = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.invalidInfoButton = New System.Windows.Forms.Button
        Me.absButton = New System.Windows.Forms.Button
        Me.classButton = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.seeLogButton = New System.Windows.Forms.Button
        Me.clearButton = New System.Windows.Forms.Button
        Me.saveLogButton = New System.Windows.Forms.Button
        Me.printButton = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.color0Text = New System.Windows.Forms.TextBox
        Me.color1Text = New System.Windows.Forms.TextBox
        Me.color2Text = New System.Windows.Forms.TextBox
        Me.color3Text = New System.Windows.Forms.TextBox
        Me.color4Text = New System.Windows.Forms.TextBox
        Me.color5Text = New System.Windows.Forms.TextBox
        Me.color6Text = New System.Windows.Forms.TextBox
        Me.color7Text = New System.Windows.Forms.TextBox
        Me.changeColorButton = New System.Windows.Forms.Button
        Me.restoreButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.abstractNCombo = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.fileNameCombo = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.displayCombo = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.maxCombo = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.maxCombo2 = New System.Windows.Forms.ComboBox
        Me.saveColorButton = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.extensionList = New System.Windows.Forms.ListBox
        Me.removeExtButton = New System.Windows.Forms.Button
        Me.editButton = New System.Windows.Forms.Button
        Me.sortButton = New System.Windows.Forms.Button
        Me.saveExtensionButton = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.newExt = New System.Windows.Forms.TextBox
        Me.addExtCombo = New System.Windows.Forms.ComboBox
        Me.addExtButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.editedExt = New System.Windows.Forms.TextBox
        Me.editExtCombo = New System.Windows.Forms.ComboBox
        Me.enterEditedButton = New System.Windows.Forms.Button
        Me.tabPage3Panel = New System.Windows.Forms.Panel
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.myComputerCombo = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.explorerCombo = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.ixnonorDirText = New System.Windows.Forms.TextBox
        Me.changeButton = New System.Windows.Forms.Button
        Me.resetButton = New System.Windows.Forms.Button
        Me.passwordLabel = New System.Windows.Forms.Label
        Me.passwordText = New System.Windows.Forms.TextBox
        Me.messageText = New System.Windows.Forms.TextBox
        Me.saveRestrictionButton = New System.Windows.Forms.Button
        Me.messageLabel = New System.Windows.Forms.Label
        Me.exitButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.tabPage3Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'headLabel
        '
        Me.headLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headLabel.Location = New System.Drawing.Point(5, 5)
        Me.headLabel.Name = "headLabel"
        Me.headLabel.Size = New System.Drawing.Size(560, 22)
        Me.headLabel.TabIndex = 0
        Me.headLabel.Text = "House Keeping II:  Reports, Log File, Profiles and File Extensions"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(5, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(760, 455)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.reportText)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.systemStatButton)
        Me.TabPage1.Controls.Add(Me.keywordInfoButton)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.pageCombo)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.invalidInfoButton)
        Me.TabPage1.Controls.Add(Me.absButton)
        Me.TabPage1.Controls.Add(Me.classButton)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.seeLogButton)
        Me.TabPage1.Controls.Add(Me.clearButton)
        Me.TabPage1.Controls.Add(Me.saveLogButton)
        Me.TabPage1.Controls.Add(Me.printButton)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(752, 427)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Reports and Log File"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'reportText
        '
        Me.reportText.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.reportText.Location = New System.Drawing.Point(6, 6)
        Me.reportText.Multiline = True
        Me.reportText.Name = "reportText"
        Me.reportText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.reportText.Size = New System.Drawing.Size(740, 320)
        Me.reportText.TabIndex = 0
        Me.reportText.WordWrap = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 341)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 15)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Reports:"
        '
        'systemStatButton
        '
        Me.systemStatButton.Location = New System.Drawing.Point(70, 332)
        Me.systemStatButton.Name = "systemStatButton"
        Me.systemStatButton.Size = New System.Drawing.Size(135, 34)
        Me.systemStatButton.TabIndex = 2
        Me.systemStatButton.Text = "System Statistics"
        Me.systemStatButton.UseVisualStyleBackColor = True
        '
        'keywordInfoButton
        '
        Me.keywordInfoButton.Location = New System.Drawing.Point(210, 332)
        Me.keywordInfoButton.Name = "keywordInfoButton"
        Me.keywordInfoButton.Size = New System.Drawing.Size(150, 34)
        Me.keywordInfoButton.TabIndex = 3
        Me.keywordInfoButton.Text = "Keywords - File Names"
        Me.keywordInfoButton.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(365, 341)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(38, 15)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Page:"
        '
        'pageCombo
        '
        Me.pageCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pageCombo.FormattingEnabled = True
        Me.pageCombo.Location = New System.Drawing.Point(406, 338)
        Me.pageCombo.Name = "pageCombo"
        Me.pageCombo.Size = New System.Drawing.Size(55, 23)
        Me.pageCombo.TabIndex = 5
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(464, 341)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(115, 15)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "(500 Keywords each)"
        '
        'invalidInfoButton
        '
        Me.invalidInfoButton.Location = New System.Drawing.Point(596, 332)
        Me.invalidInfoButton.Name = "invalidInfoButton"
        Me.invalidInfoButton.Size = New System.Drawing.Size(150, 34)
        Me.invalidInfoButton.TabIndex = 7
        Me.invalidInfoButton.Text = "Invalid Files Updated"
        Me.invalidInfoButton.UseVisualStyleBackColor = True
        '
        'absButton
        '
        Me.absButton.Location = New System.Drawing.Point(6, 374)
        Me.absButton.Name = "absButton"
        Me.absButton.Size = New System.Drawing.Size(130, 46)
        Me.absButton.TabIndex = 8
        Me.absButton.Text = "Abstracts of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Current Selection"
        Me.absButton.UseVisualStyleBackColor = True
        '
        'classButton
        '
        Me.classButton.Location = New System.Drawing.Point(140, 374)
        Me.classButton.Name = "classButton"
        Me.classButton.Size = New System.Drawing.Size(130, 46)
        Me.classButton.TabIndex = 9
        Me.classButton.Text = "Classification of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Current Selection"
        Me.classButton.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(290, 389)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 15)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "Log File:"
        '
        'seeLogButton
        '
        Me.seeLogButton.Location = New System.Drawing.Point(350, 374)
        Me.seeLogButton.Name = "seeLogButton"
        Me.seeLogButton.Size = New System.Drawing.Size(95, 46)
        Me.seeLogButton.TabIndex = 11
        Me.seeLogButton.Text = "See Log File"
        Me.seeLogButton.UseVisualStyleBackColor = True
        '
        'clearButton
        '
        Me.clearButton.Location = New System.Drawing.Point(450, 374)
        Me.clearButton.Name = "clearButton"
        Me.clearButton.Size = New System.Drawing.Size(95, 46)
        Me.clearButton.TabIndex = 12
        Me.clearButton.Text = "Clear Log File"
        Me.clearButton.UseVisualStyleBackColor = True
        '
        'saveLogButton
        '
        Me.saveLogButton.Location = New System.Drawing.Point(561, 374)
        Me.saveLogButton.Name = "saveLogButton"
        Me.saveLogButton.Size = New System.Drawing.Size(90, 46)
        Me.saveLogButton.TabIndex = 13
        Me.saveLogButton.Text = "Save Text"
        Me.saveLogButton.UseVisualStyleBackColor = True
        '
        'printButton
        '
        Me.printButton.Location = New System.Drawing.Point(656, 374)
        Me.printButton.Name = "printButton"
        Me.printButton.Size = New System.Drawing.Size(90, 46)
        Me.printButton.TabIndex = 14
        Me.printButton.Text = "Print Text"
        Me.printButton.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.color0Text)
        Me.TabPage2.Controls.Add(Me.color1Text)
        Me.TabPage2.Controls.Add(Me.color2Text)
        Me.TabPage2.Controls.Add(Me.color3Text)
        Me.TabPage2.Controls.Add(Me.color4Text)
        Me.TabPage2.Controls.Add(Me.color5Text)
        Me.TabPage2.Controls.Add(Me.color6Text)
        Me.TabPage2.Controls.Add(Me.color7Text)
        Me.TabPage2.Controls.Add(Me.changeColorButton)
        Me.TabPage2.Controls.Add(Me.restoreButton)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.abstractNCombo)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.fileNameCombo)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.displayCombo)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.maxCombo)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.maxCombo2)
        Me.TabPage2.Controls.Add(Me.saveColorButton)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(752, 427)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "User Profile"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(222, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Colors (click one, then Change Color):"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 15)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Color 0 (Background):"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 15)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Color 1:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 15)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Color 2:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 139)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 15)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Color 3:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 171)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 15)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Color 4:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 203)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 15)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Color 5:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 235)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 15)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Color 6:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 267)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 15)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Color 7:"
        '
        'color0Text
        '
        Me.color0Text.Cursor = System.Windows.Forms.Cursors.Hand
        Me.color0Text.Location = New System.Drawing.Point(160, 40)
        Me.color0Text.Name = "color0Text"
        Me.color0Text.ReadOnly = True
        Me.color0Text.Size = New System.Drawing.Size(90, 22)
        Me.color0Text.TabIndex = 9
        '
        'color1Text
        '
        Me.color1Text.Cursor = System.Windows.Forms.Cursors.Hand
        Me.color1Text.Location = New System.Drawing.Point(160, 72)
        Me.color1Text.Name = "color1Text"
        Me.color1Text.ReadOnly = True
        Me.color1Text.Size = New System.Drawing.Size(90, 22)
        Me.color1Text.TabIndex = 10
        '
        'color2Text
        '
        Me.color2Text.Cursor = System.Windows.Forms.Cursors.Hand
        Me.color2Text.Location = New System.Drawing.Point(160, 104)
        Me.color2Text.Name = "color2Text"
        Me.color2Text.ReadOnly = True
        Me.color2Text.Size = New System.Drawing.Size(90, 22)
        Me.color2Text.TabIndex = 11
        '
        'color3Text
        '
        Me.color3Text.Cursor = System.Windows.Forms.Cursors.Hand
        Me.color3Text.Location = New System.Drawing.Point(160, 136)
        Me.color3Text.Name = "color3Text"
        Me.color3Text.ReadOnly = True
        Me.color3Text.Size = New System.Drawing.Size(90, 22)
        Me.color3Text.TabIndex = 12
        '
        'color4Text
        '
        Me.color4Text.Cursor = System.Windows.Forms.Cursors.Hand
        Me.color4Text.Location = New System.Drawing.Point(160, 168)
        Me.color4Text.Name = "color4Text"
        Me.color4Text.ReadOnly = True
        Me.color4Text.Size = New System.Drawing.Size(90, 22)
        Me.color4Text.TabIndex = 13
        '
        'color5Text
        '
        Me.color5Text.Cursor = System.Windows.Forms.Cursors.Hand
        Me.color5Text.Location = New System.Drawing.Point(160, 200)
        Me.color5Text.Name = "color5Text"
        Me.color5Text.ReadOnly = True
        Me.color5Text.Size = New System.Drawing.Size(90, 22)
        Me.color5Text.TabIndex = 14
        '
        'color6Text
        '
        Me.color6Text.Cursor = System.Windows.Forms.Cursors.Hand
        Me.color6Text.Location = New System.Drawing.Point(160, 232)
        Me.color6Text.Name = "color6Text"
        Me.color6Text.ReadOnly = True
        Me.color6Text.Size = New System.Drawing.Size(90, 22)
        Me.color6Text.TabIndex = 15
        '
        'color7Text
        '
        Me.color7Text.Cursor = System.Windows.Forms.Cursors.Hand
        Me.color7Text.Location = New System.Drawing.Point(160, 264)
        Me.color7Text.Name = "color7Text"
        Me.color7Text.ReadOnly = True
        Me.color7Text.Size = New System.Drawing.Size(90, 22)
        Me.color7Text.TabIndex = 16
        '
        'changeColorButton
        '
        Me.changeColorButton.Location = New System.Drawing.Point(15, 305)
        Me.changeColorButton.Name = "changeColorButton"
        Me.changeColorButton.Size = New System.Drawing.Size(115, 34)
        Me.changeColorButton.TabIndex = 17
        Me.changeColorButton.Text = "Change Color"
        Me.changeColorButton.UseVisualStyleBackColor = True
        '
        'restoreButton
        '
        Me.restoreButton.Location = New System.Drawing.Point(135, 305)
        Me.restoreButton.Name = "restoreButton"
        Me.restoreButton.Size = New System.Drawing.Size(115, 34)
        Me.restoreButton.TabIndex = 18
        Me.restoreButton.Text = "Factory Colors"
        Me.restoreButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(330, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 15)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Abstract Length (characters):"
        '
        'abstractNCombo
        '
        Me.abstractNCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.abstractNCombo.FormattingEnabled = True
        Me.abstractNCombo.Items.AddRange(New Object() {"100", "200", "300", "500", "1000"})
        Me.abstractNCombo.Location = New System.Drawing.Point(520, 40)
        Me.abstractNCombo.Name = "abstractNCombo"
        Me.abstractNCombo.Size = New System.Drawing.Size(80, 23)
        Me.abstractNCombo.TabIndex = 20
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(330, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(132, 15)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Abstract begins with:"
        '
        'fileNameCombo
        '
        Me.fileNameCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fileNameCombo.FormattingEnabled = True
        Me.fileNameCombo.Items.AddRange(New Object() {"Relative Full Name", "File Name", "Nothing"})
        Me.fileNameCombo.Location = New System.Drawing.Point(520, 80)
        Me.fileNameCombo.Name = "fileNameCombo"
        Me.fileNameCombo.Size = New System.Drawing.Size(180, 23)
        Me.fileNameCombo.TabIndex = 22
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(330, 124)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 15)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "Display Format:"
        '
        'displayCombo
        '
        Me.displayCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.displayCombo.FormattingEnabled = True
        Me.displayCombo.Items.AddRange(New Object() {"Display File Name", "Display Full Name", "Display ID & File Name", "Display ID & Full Name", "Display Full Name & File Info"})
        Me.displayCombo.Location = New System.Drawing.Point(520, 120)
        Me.displayCombo.Name = "displayCombo"
        Me.displayCombo.Size = New System.Drawing.Size(220, 23)
        Me.displayCombo.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(330, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 15)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Max. # of Index Records:"
        '
        'maxCombo
        '
        Me.maxCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.maxCombo.FormattingEnabled = True
        Me.maxCombo.Items.AddRange(New Object() {"100", "500", "1000", "5000", "10000", "20000", "50000"})
        Me.maxCombo.Location = New System.Drawing.Point(520, 160)
        Me.maxCombo.Name = "maxCombo"
        Me.maxCombo.Size = New System.Drawing.Size(80, 23)
        Me.maxCombo.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(330, 204)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 15)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Max. # of Search Results:"
        '
        'maxCombo2
        '
        Me.maxCombo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.maxCombo2.FormattingEnabled = True
        Me.maxCombo2.Items.AddRange(New Object() {"100", "500", "1000", "5000", "10000", "20000", "50000"})
        Me.maxCombo2.Location = New System.Drawing.Point(520, 200)
        Me.maxCombo2.Name = "maxCombo2"
        Me.maxCombo2.Size = New System.Drawing.Size(80, 23)
        Me.maxCombo2.TabIndex = 28
        '
        'saveColorButton
        '
        Me.saveColorButton.Location = New System.Drawing.Point(520, 305)
        Me.saveColorButton.Name = "saveColorButton"
        Me.saveColorButton.Size = New System.Drawing.Size(180, 34)
        Me.saveColorButton.TabIndex = 29
        Me.saveColorButton.Text = "Save Colors and Profile"
        Me.saveColorButton.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.extensionList)
        Me.TabPage3.Controls.Add(Me.removeExtButton)
        Me.TabPage3.Controls.Add(Me.editButton)
        Me.TabPage3.Controls.Add(Me.sortButton)
        Me.TabPage3.Controls.Add(Me.saveExtensionButton)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.newExt)
        Me.TabPage3.Controls.Add(Me.addExtCombo)
        Me.TabPage3.Controls.Add(Me.addExtButton)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.editedExt)
        Me.TabPage3.Controls.Add(Me.editExtCombo)
        Me.TabPage3.Controls.Add(Me.enterEditedButton)
        Me.TabPage3.Controls.Add(Me.tabPage3Panel)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(752, 427)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "File Extensions and System Profile"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(238, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "File Extensions (Extension | Type | Defined):"
        '
        'extensionList
        '
        Me.extensionList.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.extensionList.FormattingEnabled = True
        Me.extensionList.ItemHeight = 16
        Me.extensionList.Location = New System.Drawing.Point(8, 30)
        Me.extensionList.Name = "extensionList"
        Me.extensionList.Size = New System.Drawing.Size(355, 228)
        Me.extensionList.TabIndex = 1
        '
        'removeExtButton
        '
        Me.removeExtButton.Location = New System.Drawing.Point(8, 266)
        Me.removeExtButton.Name = "removeExtButton"
        Me.removeExtButton.Size = New System.Drawing.Size(85, 30)
        Me.removeExtButton.TabIndex = 2
        Me.removeExtButton.Text = "Remove"
        Me.removeExtButton.UseVisualStyleBackColor = True
        '
        'editButton
        '
        Me.editButton.Location = New System.Drawing.Point(98, 266)
        Me.editButton.Name = "editButton"
        Me.editButton.Size = New System.Drawing.Size(85, 30)
        Me.editButton.TabIndex = 3
        Me.editButton.Text = "Edit"
        Me.editButton.UseVisualStyleBackColor = True
        '
        'sortButton
        '
        Me.sortButton.Location = New System.Drawing.Point(188, 266)
        Me.sortButton.Name = "sortButton"
        Me.sortButton.Size = New System.Drawing.Size(85, 30)
        Me.sortButton.TabIndex = 4
        Me.sortButton.Text = "Sort"
        Me.sortButton.UseVisualStyleBackColor = True
        '
        'saveExtensionButton
        '
        Me.saveExtensionButton.Location = New System.Drawing.Point(278, 266)
        Me.saveExtensionButton.Name = "saveExtensionButton"
        Me.saveExtensionButton.Size = New System.Drawing.Size(85, 30)
        Me.saveExtensionButton.TabIndex = 5
        Me.saveExtensionButton.Text = "Save"
        Me.saveExtensionButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 315)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "New:"
        '
        'newExt
        '
        Me.newExt.Location = New System.Drawing.Point(50, 311)
        Me.newExt.MaxLength = 20
        Me.newExt.Name = "newExt"
        Me.newExt.Size = New System.Drawing.Size(95, 22)
        Me.newExt.TabIndex = 7
        '
        'addExtCombo
        '
        Me.addExtCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.addExtCombo.FormattingEnabled = True
        Me.addExtCombo.Items.AddRange(New Object() {"--", "Text", "Formatted Text", "Image", "Other Non Text"})
        Me.addExtCombo.Location = New System.Drawing.Point(150, 311)
        Me.addExtCombo.Name = "addExtCombo"
        Me.addExtCombo.Size = New System.Drawing.Size(130, 23)
        Me.addExtCombo.TabIndex = 8
        '
        'addExtButton
        '
        Me.addExtButton.Location = New System.Drawing.Point(288, 307)
        Me.addExtButton.Name = "addExtButton"
        Me.addExtButton.Size = New System.Drawing.Size(75, 30)
        Me.addExtButton.TabIndex = 9
        Me.addExtButton.Text = "Add"
        Me.addExtButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 355)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 15)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Edit:"
        '
        'editedExt
        '
        Me.editedExt.Location = New System.Drawing.Point(50, 351)
        Me.editedExt.MaxLength = 20
        Me.editedExt.Name = "editedExt"
        Me.editedExt.Size = New System.Drawing.Size(95, 22)
        Me.editedExt.TabIndex = 11
        '
        'editExtCombo
        '
        Me.editExtCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.editExtCombo.FormattingEnabled = True
        Me.editExtCombo.Items.AddRange(New Object() {"--", "Text", "Formatted Text", "Image", "Other Non Text"})
        Me.editExtCombo.Location = New System.Drawing.Point(150, 351)
        Me.editExtCombo.Name = "editExtCombo"
        Me.editExtCombo.Size = New System.Drawing.Size(130, 23)
        Me.editExtCombo.TabIndex = 12
        '
        'enterEditedButton
        '
        Me.enterEditedButton.Location = New System.Drawing.Point(288, 347)
        Me.enterEditedButton.Name = "enterEditedButton"
        Me.enterEditedButton.Size = New System.Drawing.Size(75, 30)
        Me.enterEditedButton.TabIndex = 13
        Me.enterEditedButton.Text = "Enter"
        Me.enterEditedButton.UseVisualStyleBackColor = True
        '
        'tabPage3Panel
        '
        Me.tabPage3Panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabPage3Panel.Controls.Add(Me.Label18)
        Me.tabPage3Panel.Controls.Add(Me.Label22)
        Me.tabPage3Panel.Controls.Add(Me.myComputerCombo)
        Me.tabPage3Panel.Controls.Add(Me.Label23)
        Me.tabPage3Panel.Controls.Add(Me.explorerCombo)
        Me.tabPage3Panel.Controls.Add(Me.Label24)
        Me.tabPage3Panel.Controls.Add(Me.ixnonorDirText)
        Me.tabPage3Panel.Controls.Add(Me.changeButton)
        Me.tabPage3Panel.Controls.Add(Me.resetButton)
        Me.tabPage3Panel.Controls.Add(Me.passwordLabel)
        Me.tabPage3Panel.Controls.Add(Me.passwordText)
        Me.tabPage3Panel.Controls.Add(Me.messageText)
        Me.tabPage3Panel.Controls.Add(Me.saveRestrictionButton)
        Me.tabPage3Panel.Location = New System.Drawing.Point(375, 4)
        Me.tabPage3Panel.Name = "tabPage3Panel"
        Me.tabPage3Panel.Size = New System.Drawing.Size(372, 418)
        Me.tabPage3Panel.TabIndex = 14
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(268, 15)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "System Profile (Super Administrator only):"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(132, 15)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "My Computer Search:"
        '
        'myComputerCombo
        '
        Me.myComputerCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.myComputerCombo.FormattingEnabled = True
        Me.myComputerCombo.Items.AddRange(New Object() {"Allowed for all Users", "Super Administrator only"})
        Me.myComputerCombo.Location = New System.Drawing.Point(165, 36)
        Me.myComputerCombo.Name = "myComputerCombo"
        Me.myComputerCombo.Size = New System.Drawing.Size(195, 23)
        Me.myComputerCombo.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 75)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(148, 15)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Explorer (Edit Names):"
        '
        'explorerCombo
        '
        Me.explorerCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.explorerCombo.FormattingEnabled = True
        Me.explorerCombo.Items.AddRange(New Object() {"Allowed for all Users", "Super Administrator only"})
        Me.explorerCombo.Location = New System.Drawing.Point(165, 71)
        Me.explorerCombo.Name = "explorerCombo"
        Me.explorerCombo.Size = New System.Drawing.Size(195, 23)
        Me.explorerCombo.TabIndex = 4
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 110)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(146, 15)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Ixnonor File Directory:"
        '
        'ixnonorDirText
        '
        Me.ixnonorDirText.Location = New System.Drawing.Point(6, 130)
        Me.ixnonorDirText.Multiline = True
        Me.ixnonorDirText.Name = "ixnonorDirText"
        Me.ixnonorDirText.ReadOnly = True
        Me.ixnonorDirText.Size = New System.Drawing.Size(354, 44)
        Me.ixnonorDirText.TabIndex = 6
        '
        'changeButton
        '
        Me.changeButton.Location = New System.Drawing.Point(6, 182)
        Me.changeButton.Name = "changeButton"
        Me.changeButton.Size = New System.Drawing.Size(130, 34)
        Me.changeButton.TabIndex = 7
        Me.changeButton.Text = "Change Directory"
        Me.changeButton.UseVisualStyleBackColor = True
        '
        'resetButton
        '
        Me.resetButton.Location = New System.Drawing.Point(142, 182)
        Me.resetButton.Name = "resetButton"
        Me.resetButton.Size = New System.Drawing.Size(130, 34)
        Me.resetButton.TabIndex = 8
        Me.resetButton.Text = "Reset to Default"
        Me.resetButton.UseVisualStyleBackColor = True
        '
        'passwordLabel
        '
        Me.passwordLabel.AutoSize = True
        Me.passwordLabel.Location = New System.Drawing.Point(6, 230)
        Me.passwordLabel.Name = "passwordLabel"
        Me.passwordLabel.Size = New System.Drawing.Size(63, 15)
        Me.passwordLabel.TabIndex = 9
        Me.passwordLabel.Text = "Password:"
        '
        'passwordText
        '
        Me.passwordText.Location = New System.Drawing.Point(80, 226)
        Me.passwordText.Name = "passwordText"
        Me.passwordText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.passwordText.Size = New System.Drawing.Size(120, 22)
        Me.passwordText.TabIndex = 10
        '
        'messageText
        '
        Me.messageText.ForeColor = System.Drawing.Color.Maroon
        Me.messageText.Location = New System.Drawing.Point(6, 258)
        Me.messageText.Multiline = True
        Me.messageText.Name = "messageText"
        Me.messageText.ReadOnly = True
        Me.messageText.Size = New System.Drawing.Size(354, 70)
        Me.messageText.TabIndex = 11
        '
        'saveRestrictionButton
        '
        Me.saveRestrictionButton.Location = New System.Drawing.Point(6, 338)
        Me.saveRestrictionButton.Name = "saveRestrictionButton"
        Me.saveRestrictionButton.Size = New System.Drawing.Size(180, 34)
        Me.saveRestrictionButton.TabIndex = 12
        Me.saveRestrictionButton.Text = "Save System Profile"
        Me.saveRestrictionButton.UseVisualStyleBackColor = True
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(12, 497)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(0, 16)
        Me.messageLabel.TabIndex = 2
        Me.messageLabel.Visible = False
        '
        'exitButton
        '
        Me.exitButton.Location = New System.Drawing.Point(676, 490)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(84, 35)
        Me.exitButton.TabIndex = 3
        Me.exitButton.Text = "Exit"
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'houseKeep2Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.headLabel)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.exitButton)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "houseKeep2Form"
        Me.Text = "House Keeping 2"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.tabPage3Panel.ResumeLayout(False)
        Me.tabPage3Panel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents headLabel As System.Windows.Forms.Label
    Friend WithEvents seeLogButton As System.Windows.Forms.Button
    Friend WithEvents systemStatButton As System.Windows.Forms.Button
    Friend WithEvents printButton As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents reportText As System.Windows.Forms.TextBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents changeColorButton As System.Windows.Forms.Button
    Friend WithEvents color0Text As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents color5Text As System.Windows.Forms.TextBox
    Friend WithEvents color4Text As System.Windows.Forms.TextBox
    Friend WithEvents color3Text As System.Windows.Forms.TextBox
    Friend WithEvents color2Text As System.Windows.Forms.TextBox
    Friend WithEvents saveColorButton As System.Windows.Forms.Button
    Friend WithEvents restoreButton As System.Windows.Forms.Button
    Friend WithEvents saveLogButton As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents abstractNCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents color1Text As System.Windows.Forms.TextBox
    Friend WithEvents color6Text As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents color7Text As System.Windows.Forms.TextBox
    Friend WithEvents clearButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents keywordInfoButton As System.Windows.Forms.Button
    Friend WithEvents invalidInfoButton As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents displayCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents absButton As System.Windows.Forms.Button
    Friend WithEvents classButton As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents myComputerCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tabPage3Panel As System.Windows.Forms.Panel
    Friend WithEvents saveRestrictionButton As System.Windows.Forms.Button
    Friend WithEvents explorerCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ixnonorDirText As System.Windows.Forms.TextBox
    Friend WithEvents resetButton As System.Windows.Forms.Button
End Class
