<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mClassifierVForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mClassifierVForm))
        Me.backButton = New System.Windows.Forms.Button
        Me.editButton = New System.Windows.Forms.Button
        Me.tableCombo = New System.Windows.Forms.ComboBox
        Me.messageLabel = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.newValue = New System.Windows.Forms.TextBox
        Me.saveButton = New System.Windows.Forms.Button
        Me.addValueButton = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.enterEditButton = New System.Windows.Forms.Button
        Me.editedValue = New System.Windows.Forms.TextBox
        Me.editValueButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.orderButton = New System.Windows.Forms.Button
        Me.valueList = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.passwordText = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.removeSavedButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'backButton
        '
        Me.backButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.backButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.backButton.Image = CType(resources.GetObject("backButton.Image"), System.Drawing.Image)
        Me.backButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.backButton.Location = New System.Drawing.Point(615, 487)
        Me.backButton.Name = "backButton"
        Me.backButton.Size = New System.Drawing.Size(126, 32)
        Me.backButton.TabIndex = 10
        Me.backButton.Text = "Exit"
        Me.backButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.backButton.UseVisualStyleBackColor = False
        '
        'editButton
        '
        Me.editButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editButton.Image = CType(resources.GetObject("editButton.Image"), System.Drawing.Image)
        Me.editButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.editButton.Location = New System.Drawing.Point(336, 3)
        Me.editButton.Name = "editButton"
        Me.editButton.Size = New System.Drawing.Size(202, 38)
        Me.editButton.TabIndex = 0
        Me.editButton.Text = "Edit Values of the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Classifier     >>"
        Me.editButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.editButton.UseVisualStyleBackColor = True
        '
        'tableCombo
        '
        Me.tableCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tableCombo.FormattingEnabled = True
        Me.tableCombo.Location = New System.Drawing.Point(553, 12)
        Me.tableCombo.Name = "tableCombo"
        Me.tableCombo.Size = New System.Drawing.Size(202, 23)
        Me.tableCombo.TabIndex = 1
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(17, 505)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(47, 16)
        Me.messageLabel.TabIndex = 12
        Me.messageLabel.Text = "Label1"
        Me.messageLabel.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.passwordText)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.removeSavedButton)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.newValue)
        Me.Panel1.Controls.Add(Me.saveButton)
        Me.Panel1.Controls.Add(Me.addValueButton)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.enterEditButton)
        Me.Panel1.Controls.Add(Me.editedValue)
        Me.Panel1.Controls.Add(Me.editValueButton)
        Me.Panel1.Location = New System.Drawing.Point(13, 226)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(743, 255)
        Me.Panel1.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(533, 213)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(195, 15)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "(Current Selection will be cleared)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(290, 15)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "(1) Edit/Add Classifier Value/Change Display order:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(411, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(320, 15)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = " Use mouse drag and drop in above to change display order"
        '
        'newValue
        '
        Me.newValue.Location = New System.Drawing.Point(241, 98)
        Me.newValue.Name = "newValue"
        Me.newValue.Size = New System.Drawing.Size(325, 22)
        Me.newValue.TabIndex = 0
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(241, 204)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(258, 32)
        Me.saveButton.TabIndex = 1
        Me.saveButton.Text = "Save Changes"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'addValueButton
        '
        Me.addValueButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.addValueButton.Image = CType(resources.GetObject("addValueButton.Image"), System.Drawing.Image)
        Me.addValueButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.addValueButton.Location = New System.Drawing.Point(602, 98)
        Me.addValueButton.Name = "addValueButton"
        Me.addValueButton.Size = New System.Drawing.Size(126, 32)
        Me.addValueButton.TabIndex = 1
        Me.addValueButton.Text = "Add New"
        Me.addValueButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.addValueButton.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(26, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 15)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "(1b) New Classifier Value:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(26, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(148, 15)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "(1a) Edit Classifier Value:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(117, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 15)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Add New Value:"
        '
        'enterEditButton
        '
        Me.enterEditButton.Enabled = False
        Me.enterEditButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.enterEditButton.Image = CType(resources.GetObject("enterEditButton.Image"), System.Drawing.Image)
        Me.enterEditButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.enterEditButton.Location = New System.Drawing.Point(602, 47)
        Me.enterEditButton.Name = "enterEditButton"
        Me.enterEditButton.Size = New System.Drawing.Size(126, 32)
        Me.enterEditButton.TabIndex = 3
        Me.enterEditButton.Text = "Enter"
        Me.enterEditButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.enterEditButton.UseVisualStyleBackColor = True
        '
        'editedValue
        '
        Me.editedValue.Location = New System.Drawing.Point(241, 53)
        Me.editedValue.Name = "editedValue"
        Me.editedValue.Size = New System.Drawing.Size(325, 22)
        Me.editedValue.TabIndex = 1
        '
        'editValueButton
        '
        Me.editValueButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editValueButton.Image = CType(resources.GetObject("editValueButton.Image"), System.Drawing.Image)
        Me.editValueButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.editValueButton.Location = New System.Drawing.Point(120, 47)
        Me.editValueButton.Name = "editValueButton"
        Me.editValueButton.Size = New System.Drawing.Size(88, 32)
        Me.editValueButton.TabIndex = 0
        Me.editValueButton.Text = "Edit"
        Me.editValueButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.editValueButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(17, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(504, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Classifier Value.................[Display Order]  [Suppressed]"
        '
        'orderButton
        '
        Me.orderButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.orderButton.Image = CType(resources.GetObject("orderButton.Image"), System.Drawing.Image)
        Me.orderButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.orderButton.Location = New System.Drawing.Point(618, 190)
        Me.orderButton.Name = "orderButton"
        Me.orderButton.Size = New System.Drawing.Size(126, 32)
        Me.orderButton.TabIndex = 4
        Me.orderButton.Text = "Order by System"
        Me.orderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.orderButton.UseVisualStyleBackColor = True
        '
        'valueList
        '
        Me.valueList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.valueList.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.valueList.FormattingEnabled = True
        Me.valueList.ItemHeight = 16
        Me.valueList.Location = New System.Drawing.Point(12, 68)
        Me.valueList.Name = "valueList"
        Me.valueList.Size = New System.Drawing.Size(743, 116)
        Me.valueList.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 19)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Modify Classifier Value(s):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(599, 154)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 15)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Password:"
        '
        'passwordText
        '
        Me.passwordText.Location = New System.Drawing.Point(671, 151)
        Me.passwordText.Name = "passwordText"
        Me.passwordText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.passwordText.Size = New System.Drawing.Size(57, 22)
        Me.passwordText.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(159, 15)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "(2) Remove Classifier Value"
        '
        'removeSavedButton
        '
        Me.removeSavedButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeSavedButton.Image = CType(resources.GetObject("removeSavedButton.Image"), System.Drawing.Image)
        Me.removeSavedButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeSavedButton.Location = New System.Drawing.Point(241, 141)
        Me.removeSavedButton.Name = "removeSavedButton"
        Me.removeSavedButton.Size = New System.Drawing.Size(258, 32)
        Me.removeSavedButton.TabIndex = 8
        Me.removeSavedButton.Text = "Remove Classifier value"
        Me.removeSavedButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeSavedButton.UseVisualStyleBackColor = True
        '
        'mClassifierVForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.backButton)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.orderButton)
        Me.Controls.Add(Me.tableCombo)
        Me.Controls.Add(Me.editButton)
        Me.Controls.Add(Me.valueList)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "mClassifierVForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Maintain Classifiers"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents backButton As System.Windows.Forms.Button
    Friend WithEvents editButton As System.Windows.Forms.Button
    Friend WithEvents tableCombo As System.Windows.Forms.ComboBox
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents valueList As System.Windows.Forms.ListBox
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents editValueButton As System.Windows.Forms.Button
    Friend WithEvents editedValue As System.Windows.Forms.TextBox
    Friend WithEvents addValueButton As System.Windows.Forms.Button
    Friend WithEvents newValue As System.Windows.Forms.TextBox
    Friend WithEvents orderButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents enterEditButton As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents removeSavedButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents passwordText As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
