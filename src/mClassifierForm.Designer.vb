<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mClassifierForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mClassifierForm))
        Me.backButton = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.typeEditCombo = New System.Windows.Forms.ComboBox
        Me.messageLabel = New System.Windows.Forms.Label
        Me.typeCombo = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.enterEditButton = New System.Windows.Forms.Button
        Me.classifierListHeader = New System.Windows.Forms.Label
        Me.editedValue = New System.Windows.Forms.TextBox
        Me.addValueButton = New System.Windows.Forms.Button
        Me.newValue = New System.Windows.Forms.TextBox
        Me.editValueButton = New System.Windows.Forms.Button
        Me.saveButton = New System.Windows.Forms.Button
        Me.classifierList = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.removeSavedButton = New System.Windows.Forms.Button
        Me.passwordLabel = New System.Windows.Forms.Label
        Me.passwordText = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.expandButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'backButton
        '
        Me.backButton.Image = CType(resources.GetObject("backButton.Image"), System.Drawing.Image)
        Me.backButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.backButton.Location = New System.Drawing.Point(636, 468)
        Me.backButton.Name = "backButton"
        Me.backButton.Size = New System.Drawing.Size(117, 35)
        Me.backButton.TabIndex = 5
        Me.backButton.Text = "Exit"
        Me.backButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.backButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(483, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Classifier Type:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(486, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Classifier Type:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "New Classifier:"
        '
        'typeEditCombo
        '
        Me.typeEditCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.typeEditCombo.Enabled = False
        Me.typeEditCombo.FormattingEnabled = True
        Me.typeEditCombo.Items.AddRange(New Object() {"--", "1 Single Selection", "2 Multiple Selection", "3 Numeric Description"})
        Me.typeEditCombo.Location = New System.Drawing.Point(439, 58)
        Me.typeEditCombo.Name = "typeEditCombo"
        Me.typeEditCombo.Size = New System.Drawing.Size(175, 23)
        Me.typeEditCombo.TabIndex = 3
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(7, 505)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(61, 16)
        Me.messageLabel.TabIndex = 20
        Me.messageLabel.Text = "Classifier"
        Me.messageLabel.Visible = False
        '
        'typeCombo
        '
        Me.typeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.typeCombo.FormattingEnabled = True
        Me.typeCombo.ItemHeight = 15
        Me.typeCombo.Items.AddRange(New Object() {"--", "1 Single Selection", "2 Multiple Selection", "3 Numeric Description"})
        Me.typeCombo.Location = New System.Drawing.Point(439, 116)
        Me.typeCombo.Name = "typeCombo"
        Me.typeCombo.Size = New System.Drawing.Size(175, 23)
        Me.typeCombo.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(139, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "(1b) Add New Classifier:"
        '
        'enterEditButton
        '
        Me.enterEditButton.Enabled = False
        Me.enterEditButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.enterEditButton.Image = CType(resources.GetObject("enterEditButton.Image"), System.Drawing.Image)
        Me.enterEditButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.enterEditButton.Location = New System.Drawing.Point(631, 55)
        Me.enterEditButton.Name = "enterEditButton"
        Me.enterEditButton.Size = New System.Drawing.Size(117, 31)
        Me.enterEditButton.TabIndex = 2
        Me.enterEditButton.Text = "Enter Edited"
        Me.enterEditButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.enterEditButton.UseVisualStyleBackColor = True
        '
        'classifierListHeader
        '
        Me.classifierListHeader.AutoSize = True
        Me.classifierListHeader.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.classifierListHeader.Location = New System.Drawing.Point(2, 26)
        Me.classifierListHeader.Name = "classifierListHeader"
        Me.classifierListHeader.Size = New System.Drawing.Size(344, 16)
        Me.classifierListHeader.TabIndex = 4
        Me.classifierListHeader.Text = "Classifier Name ...Display Order ... Type "
        '
        'editedValue
        '
        Me.editedValue.Location = New System.Drawing.Point(101, 57)
        Me.editedValue.Name = "editedValue"
        Me.editedValue.Size = New System.Drawing.Size(324, 22)
        Me.editedValue.TabIndex = 1
        '
        'addValueButton
        '
        Me.addValueButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.addValueButton.Image = CType(resources.GetObject("addValueButton.Image"), System.Drawing.Image)
        Me.addValueButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.addValueButton.Location = New System.Drawing.Point(631, 115)
        Me.addValueButton.Name = "addValueButton"
        Me.addValueButton.Size = New System.Drawing.Size(117, 28)
        Me.addValueButton.TabIndex = 1
        Me.addValueButton.Text = "Add New"
        Me.addValueButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.addValueButton.UseVisualStyleBackColor = True
        '
        'newValue
        '
        Me.newValue.Location = New System.Drawing.Point(101, 116)
        Me.newValue.Name = "newValue"
        Me.newValue.Size = New System.Drawing.Size(324, 22)
        Me.newValue.TabIndex = 0
        '
        'editValueButton
        '
        Me.editValueButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editValueButton.Image = CType(resources.GetObject("editValueButton.Image"), System.Drawing.Image)
        Me.editValueButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.editValueButton.Location = New System.Drawing.Point(7, 51)
        Me.editValueButton.Name = "editValueButton"
        Me.editValueButton.Size = New System.Drawing.Size(88, 32)
        Me.editValueButton.TabIndex = 0
        Me.editValueButton.Text = "Edit"
        Me.editValueButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.editValueButton.UseVisualStyleBackColor = True
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(253, 216)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(172, 35)
        Me.saveButton.TabIndex = 1
        Me.saveButton.Text = "Save Changes"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'classifierList
        '
        Me.classifierList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.classifierList.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.classifierList.FormattingEnabled = True
        Me.classifierList.ItemHeight = 16
        Me.classifierList.Location = New System.Drawing.Point(5, 45)
        Me.classifierList.Name = "classifierList"
        Me.classifierList.Size = New System.Drawing.Size(756, 148)
        Me.classifierList.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 19)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Modify Classifier(s):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(256, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "(1) Edit/Add Classifier/Change Display order:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.removeSavedButton)
        Me.Panel1.Controls.Add(Me.passwordLabel)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.passwordText)
        Me.Panel1.Controls.Add(Me.newValue)
        Me.Panel1.Controls.Add(Me.typeCombo)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.addValueButton)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.saveButton)
        Me.Panel1.Controls.Add(Me.editedValue)
        Me.Panel1.Controls.Add(Me.enterEditButton)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.typeEditCombo)
        Me.Panel1.Controls.Add(Me.editValueButton)
        Me.Panel1.Location = New System.Drawing.Point(5, 200)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(756, 258)
        Me.Panel1.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(436, 226)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(195, 15)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "(Current Selection will be cleared)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 163)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "(2) Remove Classifier"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(428, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(320, 15)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = " Use mouse drag and drop in above to change display order"
        '
        'removeSavedButton
        '
        Me.removeSavedButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeSavedButton.Image = CType(resources.GetObject("removeSavedButton.Image"), System.Drawing.Image)
        Me.removeSavedButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeSavedButton.Location = New System.Drawing.Point(253, 155)
        Me.removeSavedButton.Name = "removeSavedButton"
        Me.removeSavedButton.Size = New System.Drawing.Size(172, 35)
        Me.removeSavedButton.TabIndex = 0
        Me.removeSavedButton.Text = "Remove Classifier"
        Me.removeSavedButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeSavedButton.UseVisualStyleBackColor = True
        '
        'passwordLabel
        '
        Me.passwordLabel.AutoSize = True
        Me.passwordLabel.Location = New System.Drawing.Point(461, 163)
        Me.passwordLabel.Name = "passwordLabel"
        Me.passwordLabel.Size = New System.Drawing.Size(63, 15)
        Me.passwordLabel.TabIndex = 3
        Me.passwordLabel.Text = "Password:"
        '
        'passwordText
        '
        Me.passwordText.Location = New System.Drawing.Point(530, 160)
        Me.passwordText.Name = "passwordText"
        Me.passwordText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.passwordText.Size = New System.Drawing.Size(84, 22)
        Me.passwordText.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(197, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "(1a) Edit Above Selected Classifier:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 473)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(244, 15)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "(3) Expand Maximum Number of Classifiers"
        '
        'expandButton
        '
        Me.expandButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.expandButton.Image = CType(resources.GetObject("expandButton.Image"), System.Drawing.Image)
        Me.expandButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.expandButton.Location = New System.Drawing.Point(259, 468)
        Me.expandButton.Name = "expandButton"
        Me.expandButton.Size = New System.Drawing.Size(172, 35)
        Me.expandButton.TabIndex = 4
        Me.expandButton.Text = "Expand max."
        Me.expandButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.expandButton.UseVisualStyleBackColor = True
        '
        'mClassifierForm
        '
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(765, 530)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.expandButton)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.classifierList)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.backButton)
        Me.Controls.Add(Me.classifierListHeader)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "mClassifierForm"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents backButton As System.Windows.Forms.Button
    Friend WithEvents enterEditButton As System.Windows.Forms.Button
    Friend WithEvents classifierListHeader As System.Windows.Forms.Label
    Friend WithEvents editedValue As System.Windows.Forms.TextBox
    Friend WithEvents addValueButton As System.Windows.Forms.Button
    Friend WithEvents editValueButton As System.Windows.Forms.Button
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents classifierList As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents typeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents newValue As System.Windows.Forms.TextBox
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents typeEditCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents removeSavedButton As System.Windows.Forms.Button
    Friend WithEvents passwordLabel As System.Windows.Forms.Label
    Friend WithEvents passwordText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents expandButton As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
