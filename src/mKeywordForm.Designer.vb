<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mKeywordForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mKeywordForm))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.messageLabel = New System.Windows.Forms.Label
        Me.candidateKeywordList = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.keywordList = New System.Windows.Forms.ListBox
        Me.editedKeyword = New System.Windows.Forms.TextBox
        Me.newKeyword = New System.Windows.Forms.TextBox
        Me.importedKWList = New System.Windows.Forms.ListBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.kwfileName = New System.Windows.Forms.TextBox
        Me.removeIKWButton = New System.Windows.Forms.Button
        Me.sortIKWButton = New System.Windows.Forms.Button
        Me.numIKWButton = New System.Windows.Forms.Button
        Me.browseButton = New System.Windows.Forms.Button
        Me.examImportButton = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.removeCandButton = New System.Windows.Forms.Button
        Me.sortCandButton = New System.Windows.Forms.Button
        Me.numCandButton = New System.Windows.Forms.Button
        Me.eCandidateButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.exitButton = New System.Windows.Forms.Button
        Me.moveButton = New System.Windows.Forms.Button
        Me.removeButton = New System.Windows.Forms.Button
        Me.sortButton = New System.Windows.Forms.Button
        Me.enterEditedButton = New System.Windows.Forms.Button
        Me.saveButton = New System.Windows.Forms.Button
        Me.numButton = New System.Windows.Forms.Button
        Me.editButton = New System.Windows.Forms.Button
        Me.addButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(136, 505)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(56, 16)
        Me.messageLabel.TabIndex = 12
        Me.messageLabel.Text = "Message"
        Me.messageLabel.Visible = False
        '
        'candidateKeywordList
        '
        Me.candidateKeywordList.FormattingEnabled = True
        Me.candidateKeywordList.ItemHeight = 15
        Me.candidateKeywordList.Location = New System.Drawing.Point(6, 42)
        Me.candidateKeywordList.Name = "candidateKeywordList"
        Me.candidateKeywordList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.candidateKeywordList.Size = New System.Drawing.Size(350, 379)
        Me.candidateKeywordList.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 19)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Edit Keywords:"
        '
        'keywordList
        '
        Me.keywordList.FormattingEnabled = True
        Me.keywordList.ItemHeight = 15
        Me.keywordList.Location = New System.Drawing.Point(3, 54)
        Me.keywordList.Name = "keywordList"
        Me.keywordList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.keywordList.Size = New System.Drawing.Size(332, 349)
        Me.keywordList.TabIndex = 0
        '
        'editedKeyword
        '
        Me.editedKeyword.Location = New System.Drawing.Point(83, 407)
        Me.editedKeyword.Name = "editedKeyword"
        Me.editedKeyword.Size = New System.Drawing.Size(186, 22)
        Me.editedKeyword.TabIndex = 2
        '
        'newKeyword
        '
        Me.newKeyword.Location = New System.Drawing.Point(83, 435)
        Me.newKeyword.Name = "newKeyword"
        Me.newKeyword.Size = New System.Drawing.Size(254, 22)
        Me.newKeyword.TabIndex = 5
        '
        'importedKWList
        '
        Me.importedKWList.FormattingEnabled = True
        Me.importedKWList.ItemHeight = 15
        Me.importedKWList.Location = New System.Drawing.Point(6, 60)
        Me.importedKWList.Name = "importedKWList"
        Me.importedKWList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.importedKWList.Size = New System.Drawing.Size(353, 349)
        Me.importedKWList.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(385, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(373, 481)
        Me.TabControl1.TabIndex = 66
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Silver
        Me.TabPage1.Controls.Add(Me.kwfileName)
        Me.TabPage1.Controls.Add(Me.removeIKWButton)
        Me.TabPage1.Controls.Add(Me.sortIKWButton)
        Me.TabPage1.Controls.Add(Me.numIKWButton)
        Me.TabPage1.Controls.Add(Me.importedKWList)
        Me.TabPage1.Controls.Add(Me.browseButton)
        Me.TabPage1.Controls.Add(Me.examImportButton)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(365, 453)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "From External Keyword File"
        '
        'kwfileName
        '
        Me.kwfileName.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kwfileName.Location = New System.Drawing.Point(107, 6)
        Me.kwfileName.Multiline = True
        Me.kwfileName.Name = "kwfileName"
        Me.kwfileName.ReadOnly = True
        Me.kwfileName.Size = New System.Drawing.Size(148, 48)
        Me.kwfileName.TabIndex = 51
        '
        'removeIKWButton
        '
        Me.removeIKWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeIKWButton.Image = CType(resources.GetObject("removeIKWButton.Image"), System.Drawing.Image)
        Me.removeIKWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeIKWButton.Location = New System.Drawing.Point(6, 418)
        Me.removeIKWButton.Name = "removeIKWButton"
        Me.removeIKWButton.Size = New System.Drawing.Size(95, 29)
        Me.removeIKWButton.TabIndex = 3
        Me.removeIKWButton.Text = "Remove"
        Me.removeIKWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeIKWButton.UseVisualStyleBackColor = True
        '
        'sortIKWButton
        '
        Me.sortIKWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortIKWButton.Image = CType(resources.GetObject("sortIKWButton.Image"), System.Drawing.Image)
        Me.sortIKWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortIKWButton.Location = New System.Drawing.Point(275, 418)
        Me.sortIKWButton.Name = "sortIKWButton"
        Me.sortIKWButton.Size = New System.Drawing.Size(81, 29)
        Me.sortIKWButton.TabIndex = 5
        Me.sortIKWButton.Text = "Sort"
        Me.sortIKWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortIKWButton.UseVisualStyleBackColor = True
        '
        'numIKWButton
        '
        Me.numIKWButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numIKWButton.Image = CType(resources.GetObject("numIKWButton.Image"), System.Drawing.Image)
        Me.numIKWButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numIKWButton.Location = New System.Drawing.Point(140, 418)
        Me.numIKWButton.Name = "numIKWButton"
        Me.numIKWButton.Size = New System.Drawing.Size(82, 29)
        Me.numIKWButton.TabIndex = 4
        Me.numIKWButton.Text = "# in List"
        Me.numIKWButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numIKWButton.UseVisualStyleBackColor = True
        '
        'browseButton
        '
        Me.browseButton.BackColor = System.Drawing.SystemColors.Control
        Me.browseButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.browseButton.Image = CType(resources.GetObject("browseButton.Image"), System.Drawing.Image)
        Me.browseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.browseButton.Location = New System.Drawing.Point(6, 6)
        Me.browseButton.Name = "browseButton"
        Me.browseButton.Size = New System.Drawing.Size(95, 48)
        Me.browseButton.TabIndex = 0
        Me.browseButton.Text = "Select File"
        Me.browseButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.browseButton.UseVisualStyleBackColor = False
        '
        'examImportButton
        '
        Me.examImportButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.examImportButton.Image = CType(resources.GetObject("examImportButton.Image"), System.Drawing.Image)
        Me.examImportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.examImportButton.Location = New System.Drawing.Point(261, 6)
        Me.examImportButton.Name = "examImportButton"
        Me.examImportButton.Size = New System.Drawing.Size(95, 48)
        Me.examImportButton.TabIndex = 1
        Me.examImportButton.Text = "Load File"
        Me.examImportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.examImportButton.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Silver
        Me.TabPage2.Controls.Add(Me.removeCandButton)
        Me.TabPage2.Controls.Add(Me.sortCandButton)
        Me.TabPage2.Controls.Add(Me.numCandButton)
        Me.TabPage2.Controls.Add(Me.eCandidateButton)
        Me.TabPage2.Controls.Add(Me.candidateKeywordList)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(365, 453)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "From Candidate Keywords"
        '
        'removeCandButton
        '
        Me.removeCandButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeCandButton.Image = CType(resources.GetObject("removeCandButton.Image"), System.Drawing.Image)
        Me.removeCandButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeCandButton.Location = New System.Drawing.Point(6, 422)
        Me.removeCandButton.Name = "removeCandButton"
        Me.removeCandButton.Size = New System.Drawing.Size(75, 26)
        Me.removeCandButton.TabIndex = 2
        Me.removeCandButton.Text = "Remove"
        Me.removeCandButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeCandButton.UseVisualStyleBackColor = True
        '
        'sortCandButton
        '
        Me.sortCandButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortCandButton.Image = CType(resources.GetObject("sortCandButton.Image"), System.Drawing.Image)
        Me.sortCandButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortCandButton.Location = New System.Drawing.Point(289, 425)
        Me.sortCandButton.Name = "sortCandButton"
        Me.sortCandButton.Size = New System.Drawing.Size(66, 26)
        Me.sortCandButton.TabIndex = 4
        Me.sortCandButton.Text = "Sort"
        Me.sortCandButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortCandButton.UseVisualStyleBackColor = True
        '
        'numCandButton
        '
        Me.numCandButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numCandButton.Image = CType(resources.GetObject("numCandButton.Image"), System.Drawing.Image)
        Me.numCandButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numCandButton.Location = New System.Drawing.Point(151, 424)
        Me.numCandButton.Name = "numCandButton"
        Me.numCandButton.Size = New System.Drawing.Size(78, 26)
        Me.numCandButton.TabIndex = 3
        Me.numCandButton.Text = "# in List"
        Me.numCandButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numCandButton.UseVisualStyleBackColor = True
        '
        'eCandidateButton
        '
        Me.eCandidateButton.Image = CType(resources.GetObject("eCandidateButton.Image"), System.Drawing.Image)
        Me.eCandidateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.eCandidateButton.Location = New System.Drawing.Point(6, 8)
        Me.eCandidateButton.Name = "eCandidateButton"
        Me.eCandidateButton.Size = New System.Drawing.Size(181, 32)
        Me.eCandidateButton.TabIndex = 0
        Me.eCandidateButton.Text = "View Candidate Keywords"
        Me.eCandidateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.eCandidateButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 15)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Keywords: (Max. 50000)"
        '
        'exitButton
        '
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(664, 495)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(81, 31)
        Me.exitButton.TabIndex = 13
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'moveButton
        '
        Me.moveButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.moveButton.Image = CType(resources.GetObject("moveButton.Image"), System.Drawing.Image)
        Me.moveButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.moveButton.Location = New System.Drawing.Point(341, 107)
        Me.moveButton.Name = "moveButton"
        Me.moveButton.Size = New System.Drawing.Size(42, 32)
        Me.moveButton.TabIndex = 12
        Me.moveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.moveButton.UseVisualStyleBackColor = True
        '
        'removeButton
        '
        Me.removeButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeButton.Image = CType(resources.GetObject("removeButton.Image"), System.Drawing.Image)
        Me.removeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeButton.Location = New System.Drawing.Point(5, 462)
        Me.removeButton.Name = "removeButton"
        Me.removeButton.Size = New System.Drawing.Size(78, 30)
        Me.removeButton.TabIndex = 6
        Me.removeButton.Text = "Remove"
        Me.removeButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeButton.UseVisualStyleBackColor = True
        '
        'sortButton
        '
        Me.sortButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortButton.Image = CType(resources.GetObject("sortButton.Image"), System.Drawing.Image)
        Me.sortButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortButton.Location = New System.Drawing.Point(188, 462)
        Me.sortButton.Name = "sortButton"
        Me.sortButton.Size = New System.Drawing.Size(65, 30)
        Me.sortButton.TabIndex = 8
        Me.sortButton.Text = "Sort"
        Me.sortButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortButton.UseVisualStyleBackColor = True
        '
        'enterEditedButton
        '
        Me.enterEditedButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.enterEditedButton.Image = CType(resources.GetObject("enterEditedButton.Image"), System.Drawing.Image)
        Me.enterEditedButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.enterEditedButton.Location = New System.Drawing.Point(275, 407)
        Me.enterEditedButton.Name = "enterEditedButton"
        Me.enterEditedButton.Size = New System.Drawing.Size(62, 28)
        Me.enterEditedButton.TabIndex = 3
        Me.enterEditedButton.Text = "Enter"
        Me.enterEditedButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.enterEditedButton.UseVisualStyleBackColor = True
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(264, 462)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(72, 30)
        Me.saveButton.TabIndex = 9
        Me.saveButton.Text = "Save"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'numButton
        '
        Me.numButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numButton.Image = CType(resources.GetObject("numButton.Image"), System.Drawing.Image)
        Me.numButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.numButton.Location = New System.Drawing.Point(92, 462)
        Me.numButton.Name = "numButton"
        Me.numButton.Size = New System.Drawing.Size(83, 30)
        Me.numButton.TabIndex = 7
        Me.numButton.Text = "# in List"
        Me.numButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.numButton.UseVisualStyleBackColor = True
        '
        'editButton
        '
        Me.editButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editButton.Image = CType(resources.GetObject("editButton.Image"), System.Drawing.Image)
        Me.editButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.editButton.Location = New System.Drawing.Point(5, 407)
        Me.editButton.Name = "editButton"
        Me.editButton.Size = New System.Drawing.Size(66, 28)
        Me.editButton.TabIndex = 1
        Me.editButton.Text = "Edit"
        Me.editButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.editButton.UseVisualStyleBackColor = True
        '
        'addButton
        '
        Me.addButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.addButton.Image = CType(resources.GetObject("addButton.Image"), System.Drawing.Image)
        Me.addButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.addButton.Location = New System.Drawing.Point(5, 435)
        Me.addButton.Name = "addButton"
        Me.addButton.Size = New System.Drawing.Size(66, 24)
        Me.addButton.TabIndex = 4
        Me.addButton.Text = "Add"
        Me.addButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.addButton.UseVisualStyleBackColor = True
        '
        'mKeywordForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.moveButton)
        Me.Controls.Add(Me.removeButton)
        Me.Controls.Add(Me.sortButton)
        Me.Controls.Add(Me.enterEditedButton)
        Me.Controls.Add(Me.editedKeyword)
        Me.Controls.Add(Me.saveButton)
        Me.Controls.Add(Me.numButton)
        Me.Controls.Add(Me.editButton)
        Me.Controls.Add(Me.addButton)
        Me.Controls.Add(Me.newKeyword)
        Me.Controls.Add(Me.keywordList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.messageLabel)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "mKeywordForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Keyword"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents browseButton As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents eCandidateButton As System.Windows.Forms.Button
    Friend WithEvents candidateKeywordList As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents keywordList As System.Windows.Forms.ListBox
    Friend WithEvents addButton As System.Windows.Forms.Button
    Friend WithEvents editButton As System.Windows.Forms.Button
    Friend WithEvents numButton As System.Windows.Forms.Button
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents editedKeyword As System.Windows.Forms.TextBox
    Friend WithEvents enterEditedButton As System.Windows.Forms.Button
    Friend WithEvents sortButton As System.Windows.Forms.Button
    Friend WithEvents removeButton As System.Windows.Forms.Button
    Friend WithEvents examImportButton As System.Windows.Forms.Button
    Friend WithEvents newKeyword As System.Windows.Forms.TextBox
    Friend WithEvents importedKWList As System.Windows.Forms.ListBox
    Friend WithEvents moveButton As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents removeIKWButton As System.Windows.Forms.Button
    Friend WithEvents sortIKWButton As System.Windows.Forms.Button
    Friend WithEvents numIKWButton As System.Windows.Forms.Button
    Friend WithEvents kwfileName As System.Windows.Forms.TextBox
    Friend WithEvents removeCandButton As System.Windows.Forms.Button
    Friend WithEvents sortCandButton As System.Windows.Forms.Button
    Friend WithEvents numCandButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
