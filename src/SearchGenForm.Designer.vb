<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchGenForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchGenForm))
        Me.messageLabel = New System.Windows.Forms.Label
        Me.getKWText = New System.Windows.Forms.TextBox
        Me.keywordBox = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.freeKeyText = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.abstractCheck = New System.Windows.Forms.CheckBox
        Me.filenameCheck = New System.Windows.Forms.CheckBox
        Me.pathCheck = New System.Windows.Forms.CheckBox
        Me.accumulateCheck = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.searchWordText = New System.Windows.Forms.TextBox
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.sizeCombo2 = New System.Windows.Forms.ComboBox
        Me.sizeCombo1 = New System.Windows.Forms.ComboBox
        Me.lMDCombo1 = New System.Windows.Forms.ComboBox
        Me.lMDText2 = New System.Windows.Forms.TextBox
        Me.lMDCheck = New System.Windows.Forms.CheckBox
        Me.cDateCombo1 = New System.Windows.Forms.ComboBox
        Me.cDateText2 = New System.Windows.Forms.TextBox
        Me.cDateCheck = New System.Windows.Forms.CheckBox
        Me.sizeCheck = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lADCheck = New System.Windows.Forms.CheckBox
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker
        Me.lADCombo1 = New System.Windows.Forms.ComboBox
        Me.lADText2 = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.exitButton = New System.Windows.Forms.Button
        Me.clearfButton = New System.Windows.Forms.Button
        Me.clearKButton = New System.Windows.Forms.Button
        Me.showButton = New System.Windows.Forms.Button
        Me.searchButton = New System.Windows.Forms.Button
        Me.previousButton = New System.Windows.Forms.Button
        Me.realTimeCheck = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.orCombo = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cancelSearchButton = New System.Windows.Forms.Button
        Me.maxCombo = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.orComboA = New System.Windows.Forms.ComboBox
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(35, 506)
        Me.messageLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(182, 16)
        Me.messageLabel.TabIndex = 6
        Me.messageLabel.Text = "Message.........................................." & vbCrLf
        Me.messageLabel.Visible = False
        '
        'getKWText
        '
        Me.getKWText.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.getKWText.Location = New System.Drawing.Point(119, 198)
        Me.getKWText.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.getKWText.Name = "getKWText"
        Me.getKWText.Size = New System.Drawing.Size(120, 29)
        Me.getKWText.TabIndex = 0
        '
        'keywordBox
        '
        Me.keywordBox.AllowDrop = True
        Me.keywordBox.FormattingEnabled = True
        Me.keywordBox.ItemHeight = 15
        Me.keywordBox.Location = New System.Drawing.Point(11, 231)
        Me.keywordBox.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.keywordBox.Name = "keywordBox"
        Me.keywordBox.Size = New System.Drawing.Size(403, 274)
        Me.keywordBox.TabIndex = 3
        Me.keywordBox.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(13, 177)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(297, 16)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Click on 'Keywords' below, then select the Keywords"
        '
        'freeKeyText
        '
        Me.freeKeyText.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.freeKeyText.Location = New System.Drawing.Point(3, 30)
        Me.freeKeyText.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.freeKeyText.Multiline = True
        Me.freeKeyText.Name = "freeKeyText"
        Me.freeKeyText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.freeKeyText.Size = New System.Drawing.Size(336, 38)
        Me.freeKeyText.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(11, 111)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 15)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "A. Selected Indexed Keywords:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(4, 8)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(276, 15)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "B. Enter Free search  words (separated by space) :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(11, 199)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 15)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Enter search key:"
        '
        'abstractCheck
        '
        Me.abstractCheck.AutoSize = True
        Me.abstractCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.abstractCheck.Location = New System.Drawing.Point(10, 102)
        Me.abstractCheck.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.abstractCheck.Name = "abstractCheck"
        Me.abstractCheck.Size = New System.Drawing.Size(73, 19)
        Me.abstractCheck.TabIndex = 6
        Me.abstractCheck.Text = "Abstract"
        Me.abstractCheck.UseVisualStyleBackColor = True
        '
        'filenameCheck
        '
        Me.filenameCheck.AutoSize = True
        Me.filenameCheck.Checked = True
        Me.filenameCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.filenameCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filenameCheck.Location = New System.Drawing.Point(94, 103)
        Me.filenameCheck.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.filenameCheck.Name = "filenameCheck"
        Me.filenameCheck.Size = New System.Drawing.Size(88, 19)
        Me.filenameCheck.TabIndex = 5
        Me.filenameCheck.Text = "File Name ("
        Me.filenameCheck.UseVisualStyleBackColor = True
        '
        'pathCheck
        '
        Me.pathCheck.AutoSize = True
        Me.pathCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pathCheck.Location = New System.Drawing.Point(183, 105)
        Me.pathCheck.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pathCheck.Name = "pathCheck"
        Me.pathCheck.Size = New System.Drawing.Size(117, 19)
        Me.pathCheck.TabIndex = 7
        Me.pathCheck.Text = "Exclude SubPath"
        Me.pathCheck.UseVisualStyleBackColor = True
        '
        'accumulateCheck
        '
        Me.accumulateCheck.AutoSize = True
        Me.accumulateCheck.Checked = True
        Me.accumulateCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.accumulateCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.accumulateCheck.Location = New System.Drawing.Point(433, 481)
        Me.accumulateCheck.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.accumulateCheck.Name = "accumulateCheck"
        Me.accumulateCheck.Size = New System.Drawing.Size(209, 19)
        Me.accumulateCheck.TabIndex = 26
        Me.accumulateCheck.Text = "Accumulate on Current Selection"
        Me.accumulateCheck.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(4, 78)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 15)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Search Scope:"
        '
        'searchWordText
        '
        Me.searchWordText.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.searchWordText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.searchWordText.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.searchWordText.ForeColor = System.Drawing.Color.Blue
        Me.searchWordText.Location = New System.Drawing.Point(11, 134)
        Me.searchWordText.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.searchWordText.Multiline = True
        Me.searchWordText.Name = "searchWordText"
        Me.searchWordText.ReadOnly = True
        Me.searchWordText.Size = New System.Drawing.Size(403, 38)
        Me.searchWordText.TabIndex = 28
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Location = New System.Drawing.Point(314, 119)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(19, 22)
        Me.DateTimePicker2.TabIndex = 20
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Location = New System.Drawing.Point(314, 84)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(19, 22)
        Me.DateTimePicker1.TabIndex = 16
        '
        'sizeCombo2
        '
        Me.sizeCombo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sizeCombo2.Enabled = False
        Me.sizeCombo2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.sizeCombo2.FormattingEnabled = True
        Me.sizeCombo2.Items.AddRange(New Object() {"128", "256", "512", "1024", "2048", "5120", "10240", "20480", "40960"})
        Me.sizeCombo2.Location = New System.Drawing.Point(230, 148)
        Me.sizeCombo2.Name = "sizeCombo2"
        Me.sizeCombo2.Size = New System.Drawing.Size(102, 23)
        Me.sizeCombo2.TabIndex = 23
        '
        'sizeCombo1
        '
        Me.sizeCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sizeCombo1.Enabled = False
        Me.sizeCombo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.sizeCombo1.FormattingEnabled = True
        Me.sizeCombo1.Items.AddRange(New Object() {"<", ">="})
        Me.sizeCombo1.Location = New System.Drawing.Point(164, 148)
        Me.sizeCombo1.Name = "sizeCombo1"
        Me.sizeCombo1.Size = New System.Drawing.Size(55, 23)
        Me.sizeCombo1.TabIndex = 22
        '
        'lMDCombo1
        '
        Me.lMDCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lMDCombo1.Enabled = False
        Me.lMDCombo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lMDCombo1.FormattingEnabled = True
        Me.lMDCombo1.Items.AddRange(New Object() {"<", ">="})
        Me.lMDCombo1.Location = New System.Drawing.Point(164, 114)
        Me.lMDCombo1.Name = "lMDCombo1"
        Me.lMDCombo1.Size = New System.Drawing.Size(55, 23)
        Me.lMDCombo1.TabIndex = 18
        '
        'lMDText2
        '
        Me.lMDText2.Enabled = False
        Me.lMDText2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lMDText2.Location = New System.Drawing.Point(230, 118)
        Me.lMDText2.Name = "lMDText2"
        Me.lMDText2.Size = New System.Drawing.Size(77, 22)
        Me.lMDText2.TabIndex = 19
        '
        'lMDCheck
        '
        Me.lMDCheck.AutoSize = True
        Me.lMDCheck.Location = New System.Drawing.Point(21, 115)
        Me.lMDCheck.Name = "lMDCheck"
        Me.lMDCheck.Size = New System.Drawing.Size(132, 19)
        Me.lMDCheck.TabIndex = 17
        Me.lMDCheck.Text = "Last Modified Date:"
        Me.lMDCheck.UseVisualStyleBackColor = True
        '
        'cDateCombo1
        '
        Me.cDateCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cDateCombo1.Enabled = False
        Me.cDateCombo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cDateCombo1.FormattingEnabled = True
        Me.cDateCombo1.Items.AddRange(New Object() {"<", ">="})
        Me.cDateCombo1.Location = New System.Drawing.Point(165, 82)
        Me.cDateCombo1.Name = "cDateCombo1"
        Me.cDateCombo1.Size = New System.Drawing.Size(55, 23)
        Me.cDateCombo1.TabIndex = 14
        '
        'cDateText2
        '
        Me.cDateText2.Enabled = False
        Me.cDateText2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cDateText2.Location = New System.Drawing.Point(231, 84)
        Me.cDateText2.Name = "cDateText2"
        Me.cDateText2.Size = New System.Drawing.Size(77, 22)
        Me.cDateText2.TabIndex = 15
        '
        'cDateCheck
        '
        Me.cDateCheck.AutoSize = True
        Me.cDateCheck.Location = New System.Drawing.Point(21, 84)
        Me.cDateCheck.Name = "cDateCheck"
        Me.cDateCheck.Size = New System.Drawing.Size(101, 19)
        Me.cDateCheck.TabIndex = 13
        Me.cDateCheck.Text = "Created Date:"
        Me.cDateCheck.UseVisualStyleBackColor = True
        '
        'sizeCheck
        '
        Me.sizeCheck.AutoSize = True
        Me.sizeCheck.Location = New System.Drawing.Point(21, 148)
        Me.sizeCheck.Name = "sizeCheck"
        Me.sizeCheck.Size = New System.Drawing.Size(139, 19)
        Me.sizeCheck.TabIndex = 21
        Me.sizeCheck.Text = "File Size (in KBytes)"
        Me.sizeCheck.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(221, 15)
        Me.Label7.TabIndex = 95
        Me.Label7.Tag = "You can enter part of the Name"
        Me.Label7.Text = "C. Search on Doc Size and Dates [And]:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(189, 87)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(457, 19)
        Me.Label6.TabIndex = 108
        Me.Label6.Text = "Search on File Names under IxnonorFiles Directory: (A. or B.) and C."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(230, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 15)
        Me.Label8.TabIndex = 109
        Me.Label8.Tag = "You can enter part of the Name"
        Me.Label8.Text = "YYYYMMDD"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(196, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 68)
        Me.Panel1.TabIndex = 112
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(81, 12)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(215, 45)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'lADCheck
        '
        Me.lADCheck.AutoSize = True
        Me.lADCheck.Location = New System.Drawing.Point(22, 54)
        Me.lADCheck.Name = "lADCheck"
        Me.lADCheck.Size = New System.Drawing.Size(135, 19)
        Me.lADCheck.TabIndex = 9
        Me.lADCheck.Text = "Last Accessed Date:"
        Me.lADCheck.UseVisualStyleBackColor = True
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Enabled = False
        Me.DateTimePicker3.Location = New System.Drawing.Point(313, 51)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(19, 22)
        Me.DateTimePicker3.TabIndex = 12
        '
        'lADCombo1
        '
        Me.lADCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lADCombo1.Enabled = False
        Me.lADCombo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lADCombo1.FormattingEnabled = True
        Me.lADCombo1.Items.AddRange(New Object() {"<", ">="})
        Me.lADCombo1.Location = New System.Drawing.Point(165, 51)
        Me.lADCombo1.Name = "lADCombo1"
        Me.lADCombo1.Size = New System.Drawing.Size(55, 23)
        Me.lADCombo1.TabIndex = 10
        '
        'lADText2
        '
        Me.lADText2.Enabled = False
        Me.lADText2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lADText2.Location = New System.Drawing.Point(231, 51)
        Me.lADText2.Name = "lADText2"
        Me.lADText2.Size = New System.Drawing.Size(77, 22)
        Me.lADText2.TabIndex = 11
        '
        'exitButton
        '
        Me.exitButton.ForeColor = System.Drawing.Color.Navy
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(701, 490)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(75, 31)
        Me.exitButton.TabIndex = 27
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'clearfButton
        '
        Me.clearfButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearfButton.Image = CType(resources.GetObject("clearfButton.Image"), System.Drawing.Image)
        Me.clearfButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearfButton.Location = New System.Drawing.Point(266, 74)
        Me.clearfButton.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.clearfButton.Name = "clearfButton"
        Me.clearfButton.Size = New System.Drawing.Size(73, 25)
        Me.clearfButton.TabIndex = 8
        Me.clearfButton.Text = "Clear"
        Me.clearfButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearfButton.UseVisualStyleBackColor = True
        '
        'clearKButton
        '
        Me.clearKButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearKButton.Image = CType(resources.GetObject("clearKButton.Image"), System.Drawing.Image)
        Me.clearKButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearKButton.Location = New System.Drawing.Point(347, 196)
        Me.clearKButton.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.clearKButton.Name = "clearKButton"
        Me.clearKButton.Size = New System.Drawing.Size(70, 32)
        Me.clearKButton.TabIndex = 2
        Me.clearKButton.Text = "Clear"
        Me.clearKButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearKButton.UseVisualStyleBackColor = True
        '
        'showButton
        '
        Me.showButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showButton.Image = CType(resources.GetObject("showButton.Image"), System.Drawing.Image)
        Me.showButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.showButton.Location = New System.Drawing.Point(253, 196)
        Me.showButton.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.showButton.Name = "showButton"
        Me.showButton.Size = New System.Drawing.Size(90, 32)
        Me.showButton.TabIndex = 1
        Me.showButton.Text = "Keywords"
        Me.showButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.showButton.UseVisualStyleBackColor = True
        '
        'searchButton
        '
        Me.searchButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.searchButton.Image = CType(resources.GetObject("searchButton.Image"), System.Drawing.Image)
        Me.searchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.searchButton.Location = New System.Drawing.Point(430, 435)
        Me.searchButton.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.searchButton.Name = "searchButton"
        Me.searchButton.Size = New System.Drawing.Size(139, 40)
        Me.searchButton.TabIndex = 25
        Me.searchButton.Text = "Search on IXNONOR"
        Me.searchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.searchButton.UseVisualStyleBackColor = True
        '
        'previousButton
        '
        Me.previousButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.previousButton.Image = CType(resources.GetObject("previousButton.Image"), System.Drawing.Image)
        Me.previousButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.previousButton.Location = New System.Drawing.Point(171, 74)
        Me.previousButton.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.previousButton.Name = "previousButton"
        Me.previousButton.Size = New System.Drawing.Size(78, 25)
        Me.previousButton.TabIndex = 114
        Me.previousButton.Text = "Previous"
        Me.previousButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.previousButton.UseVisualStyleBackColor = True
        '
        'realTimeCheck
        '
        Me.realTimeCheck.AutoSize = True
        Me.realTimeCheck.Location = New System.Drawing.Point(7, 23)
        Me.realTimeCheck.Name = "realTimeCheck"
        Me.realTimeCheck.Size = New System.Drawing.Size(125, 19)
        Me.realTimeCheck.TabIndex = 115
        Me.realTimeCheck.Text = "Use real time info."
        Me.realTimeCheck.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.realTimeCheck)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.sizeCheck)
        Me.Panel2.Controls.Add(Me.cDateCheck)
        Me.Panel2.Controls.Add(Me.DateTimePicker3)
        Me.Panel2.Controls.Add(Me.cDateText2)
        Me.Panel2.Controls.Add(Me.lADCombo1)
        Me.Panel2.Controls.Add(Me.cDateCombo1)
        Me.Panel2.Controls.Add(Me.lADText2)
        Me.Panel2.Controls.Add(Me.lMDCheck)
        Me.Panel2.Controls.Add(Me.lADCheck)
        Me.Panel2.Controls.Add(Me.lMDText2)
        Me.Panel2.Controls.Add(Me.lMDCombo1)
        Me.Panel2.Controls.Add(Me.sizeCombo1)
        Me.Panel2.Controls.Add(Me.sizeCombo2)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.DateTimePicker1)
        Me.Panel2.Controls.Add(Me.DateTimePicker2)
        Me.Panel2.Location = New System.Drawing.Point(432, 247)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(344, 182)
        Me.Panel2.TabIndex = 116
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.orCombo)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.freeKeyText)
        Me.Panel3.Controls.Add(Me.previousButton)
        Me.Panel3.Controls.Add(Me.clearfButton)
        Me.Panel3.Controls.Add(Me.abstractCheck)
        Me.Panel3.Controls.Add(Me.filenameCheck)
        Me.Panel3.Controls.Add(Me.pathCheck)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Location = New System.Drawing.Point(430, 109)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(346, 132)
        Me.Panel3.TabIndex = 117
        '
        'orCombo
        '
        Me.orCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.orCombo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.orCombo.FormattingEnabled = True
        Me.orCombo.Items.AddRange(New Object() {"Or", "And"})
        Me.orCombo.Location = New System.Drawing.Point(286, 3)
        Me.orCombo.Name = "orCombo"
        Me.orCombo.Size = New System.Drawing.Size(54, 23)
        Me.orCombo.TabIndex = 116
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(302, 105)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 15)
        Me.Label9.TabIndex = 115
        Me.Label9.Text = ")"
        '
        'cancelSearchButton
        '
        Me.cancelSearchButton.Enabled = False
        Me.cancelSearchButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancelSearchButton.ForeColor = System.Drawing.Color.Maroon
        Me.cancelSearchButton.Image = CType(resources.GetObject("cancelSearchButton.Image"), System.Drawing.Image)
        Me.cancelSearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelSearchButton.Location = New System.Drawing.Point(700, 435)
        Me.cancelSearchButton.Name = "cancelSearchButton"
        Me.cancelSearchButton.Size = New System.Drawing.Size(76, 40)
        Me.cancelSearchButton.TabIndex = 118
        Me.cancelSearchButton.Text = "Cancel"
        Me.cancelSearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelSearchButton.UseVisualStyleBackColor = True
        '
        'maxCombo
        '
        Me.maxCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.maxCombo.FormattingEnabled = True
        Me.maxCombo.Items.AddRange(New Object() {"100", "500", "1000", "5000", "10000", "20000", "50000"})
        Me.maxCombo.Location = New System.Drawing.Point(601, 452)
        Me.maxCombo.Name = "maxCombo"
        Me.maxCombo.Size = New System.Drawing.Size(92, 23)
        Me.maxCombo.TabIndex = 120
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(599, 435)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 15)
        Me.Label10.TabIndex = 119
        Me.Label10.Text = "Max. # of Files:"
        '
        'orComboA
        '
        Me.orComboA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.orComboA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.orComboA.FormattingEnabled = True
        Me.orComboA.Items.AddRange(New Object() {"Or", "And"})
        Me.orComboA.Location = New System.Drawing.Point(190, 108)
        Me.orComboA.Name = "orComboA"
        Me.orComboA.Size = New System.Drawing.Size(54, 23)
        Me.orComboA.TabIndex = 121
        '
        'SearchGenForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(780, 530)
        Me.Controls.Add(Me.orComboA)
        Me.Controls.Add(Me.maxCombo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cancelSearchButton)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.searchWordText)
        Me.Controls.Add(Me.accumulateCheck)
        Me.Controls.Add(Me.clearKButton)
        Me.Controls.Add(Me.showButton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.keywordBox)
        Me.Controls.Add(Me.getKWText)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.searchButton)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "SearchGenForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "General Search"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents getKWText As System.Windows.Forms.TextBox
    Friend WithEvents searchButton As System.Windows.Forms.Button
    Friend WithEvents keywordBox As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents freeKeyText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents showButton As System.Windows.Forms.Button
    Friend WithEvents clearKButton As System.Windows.Forms.Button
    Friend WithEvents clearfButton As System.Windows.Forms.Button
    Friend WithEvents abstractCheck As System.Windows.Forms.CheckBox
    Friend WithEvents filenameCheck As System.Windows.Forms.CheckBox
    Friend WithEvents pathCheck As System.Windows.Forms.CheckBox
    Friend WithEvents accumulateCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents searchWordText As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents sizeCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents sizeCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents lMDCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents lMDText2 As System.Windows.Forms.TextBox
    Friend WithEvents lMDCheck As System.Windows.Forms.CheckBox
    Friend WithEvents cDateCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents cDateText2 As System.Windows.Forms.TextBox
    Friend WithEvents cDateCheck As System.Windows.Forms.CheckBox
    Friend WithEvents sizeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lADCheck As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lADCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents lADText2 As System.Windows.Forms.TextBox
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents previousButton As System.Windows.Forms.Button
    Friend WithEvents realTimeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cancelSearchButton As System.Windows.Forms.Button
    Friend WithEvents maxCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents orCombo As System.Windows.Forms.ComboBox
    Friend WithEvents orComboA As System.Windows.Forms.ComboBox
End Class
