<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class seeExternalForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(seeExternalForm))
        Me.headLabel2 = New System.Windows.Forms.Label
        Me.currentFiles = New System.Windows.Forms.ListBox
        Me.printButton = New System.Windows.Forms.Button
        Me.numButton = New System.Windows.Forms.Button
        Me.removeButton = New System.Windows.Forms.Button
        Me.viewButton = New System.Windows.Forms.Button
        Me.sortButton = New System.Windows.Forms.Button
        Me.retriveButton = New System.Windows.Forms.Button
        Me.clearButton = New System.Windows.Forms.Button
        Me.virtualText = New System.Windows.Forms.TextBox
        Me.displayCheck = New System.Windows.Forms.CheckBox
        Me.autoAll = New System.Windows.Forms.CheckBox
        Me.autoOthers = New System.Windows.Forms.CheckBox
        Me.exitButton = New System.Windows.Forms.Button
        Me.headLabel = New System.Windows.Forms.Label
        Me.messageLabel = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.rtfBox = New System.Windows.Forms.RichTextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.txtTextBox = New System.Windows.Forms.TextBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.imageComboBox = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.otherText = New System.Windows.Forms.TextBox
        Me.saveButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.copyButton = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.goButton = New System.Windows.Forms.Button
        Me.backButton = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'headLabel2
        '
        Me.headLabel2.AutoSize = True
        Me.headLabel2.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.headLabel2.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headLabel2.ForeColor = System.Drawing.Color.Navy
        Me.headLabel2.Location = New System.Drawing.Point(80, 7)
        Me.headLabel2.Name = "headLabel2"
        Me.headLabel2.Size = New System.Drawing.Size(194, 19)
        Me.headLabel2.TabIndex = 158
        Me.headLabel2.Text = "Selection of External Files:"
        '
        'currentFiles
        '
        Me.currentFiles.FormattingEnabled = True
        Me.currentFiles.HorizontalScrollbar = True
        Me.currentFiles.ItemHeight = 15
        Me.currentFiles.Location = New System.Drawing.Point(12, 33)
        Me.currentFiles.Name = "currentFiles"
        Me.currentFiles.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.currentFiles.Size = New System.Drawing.Size(245, 409)
        Me.currentFiles.TabIndex = 0
        '
        'printButton
        '
        Me.printButton.Image = CType(resources.GetObject("printButton.Image"), System.Drawing.Image)
        Me.printButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.printButton.Location = New System.Drawing.Point(6, 5)
        Me.printButton.Name = "printButton"
        Me.printButton.Size = New System.Drawing.Size(70, 25)
        Me.printButton.TabIndex = 7
        Me.printButton.Text = "Print"
        Me.printButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.printButton.UseVisualStyleBackColor = True
        '
        'numButton
        '
        Me.numButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numButton.Image = CType(resources.GetObject("numButton.Image"), System.Drawing.Image)
        Me.numButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numButton.Location = New System.Drawing.Point(187, 446)
        Me.numButton.Name = "numButton"
        Me.numButton.Size = New System.Drawing.Size(70, 25)
        Me.numButton.TabIndex = 3
        Me.numButton.Text = "# Files"
        Me.numButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numButton.UseVisualStyleBackColor = True
        '
        'removeButton
        '
        Me.removeButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeButton.Image = CType(resources.GetObject("removeButton.Image"), System.Drawing.Image)
        Me.removeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeButton.Location = New System.Drawing.Point(102, 473)
        Me.removeButton.Name = "removeButton"
        Me.removeButton.Size = New System.Drawing.Size(70, 25)
        Me.removeButton.TabIndex = 5
        Me.removeButton.Text = "Remove"
        Me.removeButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeButton.UseVisualStyleBackColor = True
        '
        'viewButton
        '
        Me.viewButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewButton.Image = CType(resources.GetObject("viewButton.Image"), System.Drawing.Image)
        Me.viewButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.viewButton.Location = New System.Drawing.Point(187, 498)
        Me.viewButton.Name = "viewButton"
        Me.viewButton.Size = New System.Drawing.Size(70, 25)
        Me.viewButton.TabIndex = 8
        Me.viewButton.Text = "View"
        Me.viewButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.viewButton.UseVisualStyleBackColor = True
        '
        'sortButton
        '
        Me.sortButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortButton.Image = CType(resources.GetObject("sortButton.Image"), System.Drawing.Image)
        Me.sortButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortButton.Location = New System.Drawing.Point(187, 473)
        Me.sortButton.Name = "sortButton"
        Me.sortButton.Size = New System.Drawing.Size(70, 25)
        Me.sortButton.TabIndex = 6
        Me.sortButton.Text = "Sort"
        Me.sortButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortButton.UseVisualStyleBackColor = True
        '
        'retriveButton
        '
        Me.retriveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.retriveButton.Image = CType(resources.GetObject("retriveButton.Image"), System.Drawing.Image)
        Me.retriveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.retriveButton.Location = New System.Drawing.Point(12, 446)
        Me.retriveButton.Name = "retriveButton"
        Me.retriveButton.Size = New System.Drawing.Size(70, 25)
        Me.retriveButton.TabIndex = 1
        Me.retriveButton.Text = "Retrive"
        Me.retriveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.retriveButton.UseVisualStyleBackColor = True
        '
        'clearButton
        '
        Me.clearButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearButton.Image = CType(resources.GetObject("clearButton.Image"), System.Drawing.Image)
        Me.clearButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearButton.Location = New System.Drawing.Point(102, 446)
        Me.clearButton.Name = "clearButton"
        Me.clearButton.Size = New System.Drawing.Size(70, 25)
        Me.clearButton.TabIndex = 2
        Me.clearButton.Text = "Clear"
        Me.clearButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearButton.UseVisualStyleBackColor = True
        '
        'virtualText
        '
        Me.virtualText.Location = New System.Drawing.Point(732, 6)
        Me.virtualText.Name = "virtualText"
        Me.virtualText.Size = New System.Drawing.Size(27, 22)
        Me.virtualText.TabIndex = 169
        Me.virtualText.Visible = False
        '
        'displayCheck
        '
        Me.displayCheck.AutoSize = True
        Me.displayCheck.Checked = True
        Me.displayCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.displayCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.displayCheck.Location = New System.Drawing.Point(264, 443)
        Me.displayCheck.Name = "displayCheck"
        Me.displayCheck.Size = New System.Drawing.Size(188, 19)
        Me.displayCheck.TabIndex = 9
        Me.displayCheck.Text = "Display on Click on FileName"
        Me.displayCheck.UseVisualStyleBackColor = True
        '
        'autoAll
        '
        Me.autoAll.AutoSize = True
        Me.autoAll.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.autoAll.Location = New System.Drawing.Point(310, 485)
        Me.autoAll.Name = "autoAll"
        Me.autoAll.Size = New System.Drawing.Size(218, 19)
        Me.autoAll.TabIndex = 10
        Me.autoAll.Text = "Auto-select Application for all files "
        Me.autoAll.UseVisualStyleBackColor = True
        '
        'autoOthers
        '
        Me.autoOthers.AutoSize = True
        Me.autoOthers.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.autoOthers.Location = New System.Drawing.Point(310, 464)
        Me.autoOthers.Name = "autoOthers"
        Me.autoOthers.Size = New System.Drawing.Size(338, 19)
        Me.autoOthers.TabIndex = 11
        Me.autoOthers.Text = "Display above && Auto-select Application for Other format "
        Me.autoOthers.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(703, 473)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(70, 33)
        Me.exitButton.TabIndex = 12
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'headLabel
        '
        Me.headLabel.AutoSize = True
        Me.headLabel.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.headLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headLabel.ForeColor = System.Drawing.Color.Navy
        Me.headLabel.Location = New System.Drawing.Point(348, 6)
        Me.headLabel.Name = "headLabel"
        Me.headLabel.Size = New System.Drawing.Size(182, 19)
        Me.headLabel.TabIndex = 164
        Me.headLabel.Text = "View External Selections:"
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(261, 505)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(56, 16)
        Me.messageLabel.TabIndex = 163
        Me.messageLabel.Text = "Message"
        Me.messageLabel.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(264, 32)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(513, 409)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.rtfBox)
        Me.TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(505, 381)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "RTF"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'rtfBox
        '
        Me.rtfBox.Location = New System.Drawing.Point(3, 7)
        Me.rtfBox.Name = "rtfBox"
        Me.rtfBox.Size = New System.Drawing.Size(488, 363)
        Me.rtfBox.TabIndex = 2
        Me.rtfBox.Text = ""
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txtTextBox)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(505, 381)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Text"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'txtTextBox
        '
        Me.txtTextBox.Location = New System.Drawing.Point(9, 7)
        Me.txtTextBox.Multiline = True
        Me.txtTextBox.Name = "txtTextBox"
        Me.txtTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTextBox.Size = New System.Drawing.Size(482, 363)
        Me.txtTextBox.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.imageComboBox)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(505, 381)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "Image"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label3.Location = New System.Drawing.Point(101, 362)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 16)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "Display Mode:"
        '
        'imageComboBox
        '
        Me.imageComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.imageComboBox.FormattingEnabled = True
        Me.imageComboBox.Items.AddRange(New Object() {"Normal", "StretchImage", "Autosize", "CenterImage", "Zoom"})
        Me.imageComboBox.Location = New System.Drawing.Point(213, 358)
        Me.imageComboBox.Name = "imageComboBox"
        Me.imageComboBox.Size = New System.Drawing.Size(111, 23)
        Me.imageComboBox.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(463, 353)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.WebBrowser1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(505, 381)
        Me.TabPage5.TabIndex = 6
        Me.TabPage5.Text = "Web/32PDF"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(499, 375)
        Me.WebBrowser1.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.DataGridView1)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(505, 381)
        Me.TabPage7.TabIndex = 8
        Me.TabPage7.Text = "XML"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 6)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(493, 369)
        Me.DataGridView1.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label4)
        Me.TabPage6.Controls.Add(Me.otherText)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(505, 381)
        Me.TabPage6.TabIndex = 7
        Me.TabPage6.Text = "Other Format"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(6, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(369, 30)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "For 'Other Format', extracted Text, if any, is displayed as follows." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If necessary, c" & _
            "heck below 'Auto-select Application for Other format.'"
        '
        'otherText
        '
        Me.otherText.Location = New System.Drawing.Point(6, 36)
        Me.otherText.Multiline = True
        Me.otherText.Name = "otherText"
        Me.otherText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.otherText.Size = New System.Drawing.Size(489, 339)
        Me.otherText.TabIndex = 0
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(12, 473)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(70, 25)
        Me.saveButton.TabIndex = 4
        Me.saveButton.Text = "Save"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'copyButton
        '
        Me.copyButton.Image = CType(resources.GetObject("copyButton.Image"), System.Drawing.Image)
        Me.copyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.copyButton.Location = New System.Drawing.Point(102, 498)
        Me.copyButton.Name = "copyButton"
        Me.copyButton.Size = New System.Drawing.Size(70, 25)
        Me.copyButton.TabIndex = 170
        Me.copyButton.Text = "Copy"
        Me.copyButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.copyButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'goButton
        '
        Me.goButton.Image = CType(resources.GetObject("goButton.Image"), System.Drawing.Image)
        Me.goButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.goButton.Location = New System.Drawing.Point(12, 498)
        Me.goButton.Name = "goButton"
        Me.goButton.Size = New System.Drawing.Size(70, 25)
        Me.goButton.TabIndex = 173
        Me.goButton.Text = "Go"
        Me.goButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.goButton.UseVisualStyleBackColor = True
        '
        'backButton
        '
        Me.backButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.backButton.Image = CType(resources.GetObject("backButton.Image"), System.Drawing.Image)
        Me.backButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.backButton.Location = New System.Drawing.Point(703, 441)
        Me.backButton.Name = "backButton"
        Me.backButton.Size = New System.Drawing.Size(70, 33)
        Me.backButton.TabIndex = 174
        Me.backButton.Text = "Back"
        Me.backButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.backButton.UseVisualStyleBackColor = True
        Me.backButton.Visible = False
        '
        'seeExternalForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(775, 530)
        Me.Controls.Add(Me.backButton)
        Me.Controls.Add(Me.goButton)
        Me.Controls.Add(Me.copyButton)
        Me.Controls.Add(Me.saveButton)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.virtualText)
        Me.Controls.Add(Me.displayCheck)
        Me.Controls.Add(Me.autoAll)
        Me.Controls.Add(Me.autoOthers)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.headLabel)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.printButton)
        Me.Controls.Add(Me.numButton)
        Me.Controls.Add(Me.headLabel2)
        Me.Controls.Add(Me.removeButton)
        Me.Controls.Add(Me.viewButton)
        Me.Controls.Add(Me.sortButton)
        Me.Controls.Add(Me.retriveButton)
        Me.Controls.Add(Me.clearButton)
        Me.Controls.Add(Me.currentFiles)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "seeExternalForm"
        Me.Text = "viewEForm"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents printButton As System.Windows.Forms.Button
    Friend WithEvents numButton As System.Windows.Forms.Button
    Friend WithEvents headLabel2 As System.Windows.Forms.Label
    Friend WithEvents removeButton As System.Windows.Forms.Button
    Friend WithEvents viewButton As System.Windows.Forms.Button
    Friend WithEvents sortButton As System.Windows.Forms.Button
    Friend WithEvents retriveButton As System.Windows.Forms.Button
    Friend WithEvents clearButton As System.Windows.Forms.Button
    Friend WithEvents currentFiles As System.Windows.Forms.ListBox
    Friend WithEvents virtualText As System.Windows.Forms.TextBox
    Friend WithEvents displayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents autoAll As System.Windows.Forms.CheckBox
    Friend WithEvents autoOthers As System.Windows.Forms.CheckBox
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents headLabel As System.Windows.Forms.Label
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents rtfBox As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents txtTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents imageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents otherText As System.Windows.Forms.TextBox
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents copyButton As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents goButton As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents backButton As System.Windows.Forms.Button
End Class
