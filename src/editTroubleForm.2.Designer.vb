Partial Class editTroubleForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(editTroubleForm))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.viewInValidButton = New System.Windows.Forms.Button
        Me.sortInvalidButton = New System.Windows.Forms.Button
        Me.numIVButton = New System.Windows.Forms.Button
        Me.deleteInValidButton = New System.Windows.Forms.Button
        Me.pwText = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.maxCombo2 = New System.Windows.Forms.ComboBox
        Me.maxCombo1 = New System.Windows.Forms.ComboBox
        Me.cancelButton1 = New System.Windows.Forms.Button
        Me.cancelButton2 = New System.Windows.Forms.Button
        Me.invalidOptionCombo = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.sortVFButton = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.viewReplaceButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.availableFileList = New System.Windows.Forms.ListBox
        Me.getVFButton2 = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.proceedButton = New System.Windows.Forms.Button
        Me.invalidFiles = New System.Windows.Forms.ListBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.findInValidButton = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.updateCheck = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.removeTCheck = New System.Windows.Forms.CheckBox
        Me.removeSCheck = New System.Windows.Forms.CheckBox
        Me.CopyTabControl = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label21 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.numIFButton = New System.Windows.Forms.Button
        Me.viewIFACButton = New System.Windows.Forms.Button
        Me.sort3Button = New System.Windows.Forms.Button
        Me.removeIFButton = New System.Windows.Forms.Button
        Me.clearIFButton = New System.Windows.Forms.Button
        Me.maxCombo3 = New System.Windows.Forms.ComboBox
        Me.cancelButton3 = New System.Windows.Forms.Button
        Me.invalidOptionCombo2 = New System.Windows.Forms.ComboBox
        Me.invalidList = New System.Windows.Forms.ListBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.findInvalidButton2 = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.browseSButton = New System.Windows.Forms.Button
        Me.sort3bButton = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.numVSButton = New System.Windows.Forms.Button
        Me.validFilesS = New System.Windows.Forms.ListBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.clearVSButton = New System.Windows.Forms.Button
        Me.removeVSButton = New System.Windows.Forms.Button
        Me.viewVSACButton = New System.Windows.Forms.Button
        Me.retrieveVSButton = New System.Windows.Forms.Button
        Me.viewVSButton = New System.Windows.Forms.Button
        Me.manyCombo = New System.Windows.Forms.ComboBox
        Me.copyButton = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.abstractCombo = New System.Windows.Forms.ComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.loadCurrentButton = New System.Windows.Forms.Button
        Me.clearButton = New System.Windows.Forms.Button
        Me.removeButton = New System.Windows.Forms.Button
        Me.numVTButton = New System.Windows.Forms.Button
        Me.viewValidButton = New System.Windows.Forms.Button
        Me.sort4Button = New System.Windows.Forms.Button
        Me.viewButton = New System.Windows.Forms.Button
        Me.browseTButton = New System.Windows.Forms.Button
        Me.maxCombo4 = New System.Windows.Forms.ComboBox
        Me.cancelButton4 = New System.Windows.Forms.Button
        Me.findVFButton4 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.validFilesT = New System.Windows.Forms.ListBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ClassifierCheck = New System.Windows.Forms.CheckBox
        Me.abstractCheck = New System.Windows.Forms.CheckBox
        Me.exitButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ixnonorDirText = New System.Windows.Forms.TextBox
        Me.messageLabel = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.CopyTabControl.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Multiselect = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(7, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(765, 484)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.maxCombo2)
        Me.TabPage1.Controls.Add(Me.maxCombo1)
        Me.TabPage1.Controls.Add(Me.cancelButton1)
        Me.TabPage1.Controls.Add(Me.cancelButton2)
        Me.TabPage1.Controls.Add(Me.invalidOptionCombo)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.sortVFButton)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.viewReplaceButton)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.availableFileList)
        Me.TabPage1.Controls.Add(Me.getVFButton2)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.proceedButton)
        Me.TabPage1.Controls.Add(Me.invalidFiles)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.findInValidButton)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(757, 456)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Trouble Shoot: Replace Index, Abstract &&/Or Classification"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(647, 87)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 15)
        Me.Label20.TabIndex = 236
        Me.Label20.Text = "Max."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(11, 102)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 15)
        Me.Label19.TabIndex = 235
        Me.Label19.Text = "Max."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.viewInValidButton)
        Me.Panel1.Controls.Add(Me.sortInvalidButton)
        Me.Panel1.Controls.Add(Me.numIVButton)
        Me.Panel1.Controls.Add(Me.deleteInValidButton)
        Me.Panel1.Controls.Add(Me.pwText)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Location = New System.Drawing.Point(3, 401)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(372, 55)
        Me.Panel1.TabIndex = 234
        '
        'viewInValidButton
        '
        Me.viewInValidButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewInValidButton.Image = CType(resources.GetObject("viewInValidButton.Image"), System.Drawing.Image)
        Me.viewInValidButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.viewInValidButton.Location = New System.Drawing.Point(2, 1)
        Me.viewInValidButton.Name = "viewInValidButton"
        Me.viewInValidButton.Size = New System.Drawing.Size(104, 30)
        Me.viewInValidButton.TabIndex = 4
        Me.viewInValidButton.Text = "Abs. && Class."
        Me.viewInValidButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.viewInValidButton.UseVisualStyleBackColor = True
        '
        'sortInvalidButton
        '
        Me.sortInvalidButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortInvalidButton.Image = CType(resources.GetObject("sortInvalidButton.Image"), System.Drawing.Image)
        Me.sortInvalidButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortInvalidButton.Location = New System.Drawing.Point(112, 1)
        Me.sortInvalidButton.Name = "sortInvalidButton"
        Me.sortInvalidButton.Size = New System.Drawing.Size(54, 30)
        Me.sortInvalidButton.TabIndex = 227
        Me.sortInvalidButton.Text = "Sort"
        Me.sortInvalidButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortInvalidButton.UseVisualStyleBackColor = True
        '
        'numIVButton
        '
        Me.numIVButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numIVButton.Image = CType(resources.GetObject("numIVButton.Image"), System.Drawing.Image)
        Me.numIVButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numIVButton.Location = New System.Drawing.Point(179, 1)
        Me.numIVButton.Name = "numIVButton"
        Me.numIVButton.Size = New System.Drawing.Size(70, 30)
        Me.numIVButton.TabIndex = 6
        Me.numIVButton.Text = "# Files"
        Me.numIVButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numIVButton.UseVisualStyleBackColor = True
        '
        'deleteInValidButton
        '
        Me.deleteInValidButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.deleteInValidButton.Image = CType(resources.GetObject("deleteInValidButton.Image"), System.Drawing.Image)
        Me.deleteInValidButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.deleteInValidButton.Location = New System.Drawing.Point(256, 1)
        Me.deleteInValidButton.Name = "deleteInValidButton"
        Me.deleteInValidButton.Size = New System.Drawing.Size(114, 30)
        Me.deleteInValidButton.TabIndex = 5
        Me.deleteInValidButton.Text = "Delete InValids"
        Me.deleteInValidButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.deleteInValidButton.UseVisualStyleBackColor = True
        '
        'pwText
        '
        Me.pwText.Location = New System.Drawing.Point(293, 31)
        Me.pwText.Name = "pwText"
        Me.pwText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pwText.Size = New System.Drawing.Size(73, 22)
        Me.pwText.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(224, 36)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 15)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Password:"
        '
        'maxCombo2
        '
        Me.maxCombo2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maxCombo2.FormattingEnabled = True
        Me.maxCombo2.Items.AddRange(New Object() {"10000", "50000"})
        Me.maxCombo2.Location = New System.Drawing.Point(679, 83)
        Me.maxCombo2.Name = "maxCombo2"
        Me.maxCombo2.Size = New System.Drawing.Size(75, 23)
        Me.maxCombo2.TabIndex = 233
        '
        'maxCombo1
        '
        Me.maxCombo1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maxCombo1.FormattingEnabled = True
        Me.maxCombo1.Items.AddRange(New Object() {"10000", "50000"})
        Me.maxCombo1.Location = New System.Drawing.Point(54, 97)
        Me.maxCombo1.Name = "maxCombo1"
        Me.maxCombo1.Size = New System.Drawing.Size(79, 23)
        Me.maxCombo1.TabIndex = 232
        '
        'cancelButton1
        '
        Me.cancelButton1.Enabled = False
        Me.cancelButton1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancelButton1.ForeColor = System.Drawing.Color.Maroon
        Me.cancelButton1.Image = CType(resources.GetObject("cancelButton1.Image"), System.Drawing.Image)
        Me.cancelButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelButton1.Location = New System.Drawing.Point(260, 92)
        Me.cancelButton1.Name = "cancelButton1"
        Me.cancelButton1.Size = New System.Drawing.Size(114, 31)
        Me.cancelButton1.TabIndex = 231
        Me.cancelButton1.Text = "Cancel Search"
        Me.cancelButton1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelButton1.UseVisualStyleBackColor = True
        '
        'cancelButton2
        '
        Me.cancelButton2.Enabled = False
        Me.cancelButton2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancelButton2.ForeColor = System.Drawing.Color.Maroon
        Me.cancelButton2.Image = CType(resources.GetObject("cancelButton2.Image"), System.Drawing.Image)
        Me.cancelButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelButton2.Location = New System.Drawing.Point(639, 41)
        Me.cancelButton2.Name = "cancelButton2"
        Me.cancelButton2.Size = New System.Drawing.Size(114, 31)
        Me.cancelButton2.TabIndex = 230
        Me.cancelButton2.Text = "Cancel Search"
        Me.cancelButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelButton2.UseVisualStyleBackColor = True
        '
        'invalidOptionCombo
        '
        Me.invalidOptionCombo.FormattingEnabled = True
        Me.invalidOptionCombo.Items.AddRange(New Object() {"Get only those with no updates", "Get only those with Abs./Class. updated.", "Get All"})
        Me.invalidOptionCombo.Location = New System.Drawing.Point(139, 126)
        Me.invalidOptionCombo.Name = "invalidOptionCombo"
        Me.invalidOptionCombo.Size = New System.Drawing.Size(235, 23)
        Me.invalidOptionCombo.TabIndex = 229
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(389, 384)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(361, 30)
        Me.Label1.TabIndex = 228
        Me.Label1.Text = "The number of files selected on Right must match that of the Left." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "File Names will b" & _
            "e replaced correspondingly."
        '
        'sortVFButton
        '
        Me.sortVFButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortVFButton.Image = CType(resources.GetObject("sortVFButton.Image"), System.Drawing.Image)
        Me.sortVFButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortVFButton.Location = New System.Drawing.Point(628, 300)
        Me.sortVFButton.Name = "sortVFButton"
        Me.sortVFButton.Size = New System.Drawing.Size(54, 31)
        Me.sortVFButton.TabIndex = 226
        Me.sortVFButton.Text = "Sort"
        Me.sortVFButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortVFButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(403, 38)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(198, 30)
        Me.Label3.TabIndex = 225
        Me.Label3.Text = "Click the 'Get..' button, then Select" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a valid Ixnonor File Name below:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'viewReplaceButton
        '
        Me.viewReplaceButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewReplaceButton.Image = CType(resources.GetObject("viewReplaceButton.Image"), System.Drawing.Image)
        Me.viewReplaceButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.viewReplaceButton.Location = New System.Drawing.Point(688, 300)
        Me.viewReplaceButton.Name = "viewReplaceButton"
        Me.viewReplaceButton.Size = New System.Drawing.Size(61, 31)
        Me.viewReplaceButton.TabIndex = 224
        Me.viewReplaceButton.Text = "View"
        Me.viewReplaceButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.viewReplaceButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(33, 41)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(266, 15)
        Me.Label4.TabIndex = 218
        Me.Label4.Text = "Replace Invalid File Names with Valid File Names"
        '
        'availableFileList
        '
        Me.availableFileList.FormattingEnabled = True
        Me.availableFileList.HorizontalScrollbar = True
        Me.availableFileList.ItemHeight = 15
        Me.availableFileList.Location = New System.Drawing.Point(385, 113)
        Me.availableFileList.Name = "availableFileList"
        Me.availableFileList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.availableFileList.Size = New System.Drawing.Size(367, 184)
        Me.availableFileList.TabIndex = 2
        '
        'getVFButton2
        '
        Me.getVFButton2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.getVFButton2.Image = CType(resources.GetObject("getVFButton2.Image"), System.Drawing.Image)
        Me.getVFButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.getVFButton2.Location = New System.Drawing.Point(380, 78)
        Me.getVFButton2.Name = "getVFButton2"
        Me.getVFButton2.Size = New System.Drawing.Size(267, 34)
        Me.getVFButton2.TabIndex = 1
        Me.getVFButton2.Text = "Get Files in Ixnonor Directory Not yet Indexed"
        Me.getVFButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.getVFButton2.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(388, 344)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(324, 30)
        Me.Label17.TabIndex = 216
        Me.Label17.Text = "Step 3: Proceed to replace selected invalid File Names with" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "those in Step 2. (" & _
            "Note: current selections wll be cleared.)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(6, 64)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(212, 30)
        Me.Label16.TabIndex = 215
        Me.Label16.Text = "Step 1:  Click the 'Get ..' button, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "then Select Invalid File(s) Name below"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(388, 6)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(192, 15)
        Me.Label8.TabIndex = 204
        Me.Label8.Text = "Step 2:  Select a Replacement file:"
        '
        'proceedButton
        '
        Me.proceedButton.Image = CType(resources.GetObject("proceedButton.Image"), System.Drawing.Image)
        Me.proceedButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.proceedButton.Location = New System.Drawing.Point(653, 419)
        Me.proceedButton.Name = "proceedButton"
        Me.proceedButton.Size = New System.Drawing.Size(97, 30)
        Me.proceedButton.TabIndex = 11
        Me.proceedButton.Text = "Proceed"
        Me.proceedButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.proceedButton.UseVisualStyleBackColor = True
        '
        'invalidFiles
        '
        Me.invalidFiles.FormattingEnabled = True
        Me.invalidFiles.HorizontalScrollbar = True
        Me.invalidFiles.ItemHeight = 15
        Me.invalidFiles.Location = New System.Drawing.Point(5, 155)
        Me.invalidFiles.Name = "invalidFiles"
        Me.invalidFiles.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.invalidFiles.Size = New System.Drawing.Size(370, 244)
        Me.invalidFiles.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(144, 100)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 15)
        Me.Label6.TabIndex = 170
        Me.Label6.Text = "Invalid File Names:"
        '
        'findInValidButton
        '
        Me.findInValidButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.findInValidButton.Image = CType(resources.GetObject("findInValidButton.Image"), System.Drawing.Image)
        Me.findInValidButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.findInValidButton.Location = New System.Drawing.Point(5, 121)
        Me.findInValidButton.Name = "findInValidButton"
        Me.findInValidButton.Size = New System.Drawing.Size(130, 30)
        Me.findInValidButton.TabIndex = 3
        Me.findInValidButton.Text = "Get Invalid Names"
        Me.findInValidButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.findInValidButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(311, 30)
        Me.Label7.TabIndex = 188
        Me.Label7.Text = " You only need to use this Page if files/Directories " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "were renamed/removed/delet" & _
            "ed when IXNONOR was closed."
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.updateCheck)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.removeTCheck)
        Me.TabPage3.Controls.Add(Me.removeSCheck)
        Me.TabPage3.Controls.Add(Me.CopyTabControl)
        Me.TabPage3.Controls.Add(Me.manyCombo)
        Me.TabPage3.Controls.Add(Me.copyButton)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.abstractCombo)
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.ClassifierCheck)
        Me.TabPage3.Controls.Add(Me.abstractCheck)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(757, 456)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Copy Abstract &&/Or Classification"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'updateCheck
        '
        Me.updateCheck.AutoSize = True
        Me.updateCheck.Checked = True
        Me.updateCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.updateCheck.Location = New System.Drawing.Point(318, 406)
        Me.updateCheck.Name = "updateCheck"
        Me.updateCheck.Size = New System.Drawing.Size(72, 34)
        Me.updateCheck.TabIndex = 205
        Me.updateCheck.Text = "Mark as" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "updated"
        Me.updateCheck.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(315, 307)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 15)
        Me.Label11.TabIndex = 204
        Me.Label11.Text = "After Copied:"
        '
        'removeTCheck
        '
        Me.removeTCheck.AutoSize = True
        Me.removeTCheck.Checked = True
        Me.removeTCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.removeTCheck.Location = New System.Drawing.Point(318, 362)
        Me.removeTCheck.Name = "removeTCheck"
        Me.removeTCheck.Size = New System.Drawing.Size(68, 34)
        Me.removeTCheck.TabIndex = 203
        Me.removeTCheck.Text = "Remove" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Target"
        Me.removeTCheck.UseVisualStyleBackColor = True
        '
        'removeSCheck
        '
        Me.removeSCheck.AutoSize = True
        Me.removeSCheck.Checked = True
        Me.removeSCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.removeSCheck.Location = New System.Drawing.Point(318, 325)
        Me.removeSCheck.Name = "removeSCheck"
        Me.removeSCheck.Size = New System.Drawing.Size(68, 34)
        Me.removeSCheck.TabIndex = 202
        Me.removeSCheck.Text = "Remove" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Source"
        Me.removeSCheck.UseVisualStyleBackColor = True
        '
        'CopyTabControl
        '
        Me.CopyTabControl.Controls.Add(Me.TabPage2)
        Me.CopyTabControl.Controls.Add(Me.TabPage4)
        Me.CopyTabControl.Location = New System.Drawing.Point(5, 43)
        Me.CopyTabControl.Name = "CopyTabControl"
        Me.CopyTabControl.SelectedIndex = 0
        Me.CopyTabControl.Size = New System.Drawing.Size(304, 410)
        Me.CopyTabControl.TabIndex = 201
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.maxCombo3)
        Me.TabPage2.Controls.Add(Me.cancelButton3)
        Me.TabPage2.Controls.Add(Me.invalidOptionCombo2)
        Me.TabPage2.Controls.Add(Me.invalidList)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.findInvalidButton2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(296, 382)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Invalid File Names"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(150, 36)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(33, 15)
        Me.Label21.TabIndex = 236
        Me.Label21.Text = "Max."
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.numIFButton)
        Me.Panel2.Controls.Add(Me.viewIFACButton)
        Me.Panel2.Controls.Add(Me.sort3Button)
        Me.Panel2.Controls.Add(Me.removeIFButton)
        Me.Panel2.Controls.Add(Me.clearIFButton)
        Me.Panel2.Location = New System.Drawing.Point(6, 308)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(287, 74)
        Me.Panel2.TabIndex = 232
        '
        'numIFButton
        '
        Me.numIFButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numIFButton.Image = CType(resources.GetObject("numIFButton.Image"), System.Drawing.Image)
        Me.numIFButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numIFButton.Location = New System.Drawing.Point(168, 2)
        Me.numIFButton.Name = "numIFButton"
        Me.numIFButton.Size = New System.Drawing.Size(115, 30)
        Me.numIFButton.TabIndex = 13
        Me.numIFButton.Text = "# Files"
        Me.numIFButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numIFButton.UseVisualStyleBackColor = True
        '
        'viewIFACButton
        '
        Me.viewIFACButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewIFACButton.Image = CType(resources.GetObject("viewIFACButton.Image"), System.Drawing.Image)
        Me.viewIFACButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.viewIFACButton.Location = New System.Drawing.Point(169, 38)
        Me.viewIFACButton.Name = "viewIFACButton"
        Me.viewIFACButton.Size = New System.Drawing.Size(115, 31)
        Me.viewIFACButton.TabIndex = 12
        Me.viewIFACButton.Text = "Abs. && Class."
        Me.viewIFACButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.viewIFACButton.UseVisualStyleBackColor = True
        '
        'sort3Button
        '
        Me.sort3Button.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sort3Button.Image = CType(resources.GetObject("sort3Button.Image"), System.Drawing.Image)
        Me.sort3Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sort3Button.Location = New System.Drawing.Point(104, 2)
        Me.sort3Button.Name = "sort3Button"
        Me.sort3Button.Size = New System.Drawing.Size(54, 31)
        Me.sort3Button.TabIndex = 228
        Me.sort3Button.Text = "Sort"
        Me.sort3Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sort3Button.UseVisualStyleBackColor = True
        '
        'removeIFButton
        '
        Me.removeIFButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeIFButton.Image = CType(resources.GetObject("removeIFButton.Image"), System.Drawing.Image)
        Me.removeIFButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeIFButton.Location = New System.Drawing.Point(3, 3)
        Me.removeIFButton.Name = "removeIFButton"
        Me.removeIFButton.Size = New System.Drawing.Size(76, 30)
        Me.removeIFButton.TabIndex = 9
        Me.removeIFButton.Text = "Remove"
        Me.removeIFButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeIFButton.UseVisualStyleBackColor = True
        '
        'clearIFButton
        '
        Me.clearIFButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearIFButton.Image = CType(resources.GetObject("clearIFButton.Image"), System.Drawing.Image)
        Me.clearIFButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearIFButton.Location = New System.Drawing.Point(3, 39)
        Me.clearIFButton.Name = "clearIFButton"
        Me.clearIFButton.Size = New System.Drawing.Size(76, 31)
        Me.clearIFButton.TabIndex = 11
        Me.clearIFButton.Text = "Clear"
        Me.clearIFButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearIFButton.UseVisualStyleBackColor = True
        '
        'maxCombo3
        '
        Me.maxCombo3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maxCombo3.FormattingEnabled = True
        Me.maxCombo3.Items.AddRange(New Object() {"10000", "50000"})
        Me.maxCombo3.Location = New System.Drawing.Point(190, 33)
        Me.maxCombo3.Name = "maxCombo3"
        Me.maxCombo3.Size = New System.Drawing.Size(99, 23)
        Me.maxCombo3.TabIndex = 206
        '
        'cancelButton3
        '
        Me.cancelButton3.Enabled = False
        Me.cancelButton3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancelButton3.ForeColor = System.Drawing.Color.Maroon
        Me.cancelButton3.Image = CType(resources.GetObject("cancelButton3.Image"), System.Drawing.Image)
        Me.cancelButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelButton3.Location = New System.Drawing.Point(222, 3)
        Me.cancelButton3.Name = "cancelButton3"
        Me.cancelButton3.Size = New System.Drawing.Size(71, 27)
        Me.cancelButton3.TabIndex = 231
        Me.cancelButton3.Text = "Cancel "
        Me.cancelButton3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelButton3.UseVisualStyleBackColor = True
        '
        'invalidOptionCombo2
        '
        Me.invalidOptionCombo2.Enabled = False
        Me.invalidOptionCombo2.FormattingEnabled = True
        Me.invalidOptionCombo2.Items.AddRange(New Object() {"Get only those with no updates", "With Abs./Class. updated.", "Get All"})
        Me.invalidOptionCombo2.Location = New System.Drawing.Point(56, 3)
        Me.invalidOptionCombo2.Name = "invalidOptionCombo2"
        Me.invalidOptionCombo2.Size = New System.Drawing.Size(160, 23)
        Me.invalidOptionCombo2.TabIndex = 230
        '
        'invalidList
        '
        Me.invalidList.FormattingEnabled = True
        Me.invalidList.HorizontalScrollbar = True
        Me.invalidList.ItemHeight = 15
        Me.invalidList.Location = New System.Drawing.Point(6, 60)
        Me.invalidList.Name = "invalidList"
        Me.invalidList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.invalidList.Size = New System.Drawing.Size(284, 244)
        Me.invalidList.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Maroon
        Me.Label13.Location = New System.Drawing.Point(5, 9)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 15)
        Me.Label13.TabIndex = 200
        Me.Label13.Text = "Source"
        '
        'findInvalidButton2
        '
        Me.findInvalidButton2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.findInvalidButton2.Image = CType(resources.GetObject("findInvalidButton2.Image"), System.Drawing.Image)
        Me.findInvalidButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.findInvalidButton2.Location = New System.Drawing.Point(6, 28)
        Me.findInvalidButton2.Name = "findInvalidButton2"
        Me.findInvalidButton2.Size = New System.Drawing.Size(128, 30)
        Me.findInvalidButton2.TabIndex = 10
        Me.findInvalidButton2.Text = "Get Invalid Names"
        Me.findInvalidButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.findInvalidButton2.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.browseSButton)
        Me.TabPage4.Controls.Add(Me.sort3bButton)
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.numVSButton)
        Me.TabPage4.Controls.Add(Me.validFilesS)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.clearVSButton)
        Me.TabPage4.Controls.Add(Me.removeVSButton)
        Me.TabPage4.Controls.Add(Me.viewVSACButton)
        Me.TabPage4.Controls.Add(Me.retrieveVSButton)
        Me.TabPage4.Controls.Add(Me.viewVSButton)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(296, 382)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Valid Ixnonor Files"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'browseSButton
        '
        Me.browseSButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.browseSButton.Image = CType(resources.GetObject("browseSButton.Image"), System.Drawing.Image)
        Me.browseSButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.browseSButton.Location = New System.Drawing.Point(123, 312)
        Me.browseSButton.Name = "browseSButton"
        Me.browseSButton.Size = New System.Drawing.Size(72, 31)
        Me.browseSButton.TabIndex = 230
        Me.browseSButton.Text = "Browse"
        Me.browseSButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.browseSButton.UseVisualStyleBackColor = True
        '
        'sort3bButton
        '
        Me.sort3bButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sort3bButton.Image = CType(resources.GetObject("sort3bButton.Image"), System.Drawing.Image)
        Me.sort3bButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sort3bButton.Location = New System.Drawing.Point(67, 312)
        Me.sort3bButton.Name = "sort3bButton"
        Me.sort3bButton.Size = New System.Drawing.Size(56, 31)
        Me.sort3bButton.TabIndex = 229
        Me.sort3bButton.Text = "Sort"
        Me.sort3bButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sort3bButton.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(71, 5)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(113, 15)
        Me.Label18.TabIndex = 201
        Me.Label18.Text = "IXNONOR Directories"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(189, 5)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 15)
        Me.Label10.TabIndex = 197
        Me.Label10.Text = "Valid File Names"
        '
        'numVSButton
        '
        Me.numVSButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numVSButton.Image = CType(resources.GetObject("numVSButton.Image"), System.Drawing.Image)
        Me.numVSButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numVSButton.Location = New System.Drawing.Point(123, 345)
        Me.numVSButton.Name = "numVSButton"
        Me.numVSButton.Size = New System.Drawing.Size(72, 31)
        Me.numVSButton.TabIndex = 7
        Me.numVSButton.Text = "# Files"
        Me.numVSButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numVSButton.UseVisualStyleBackColor = True
        '
        'validFilesS
        '
        Me.validFilesS.FormattingEnabled = True
        Me.validFilesS.HorizontalScrollbar = True
        Me.validFilesS.ItemHeight = 15
        Me.validFilesS.Location = New System.Drawing.Point(9, 22)
        Me.validFilesS.Name = "validFilesS"
        Me.validFilesS.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.validFilesS.Size = New System.Drawing.Size(279, 289)
        Me.validFilesS.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(12, 5)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 15)
        Me.Label12.TabIndex = 199
        Me.Label12.Text = "Source"
        '
        'clearVSButton
        '
        Me.clearVSButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearVSButton.Image = CType(resources.GetObject("clearVSButton.Image"), System.Drawing.Image)
        Me.clearVSButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearVSButton.Location = New System.Drawing.Point(2, 345)
        Me.clearVSButton.Name = "clearVSButton"
        Me.clearVSButton.Size = New System.Drawing.Size(64, 31)
        Me.clearVSButton.TabIndex = 5
        Me.clearVSButton.Text = "Clear"
        Me.clearVSButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearVSButton.UseVisualStyleBackColor = True
        '
        'removeVSButton
        '
        Me.removeVSButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeVSButton.Image = CType(resources.GetObject("removeVSButton.Image"), System.Drawing.Image)
        Me.removeVSButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeVSButton.Location = New System.Drawing.Point(2, 312)
        Me.removeVSButton.Name = "removeVSButton"
        Me.removeVSButton.Size = New System.Drawing.Size(64, 31)
        Me.removeVSButton.TabIndex = 2
        Me.removeVSButton.Text = "Remove"
        Me.removeVSButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeVSButton.UseVisualStyleBackColor = True
        '
        'viewVSACButton
        '
        Me.viewVSACButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewVSACButton.Image = CType(resources.GetObject("viewVSACButton.Image"), System.Drawing.Image)
        Me.viewVSACButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.viewVSACButton.Location = New System.Drawing.Point(196, 345)
        Me.viewVSACButton.Name = "viewVSACButton"
        Me.viewVSACButton.Size = New System.Drawing.Size(98, 31)
        Me.viewVSACButton.TabIndex = 6
        Me.viewVSACButton.Text = "Abs && Class"
        Me.viewVSACButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.viewVSACButton.UseVisualStyleBackColor = True
        '
        'retrieveVSButton
        '
        Me.retrieveVSButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.retrieveVSButton.Image = CType(resources.GetObject("retrieveVSButton.Image"), System.Drawing.Image)
        Me.retrieveVSButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.retrieveVSButton.Location = New System.Drawing.Point(196, 312)
        Me.retrieveVSButton.Name = "retrieveVSButton"
        Me.retrieveVSButton.Size = New System.Drawing.Size(98, 31)
        Me.retrieveVSButton.TabIndex = 3
        Me.retrieveVSButton.Text = "Current && R"
        Me.retrieveVSButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.retrieveVSButton.UseVisualStyleBackColor = True
        '
        'viewVSButton
        '
        Me.viewVSButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewVSButton.Image = CType(resources.GetObject("viewVSButton.Image"), System.Drawing.Image)
        Me.viewVSButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.viewVSButton.Location = New System.Drawing.Point(66, 345)
        Me.viewVSButton.Name = "viewVSButton"
        Me.viewVSButton.Size = New System.Drawing.Size(56, 31)
        Me.viewVSButton.TabIndex = 4
        Me.viewVSButton.Text = "View"
        Me.viewVSButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.viewVSButton.UseVisualStyleBackColor = True
        '
        'manyCombo
        '
        Me.manyCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.manyCombo.FormattingEnabled = True
        Me.manyCombo.Items.AddRange(New Object() {"1 to N", "N to N"})
        Me.manyCombo.Location = New System.Drawing.Point(313, 238)
        Me.manyCombo.Name = "manyCombo"
        Me.manyCombo.Size = New System.Drawing.Size(82, 23)
        Me.manyCombo.TabIndex = 18
        '
        'copyButton
        '
        Me.copyButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.copyButton.Image = CType(resources.GetObject("copyButton.Image"), System.Drawing.Image)
        Me.copyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.copyButton.Location = New System.Drawing.Point(313, 107)
        Me.copyButton.Name = "copyButton"
        Me.copyButton.Size = New System.Drawing.Size(82, 45)
        Me.copyButton.TabIndex = 14
        Me.copyButton.Text = "Copy"
        Me.copyButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.copyButton.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(397, 7)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 15)
        Me.Label9.TabIndex = 192
        Me.Label9.Text = "IXNONOR Directories"
        '
        'abstractCombo
        '
        Me.abstractCombo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.abstractCombo.FormattingEnabled = True
        Me.abstractCombo.Items.AddRange(New Object() {"Replace", "Append"})
        Me.abstractCombo.Location = New System.Drawing.Point(314, 207)
        Me.abstractCombo.Name = "abstractCombo"
        Me.abstractCombo.Size = New System.Drawing.Size(81, 23)
        Me.abstractCombo.TabIndex = 17
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.maxCombo4)
        Me.Panel3.Controls.Add(Me.cancelButton4)
        Me.Panel3.Controls.Add(Me.findVFButton4)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.validFilesT)
        Me.Panel3.Location = New System.Drawing.Point(406, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(348, 425)
        Me.Panel3.TabIndex = 189
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(246, 31)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(33, 15)
        Me.Label22.TabIndex = 236
        Me.Label22.Text = "Max."
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.loadCurrentButton)
        Me.Panel4.Controls.Add(Me.clearButton)
        Me.Panel4.Controls.Add(Me.removeButton)
        Me.Panel4.Controls.Add(Me.numVTButton)
        Me.Panel4.Controls.Add(Me.viewValidButton)
        Me.Panel4.Controls.Add(Me.sort4Button)
        Me.Panel4.Controls.Add(Me.viewButton)
        Me.Panel4.Controls.Add(Me.browseTButton)
        Me.Panel4.Location = New System.Drawing.Point(8, 359)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(337, 66)
        Me.Panel4.TabIndex = 234
        '
        'loadCurrentButton
        '
        Me.loadCurrentButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loadCurrentButton.Image = CType(resources.GetObject("loadCurrentButton.Image"), System.Drawing.Image)
        Me.loadCurrentButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.loadCurrentButton.Location = New System.Drawing.Point(224, 2)
        Me.loadCurrentButton.Name = "loadCurrentButton"
        Me.loadCurrentButton.Size = New System.Drawing.Size(110, 30)
        Me.loadCurrentButton.TabIndex = 2
        Me.loadCurrentButton.Text = "Current && R"
        Me.loadCurrentButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.loadCurrentButton.UseVisualStyleBackColor = True
        '
        'clearButton
        '
        Me.clearButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearButton.Image = CType(resources.GetObject("clearButton.Image"), System.Drawing.Image)
        Me.clearButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearButton.Location = New System.Drawing.Point(3, 34)
        Me.clearButton.Name = "clearButton"
        Me.clearButton.Size = New System.Drawing.Size(69, 30)
        Me.clearButton.TabIndex = 4
        Me.clearButton.Text = "Clear"
        Me.clearButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearButton.UseVisualStyleBackColor = True
        '
        'removeButton
        '
        Me.removeButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeButton.Image = CType(resources.GetObject("removeButton.Image"), System.Drawing.Image)
        Me.removeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeButton.Location = New System.Drawing.Point(2, 2)
        Me.removeButton.Name = "removeButton"
        Me.removeButton.Size = New System.Drawing.Size(70, 30)
        Me.removeButton.TabIndex = 1
        Me.removeButton.Text = "Remove"
        Me.removeButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeButton.UseVisualStyleBackColor = True
        '
        'numVTButton
        '
        Me.numVTButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numVTButton.Image = CType(resources.GetObject("numVTButton.Image"), System.Drawing.Image)
        Me.numVTButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numVTButton.Location = New System.Drawing.Point(142, 34)
        Me.numVTButton.Name = "numVTButton"
        Me.numVTButton.Size = New System.Drawing.Size(76, 30)
        Me.numVTButton.TabIndex = 229
        Me.numVTButton.Text = "# Files"
        Me.numVTButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numVTButton.UseVisualStyleBackColor = True
        '
        'viewValidButton
        '
        Me.viewValidButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewValidButton.Image = CType(resources.GetObject("viewValidButton.Image"), System.Drawing.Image)
        Me.viewValidButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.viewValidButton.Location = New System.Drawing.Point(224, 34)
        Me.viewValidButton.Name = "viewValidButton"
        Me.viewValidButton.Size = New System.Drawing.Size(110, 30)
        Me.viewValidButton.TabIndex = 5
        Me.viewValidButton.Text = "Abs. && Class."
        Me.viewValidButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.viewValidButton.UseVisualStyleBackColor = True
        '
        'sort4Button
        '
        Me.sort4Button.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sort4Button.Image = CType(resources.GetObject("sort4Button.Image"), System.Drawing.Image)
        Me.sort4Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sort4Button.Location = New System.Drawing.Point(75, 2)
        Me.sort4Button.Name = "sort4Button"
        Me.sort4Button.Size = New System.Drawing.Size(62, 30)
        Me.sort4Button.TabIndex = 228
        Me.sort4Button.Text = "Sort"
        Me.sort4Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sort4Button.UseVisualStyleBackColor = True
        '
        'viewButton
        '
        Me.viewButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewButton.Image = CType(resources.GetObject("viewButton.Image"), System.Drawing.Image)
        Me.viewButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.viewButton.Location = New System.Drawing.Point(75, 34)
        Me.viewButton.Name = "viewButton"
        Me.viewButton.Size = New System.Drawing.Size(61, 30)
        Me.viewButton.TabIndex = 3
        Me.viewButton.Text = "View"
        Me.viewButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.viewButton.UseVisualStyleBackColor = True
        '
        'browseTButton
        '
        Me.browseTButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.browseTButton.Image = CType(resources.GetObject("browseTButton.Image"), System.Drawing.Image)
        Me.browseTButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.browseTButton.Location = New System.Drawing.Point(143, 2)
        Me.browseTButton.Name = "browseTButton"
        Me.browseTButton.Size = New System.Drawing.Size(75, 30)
        Me.browseTButton.TabIndex = 205
        Me.browseTButton.Text = "Browse"
        Me.browseTButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.browseTButton.UseVisualStyleBackColor = True
        '
        'maxCombo4
        '
        Me.maxCombo4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maxCombo4.FormattingEnabled = True
        Me.maxCombo4.Items.AddRange(New Object() {"10000", "50000"})
        Me.maxCombo4.Location = New System.Drawing.Point(279, 28)
        Me.maxCombo4.Name = "maxCombo4"
        Me.maxCombo4.Size = New System.Drawing.Size(62, 23)
        Me.maxCombo4.TabIndex = 233
        '
        'cancelButton4
        '
        Me.cancelButton4.Enabled = False
        Me.cancelButton4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancelButton4.ForeColor = System.Drawing.Color.Maroon
        Me.cancelButton4.Image = CType(resources.GetObject("cancelButton4.Image"), System.Drawing.Image)
        Me.cancelButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelButton4.Location = New System.Drawing.Point(267, 0)
        Me.cancelButton4.Name = "cancelButton4"
        Me.cancelButton4.Size = New System.Drawing.Size(75, 24)
        Me.cancelButton4.TabIndex = 232
        Me.cancelButton4.Text = "Cancel "
        Me.cancelButton4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelButton4.UseVisualStyleBackColor = True
        '
        'findVFButton4
        '
        Me.findVFButton4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.findVFButton4.Image = CType(resources.GetObject("findVFButton4.Image"), System.Drawing.Image)
        Me.findVFButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.findVFButton4.Location = New System.Drawing.Point(5, 26)
        Me.findVFButton4.Name = "findVFButton4"
        Me.findVFButton4.Size = New System.Drawing.Size(240, 24)
        Me.findVFButton4.TabIndex = 206
        Me.findVFButton4.Text = "Files With Abs. && Class. not updated"
        Me.findVFButton4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.findVFButton4.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Location = New System.Drawing.Point(8, 3)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 15)
        Me.Label14.TabIndex = 201
        Me.Label14.Text = "Target"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(54, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 15)
        Me.Label2.TabIndex = 191
        Me.Label2.Text = "Valid File Names"
        '
        'validFilesT
        '
        Me.validFilesT.FormattingEnabled = True
        Me.validFilesT.HorizontalScrollbar = True
        Me.validFilesT.ItemHeight = 15
        Me.validFilesT.Location = New System.Drawing.Point(8, 53)
        Me.validFilesT.Name = "validFilesT"
        Me.validFilesT.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.validFilesT.Size = New System.Drawing.Size(336, 304)
        Me.validFilesT.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(5, 7)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(270, 30)
        Me.Label5.TabIndex = 175
        Me.Label5.Text = "(2) Copy Abstract &&/Or Classifier from " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Invalid/Valid Files(Source) to Vali" & _
            "d Files(Target)"
        '
        'ClassifierCheck
        '
        Me.ClassifierCheck.AutoSize = True
        Me.ClassifierCheck.Checked = True
        Me.ClassifierCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ClassifierCheck.Location = New System.Drawing.Point(315, 161)
        Me.ClassifierCheck.Name = "ClassifierCheck"
        Me.ClassifierCheck.Size = New System.Drawing.Size(87, 19)
        Me.ClassifierCheck.TabIndex = 15
        Me.ClassifierCheck.Text = "Classifiers"
        Me.ClassifierCheck.UseVisualStyleBackColor = True
        '
        'abstractCheck
        '
        Me.abstractCheck.AutoSize = True
        Me.abstractCheck.Checked = True
        Me.abstractCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.abstractCheck.Location = New System.Drawing.Point(315, 186)
        Me.abstractCheck.Name = "abstractCheck"
        Me.abstractCheck.Size = New System.Drawing.Size(73, 19)
        Me.abstractCheck.TabIndex = 16
        Me.abstractCheck.Text = "Abstract"
        Me.abstractCheck.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(661, 494)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(97, 30)
        Me.exitButton.TabIndex = 0
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'ixnonorDirText
        '
        Me.ixnonorDirText.Location = New System.Drawing.Point(579, 6)
        Me.ixnonorDirText.Name = "ixnonorDirText"
        Me.ixnonorDirText.ReadOnly = True
        Me.ixnonorDirText.Size = New System.Drawing.Size(189, 22)
        Me.ixnonorDirText.TabIndex = 69
        '
        'messageLabel
        '
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(8, 495)
        Me.messageLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(648, 29)
        Me.messageLabel.TabIndex = 186
        Me.messageLabel.Text = "message"
        Me.messageLabel.Visible = False
        '
        'editTroubleForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(775, 530)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.ixnonorDirText)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.exitButton)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "editTroubleForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "cleanupForm"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.CopyTabControl.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
