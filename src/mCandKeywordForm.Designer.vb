<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mCandKeywordForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mCandKeywordForm))
        Me.exitButton = New System.Windows.Forms.Button()
        Me.candidateKeywordList = New System.Windows.Forms.ListBox()
        Me.updateCButton = New System.Windows.Forms.Button()
        Me.rejectWordList = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.currentFiles = New System.Windows.Forms.ListBox()
        Me.eEEWButton = New System.Windows.Forms.Button()
        Me.eEWText = New System.Windows.Forms.TextBox()
        Me.eEWButton = New System.Windows.Forms.Button()
        Me.rEWButton = New System.Windows.Forms.Button()
        Me.sortEWButton = New System.Windows.Forms.Button()
        Me.saveEWButton = New System.Windows.Forms.Button()
        Me.numEWButton = New System.Windows.Forms.Button()
        Me.aEKWButton = New System.Windows.Forms.Button()
        Me.nEWText = New System.Windows.Forms.TextBox()
        Me.rCKWButton = New System.Windows.Forms.Button()
        Me.sortCKWButton = New System.Windows.Forms.Button()
        Me.saveCKWButton = New System.Windows.Forms.Button()
        Me.numCKWButton = New System.Windows.Forms.Button()
        Me.aCKWButton = New System.Windows.Forms.Button()
        Me.nCKWText = New System.Windows.Forms.TextBox()
        Me.enterCEButton = New System.Windows.Forms.Button()
        Me.eCKWText = New System.Windows.Forms.TextBox()
        Me.editCButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.retrieveButton = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.displayCombo = New System.Windows.Forms.ComboBox()
        Me.numFoundButton = New System.Windows.Forms.Button()
        Me.removeFoundButton = New System.Windows.Forms.Button()
        Me.viewFoundButton = New System.Windows.Forms.Button()
        Me.sortFoundButton = New System.Windows.Forms.Button()
        Me.saveButton = New System.Windows.Forms.Button()
        Me.clearFoundButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cancelGenButton = New System.Windows.Forms.Button()
        Me.messageLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'exitButton
        '
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(685, 462)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(80, 57)
        Me.exitButton.TabIndex = 11
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'candidateKeywordList
        '
        Me.candidateKeywordList.FormattingEnabled = True
        Me.candidateKeywordList.ItemHeight = 15
        Me.candidateKeywordList.Location = New System.Drawing.Point(5, 51)
        Me.candidateKeywordList.Name = "candidateKeywordList"
        Me.candidateKeywordList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.candidateKeywordList.Size = New System.Drawing.Size(358, 334)
        Me.candidateKeywordList.TabIndex = 0
        '
        'updateCButton
        '
        Me.updateCButton.Image = CType(resources.GetObject("updateCButton.Image"), System.Drawing.Image)
        Me.updateCButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.updateCButton.Location = New System.Drawing.Point(368, 462)
        Me.updateCButton.Name = "updateCButton"
        Me.updateCButton.Size = New System.Drawing.Size(220, 38)
        Me.updateCButton.TabIndex = 10
        Me.updateCButton.Text = "Generate Candidate Keywords" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " from Current Selection"
        Me.updateCButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.updateCButton.UseVisualStyleBackColor = True
        '
        'rejectWordList
        '
        Me.rejectWordList.FormattingEnabled = True
        Me.rejectWordList.ItemHeight = 15
        Me.rejectWordList.Location = New System.Drawing.Point(3, 48)
        Me.rejectWordList.Name = "rejectWordList"
        Me.rejectWordList.Size = New System.Drawing.Size(377, 259)
        Me.rejectWordList.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 19)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Edit Candidate Keywords:"
        '
        'currentFiles
        '
        Me.currentFiles.FormattingEnabled = True
        Me.currentFiles.ItemHeight = 15
        Me.currentFiles.Location = New System.Drawing.Point(3, 35)
        Me.currentFiles.Name = "currentFiles"
        Me.currentFiles.ScrollAlwaysVisible = True
        Me.currentFiles.Size = New System.Drawing.Size(385, 319)
        Me.currentFiles.TabIndex = 1
        '
        'eEEWButton
        '
        Me.eEEWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eEEWButton.Image = CType(resources.GetObject("eEEWButton.Image"), System.Drawing.Image)
        Me.eEEWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.eEEWButton.Location = New System.Drawing.Point(315, 316)
        Me.eEEWButton.Name = "eEEWButton"
        Me.eEEWButton.Size = New System.Drawing.Size(62, 31)
        Me.eEEWButton.TabIndex = 3
        Me.eEEWButton.Text = "Enter"
        Me.eEEWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.eEEWButton.UseVisualStyleBackColor = True
        '
        'eEWText
        '
        Me.eEWText.Location = New System.Drawing.Point(75, 321)
        Me.eEWText.Name = "eEWText"
        Me.eEWText.Size = New System.Drawing.Size(234, 22)
        Me.eEWText.TabIndex = 2
        '
        'eEWButton
        '
        Me.eEWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eEWButton.Image = CType(resources.GetObject("eEWButton.Image"), System.Drawing.Image)
        Me.eEWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.eEWButton.Location = New System.Drawing.Point(3, 316)
        Me.eEWButton.Name = "eEWButton"
        Me.eEWButton.Size = New System.Drawing.Size(66, 31)
        Me.eEWButton.TabIndex = 1
        Me.eEWButton.Text = "Edit"
        Me.eEWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.eEWButton.UseVisualStyleBackColor = True
        '
        'rEWButton
        '
        Me.rEWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rEWButton.Image = CType(resources.GetObject("rEWButton.Image"), System.Drawing.Image)
        Me.rEWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rEWButton.Location = New System.Drawing.Point(3, 383)
        Me.rEWButton.Name = "rEWButton"
        Me.rEWButton.Size = New System.Drawing.Size(73, 30)
        Me.rEWButton.TabIndex = 6
        Me.rEWButton.Text = "Remove"
        Me.rEWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rEWButton.UseVisualStyleBackColor = True
        '
        'sortEWButton
        '
        Me.sortEWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortEWButton.Image = CType(resources.GetObject("sortEWButton.Image"), System.Drawing.Image)
        Me.sortEWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortEWButton.Location = New System.Drawing.Point(214, 383)
        Me.sortEWButton.Name = "sortEWButton"
        Me.sortEWButton.Size = New System.Drawing.Size(65, 30)
        Me.sortEWButton.TabIndex = 8
        Me.sortEWButton.Text = "Sort"
        Me.sortEWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortEWButton.UseVisualStyleBackColor = True
        '
        'saveEWButton
        '
        Me.saveEWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveEWButton.Image = CType(resources.GetObject("saveEWButton.Image"), System.Drawing.Image)
        Me.saveEWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveEWButton.Location = New System.Drawing.Point(315, 383)
        Me.saveEWButton.Name = "saveEWButton"
        Me.saveEWButton.Size = New System.Drawing.Size(59, 30)
        Me.saveEWButton.TabIndex = 9
        Me.saveEWButton.Text = "Save"
        Me.saveEWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveEWButton.UseVisualStyleBackColor = True
        '
        'numEWButton
        '
        Me.numEWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numEWButton.Image = CType(resources.GetObject("numEWButton.Image"), System.Drawing.Image)
        Me.numEWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numEWButton.Location = New System.Drawing.Point(106, 383)
        Me.numEWButton.Name = "numEWButton"
        Me.numEWButton.Size = New System.Drawing.Size(79, 30)
        Me.numEWButton.TabIndex = 7
        Me.numEWButton.Text = "# in List"
        Me.numEWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numEWButton.UseVisualStyleBackColor = True
        '
        'aEKWButton
        '
        Me.aEKWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aEKWButton.Image = CType(resources.GetObject("aEKWButton.Image"), System.Drawing.Image)
        Me.aEKWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.aEKWButton.Location = New System.Drawing.Point(3, 350)
        Me.aEKWButton.Name = "aEKWButton"
        Me.aEKWButton.Size = New System.Drawing.Size(66, 31)
        Me.aEKWButton.TabIndex = 4
        Me.aEKWButton.Text = "Add"
        Me.aEKWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.aEKWButton.UseVisualStyleBackColor = True
        '
        'nEWText
        '
        Me.nEWText.Location = New System.Drawing.Point(75, 353)
        Me.nEWText.Name = "nEWText"
        Me.nEWText.Size = New System.Drawing.Size(301, 22)
        Me.nEWText.TabIndex = 5
        '
        'rCKWButton
        '
        Me.rCKWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rCKWButton.Image = CType(resources.GetObject("rCKWButton.Image"), System.Drawing.Image)
        Me.rCKWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rCKWButton.Location = New System.Drawing.Point(6, 465)
        Me.rCKWButton.Name = "rCKWButton"
        Me.rCKWButton.Size = New System.Drawing.Size(73, 30)
        Me.rCKWButton.TabIndex = 6
        Me.rCKWButton.Text = "Remove"
        Me.rCKWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rCKWButton.UseVisualStyleBackColor = True
        '
        'sortCKWButton
        '
        Me.sortCKWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortCKWButton.Image = CType(resources.GetObject("sortCKWButton.Image"), System.Drawing.Image)
        Me.sortCKWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortCKWButton.Location = New System.Drawing.Point(194, 465)
        Me.sortCKWButton.Name = "sortCKWButton"
        Me.sortCKWButton.Size = New System.Drawing.Size(65, 30)
        Me.sortCKWButton.TabIndex = 8
        Me.sortCKWButton.Text = "Sort"
        Me.sortCKWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortCKWButton.UseVisualStyleBackColor = True
        '
        'saveCKWButton
        '
        Me.saveCKWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveCKWButton.Image = CType(resources.GetObject("saveCKWButton.Image"), System.Drawing.Image)
        Me.saveCKWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveCKWButton.Location = New System.Drawing.Point(286, 465)
        Me.saveCKWButton.Name = "saveCKWButton"
        Me.saveCKWButton.Size = New System.Drawing.Size(72, 30)
        Me.saveCKWButton.TabIndex = 9
        Me.saveCKWButton.Text = "Save"
        Me.saveCKWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveCKWButton.UseVisualStyleBackColor = True
        '
        'numCKWButton
        '
        Me.numCKWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numCKWButton.Image = CType(resources.GetObject("numCKWButton.Image"), System.Drawing.Image)
        Me.numCKWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numCKWButton.Location = New System.Drawing.Point(96, 465)
        Me.numCKWButton.Name = "numCKWButton"
        Me.numCKWButton.Size = New System.Drawing.Size(79, 30)
        Me.numCKWButton.TabIndex = 7
        Me.numCKWButton.Text = "# in List"
        Me.numCKWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numCKWButton.UseVisualStyleBackColor = True
        '
        'aCKWButton
        '
        Me.aCKWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aCKWButton.Image = CType(resources.GetObject("aCKWButton.Image"), System.Drawing.Image)
        Me.aCKWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.aCKWButton.Location = New System.Drawing.Point(6, 432)
        Me.aCKWButton.Name = "aCKWButton"
        Me.aCKWButton.Size = New System.Drawing.Size(66, 31)
        Me.aCKWButton.TabIndex = 4
        Me.aCKWButton.Text = "Add"
        Me.aCKWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.aCKWButton.UseVisualStyleBackColor = True
        '
        'nCKWText
        '
        Me.nCKWText.Location = New System.Drawing.Point(85, 436)
        Me.nCKWText.Name = "nCKWText"
        Me.nCKWText.Size = New System.Drawing.Size(273, 22)
        Me.nCKWText.TabIndex = 5
        '
        'enterCEButton
        '
        Me.enterCEButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.enterCEButton.Image = CType(resources.GetObject("enterCEButton.Image"), System.Drawing.Image)
        Me.enterCEButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.enterCEButton.Location = New System.Drawing.Point(296, 397)
        Me.enterCEButton.Name = "enterCEButton"
        Me.enterCEButton.Size = New System.Drawing.Size(62, 31)
        Me.enterCEButton.TabIndex = 3
        Me.enterCEButton.Text = "Enter"
        Me.enterCEButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.enterCEButton.UseVisualStyleBackColor = True
        '
        'eCKWText
        '
        Me.eCKWText.Location = New System.Drawing.Point(85, 404)
        Me.eCKWText.Name = "eCKWText"
        Me.eCKWText.Size = New System.Drawing.Size(205, 22)
        Me.eCKWText.TabIndex = 2
        '
        'editCButton
        '
        Me.editCButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editCButton.Image = CType(resources.GetObject("editCButton.Image"), System.Drawing.Image)
        Me.editCButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.editCButton.Location = New System.Drawing.Point(6, 395)
        Me.editCButton.Name = "editCButton"
        Me.editCButton.Size = New System.Drawing.Size(66, 31)
        Me.editCButton.TabIndex = 1
        Me.editCButton.Text = "Edit"
        Me.editCButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.editCButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 15)
        Me.Label3.TabIndex = 88
        Me.Label3.Text = "Candidate Keywords:"
        '
        'retrieveButton
        '
        Me.retrieveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.retrieveButton.Image = CType(resources.GetObject("retrieveButton.Image"), System.Drawing.Image)
        Me.retrieveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.retrieveButton.Location = New System.Drawing.Point(9, 363)
        Me.retrieveButton.Name = "retrieveButton"
        Me.retrieveButton.Size = New System.Drawing.Size(81, 25)
        Me.retrieveButton.TabIndex = 2
        Me.retrieveButton.Text = "Retrieve"
        Me.retrieveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.retrieveButton.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(369, 9)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(399, 449)
        Me.TabControl1.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.TextBox5)
        Me.TabPage1.Controls.Add(Me.rejectWordList)
        Me.TabPage1.Controls.Add(Me.nEWText)
        Me.TabPage1.Controls.Add(Me.eEWButton)
        Me.TabPage1.Controls.Add(Me.eEWText)
        Me.TabPage1.Controls.Add(Me.eEEWButton)
        Me.TabPage1.Controls.Add(Me.aEKWButton)
        Me.TabPage1.Controls.Add(Me.numEWButton)
        Me.TabPage1.Controls.Add(Me.saveEWButton)
        Me.TabPage1.Controls.Add(Me.sortEWButton)
        Me.TabPage1.Controls.Add(Me.rEWButton)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(391, 421)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Update Excluded Words"
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox5.ForeColor = System.Drawing.Color.Navy
        Me.TextBox5.Location = New System.Drawing.Point(7, 6)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(372, 36)
        Me.TextBox5.TabIndex = 78
        Me.TextBox5.Text = "Excluded words are words excluded from generation " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of Candidate Ke" & _
    "ywords from Current Selection of Files."
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.displayCombo)
        Me.TabPage2.Controls.Add(Me.numFoundButton)
        Me.TabPage2.Controls.Add(Me.removeFoundButton)
        Me.TabPage2.Controls.Add(Me.viewFoundButton)
        Me.TabPage2.Controls.Add(Me.sortFoundButton)
        Me.TabPage2.Controls.Add(Me.saveButton)
        Me.TabPage2.Controls.Add(Me.clearFoundButton)
        Me.TabPage2.Controls.Add(Me.currentFiles)
        Me.TabPage2.Controls.Add(Me.retrieveButton)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(391, 421)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Current Selection"
        '
        'displayCombo
        '
        Me.displayCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.displayCombo.FormattingEnabled = True
        Me.displayCombo.Items.AddRange(New Object() {"Display File Name", "Display Full Name", "Display ID & File Name", "Display ID & Full Name"})
        Me.displayCombo.Location = New System.Drawing.Point(216, 6)
        Me.displayCombo.Name = "displayCombo"
        Me.displayCombo.Size = New System.Drawing.Size(169, 23)
        Me.displayCombo.TabIndex = 0
        '
        'numFoundButton
        '
        Me.numFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numFoundButton.Image = CType(resources.GetObject("numFoundButton.Image"), System.Drawing.Image)
        Me.numFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numFoundButton.Location = New System.Drawing.Point(210, 363)
        Me.numFoundButton.Name = "numFoundButton"
        Me.numFoundButton.Size = New System.Drawing.Size(70, 25)
        Me.numFoundButton.TabIndex = 4
        Me.numFoundButton.Text = "# Files"
        Me.numFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numFoundButton.UseVisualStyleBackColor = True
        '
        'removeFoundButton
        '
        Me.removeFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeFoundButton.Image = CType(resources.GetObject("removeFoundButton.Image"), System.Drawing.Image)
        Me.removeFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeFoundButton.Location = New System.Drawing.Point(118, 363)
        Me.removeFoundButton.Name = "removeFoundButton"
        Me.removeFoundButton.Size = New System.Drawing.Size(70, 25)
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
        Me.viewFoundButton.Location = New System.Drawing.Point(304, 391)
        Me.viewFoundButton.Name = "viewFoundButton"
        Me.viewFoundButton.Size = New System.Drawing.Size(77, 25)
        Me.viewFoundButton.TabIndex = 8
        Me.viewFoundButton.Text = "View"
        Me.viewFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.viewFoundButton.UseVisualStyleBackColor = True
        '
        'sortFoundButton
        '
        Me.sortFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortFoundButton.Image = CType(resources.GetObject("sortFoundButton.Image"), System.Drawing.Image)
        Me.sortFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortFoundButton.Location = New System.Drawing.Point(304, 363)
        Me.sortFoundButton.Name = "sortFoundButton"
        Me.sortFoundButton.Size = New System.Drawing.Size(77, 25)
        Me.sortFoundButton.TabIndex = 5
        Me.sortFoundButton.Text = "Sort"
        Me.sortFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortFoundButton.UseVisualStyleBackColor = True
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(8, 391)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(82, 25)
        Me.saveButton.TabIndex = 6
        Me.saveButton.Text = "Save"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'clearFoundButton
        '
        Me.clearFoundButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearFoundButton.Image = CType(resources.GetObject("clearFoundButton.Image"), System.Drawing.Image)
        Me.clearFoundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearFoundButton.Location = New System.Drawing.Point(118, 391)
        Me.clearFoundButton.Name = "clearFoundButton"
        Me.clearFoundButton.Size = New System.Drawing.Size(70, 25)
        Me.clearFoundButton.TabIndex = 7
        Me.clearFoundButton.Text = "Clear"
        Me.clearFoundButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearFoundButton.UseVisualStyleBackColor = True
        '
        'cancelGenButton
        '
        Me.cancelGenButton.Enabled = False
        Me.cancelGenButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancelGenButton.ForeColor = System.Drawing.Color.Maroon
        Me.cancelGenButton.Image = CType(resources.GetObject("cancelGenButton.Image"), System.Drawing.Image)
        Me.cancelGenButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelGenButton.Location = New System.Drawing.Point(600, 462)
        Me.cancelGenButton.Name = "cancelGenButton"
        Me.cancelGenButton.Size = New System.Drawing.Size(74, 38)
        Me.cancelGenButton.TabIndex = 89
        Me.cancelGenButton.Text = "Cancel"
        Me.cancelGenButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelGenButton.UseVisualStyleBackColor = True
        '
        'messageLabel
        '
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(6, 502)
        Me.messageLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(590, 21)
        Me.messageLabel.TabIndex = 186
        Me.messageLabel.Text = "message"
        Me.messageLabel.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(138, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 15)
        Me.Label2.TabIndex = 234
        Me.Label2.Text = "Max: 50000"
        '
        'mCandKeywordForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(775, 530)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.cancelGenButton)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rCKWButton)
        Me.Controls.Add(Me.sortCKWButton)
        Me.Controls.Add(Me.saveCKWButton)
        Me.Controls.Add(Me.numCKWButton)
        Me.Controls.Add(Me.aCKWButton)
        Me.Controls.Add(Me.nCKWText)
        Me.Controls.Add(Me.enterCEButton)
        Me.Controls.Add(Me.eCKWText)
        Me.Controls.Add(Me.editCButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.candidateKeywordList)
        Me.Controls.Add(Me.updateCButton)
        Me.Controls.Add(Me.exitButton)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "mCandKeywordForm"
        Me.Text = " "
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents candidateKeywordList As System.Windows.Forms.ListBox
    Friend WithEvents updateCButton As System.Windows.Forms.Button
    Friend WithEvents rejectWordList As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents currentFiles As System.Windows.Forms.ListBox
    Friend WithEvents eEEWButton As System.Windows.Forms.Button
    Friend WithEvents eEWText As System.Windows.Forms.TextBox
    Friend WithEvents eEWButton As System.Windows.Forms.Button
    Friend WithEvents rEWButton As System.Windows.Forms.Button
    Friend WithEvents sortEWButton As System.Windows.Forms.Button
    Friend WithEvents saveEWButton As System.Windows.Forms.Button
    Friend WithEvents numEWButton As System.Windows.Forms.Button
    Friend WithEvents aEKWButton As System.Windows.Forms.Button
    Friend WithEvents nEWText As System.Windows.Forms.TextBox
    Friend WithEvents rCKWButton As System.Windows.Forms.Button
    Friend WithEvents sortCKWButton As System.Windows.Forms.Button
    Friend WithEvents saveCKWButton As System.Windows.Forms.Button
    Friend WithEvents numCKWButton As System.Windows.Forms.Button
    Friend WithEvents aCKWButton As System.Windows.Forms.Button
    Friend WithEvents nCKWText As System.Windows.Forms.TextBox
    Friend WithEvents enterCEButton As System.Windows.Forms.Button
    Friend WithEvents eCKWText As System.Windows.Forms.TextBox
    Friend WithEvents editCButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents retrieveButton As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents numFoundButton As System.Windows.Forms.Button
    Friend WithEvents removeFoundButton As System.Windows.Forms.Button
    Friend WithEvents viewFoundButton As System.Windows.Forms.Button
    Friend WithEvents sortFoundButton As System.Windows.Forms.Button
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents clearFoundButton As System.Windows.Forms.Button
    Friend WithEvents displayCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cancelGenButton As System.Windows.Forms.Button
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
