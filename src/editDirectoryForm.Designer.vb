<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class editDirectoryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(editDirectoryForm))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.messageLabel = New System.Windows.Forms.Label()
        Me.acceptExitButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.IxnonorTreeView = New System.Windows.Forms.TreeView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.headLabel = New System.Windows.Forms.Label()
        Me.saveButton = New System.Windows.Forms.Button()
        Me.loginIDCombo = New System.Windows.Forms.ComboBox()
        Me.restrictedList = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.selectButton = New System.Windows.Forms.Button()
        Me.removeButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.clearButton = New System.Windows.Forms.Button()
        Me.updateButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(14, 500)
        Me.messageLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(54, 16)
        Me.messageLabel.TabIndex = 181
        Me.messageLabel.Text = "message"
        Me.messageLabel.Visible = False
        '
        'acceptExitButton
        '
        Me.acceptExitButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.acceptExitButton.Image = CType(resources.GetObject("acceptExitButton.Image"), System.Drawing.Image)
        Me.acceptExitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.acceptExitButton.Location = New System.Drawing.Point(680, 488)
        Me.acceptExitButton.Name = "acceptExitButton"
        Me.acceptExitButton.Size = New System.Drawing.Size(84, 36)
        Me.acceptExitButton.TabIndex = 13
        Me.acceptExitButton.Text = "Exit"
        Me.acceptExitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.acceptExitButton.UseVisualStyleBackColor = True
        '
        'IxnonorTreeView
        '
        Me.IxnonorTreeView.Location = New System.Drawing.Point(17, 138)
        Me.IxnonorTreeView.Name = "IxnonorTreeView"
        Me.IxnonorTreeView.Size = New System.Drawing.Size(362, 359)
        Me.IxnonorTreeView.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(7, 102)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(399, 30)
        Me.Label4.TabIndex = 204
        Me.Label4.Text = "Ixnonor File Directory:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All Files in this Directory can be accessed unless specified" & _
            " on the Right."
        '
        'headLabel
        '
        Me.headLabel.AutoSize = True
        Me.headLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headLabel.ForeColor = System.Drawing.Color.Navy
        Me.headLabel.Location = New System.Drawing.Point(6, 9)
        Me.headLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.headLabel.Name = "headLabel"
        Me.headLabel.Size = New System.Drawing.Size(163, 19)
        Me.headLabel.TabIndex = 208
        Me.headLabel.Text = "Specify Subdirectories:"
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(465, 488)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(175, 36)
        Me.saveButton.TabIndex = 210
        Me.saveButton.Text = "Save Changes"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'loginIDCombo
        '
        Me.loginIDCombo.FormattingEnabled = True
        Me.loginIDCombo.Location = New System.Drawing.Point(466, 109)
        Me.loginIDCombo.Name = "loginIDCombo"
        Me.loginIDCombo.Size = New System.Drawing.Size(298, 23)
        Me.loginIDCombo.TabIndex = 211
        '
        'restrictedList
        '
        Me.restrictedList.FormattingEnabled = True
        Me.restrictedList.HorizontalScrollbar = True
        Me.restrictedList.ItemHeight = 15
        Me.restrictedList.Location = New System.Drawing.Point(466, 138)
        Me.restrictedList.Name = "restrictedList"
        Me.restrictedList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.restrictedList.Size = New System.Drawing.Size(297, 304)
        Me.restrictedList.TabIndex = 212
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(422, 112)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 15)
        Me.Label1.TabIndex = 213
        Me.Label1.Text = "User:"
        '
        'selectButton
        '
        Me.selectButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectButton.Image = CType(resources.GetObject("selectButton.Image"), System.Drawing.Image)
        Me.selectButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.selectButton.Location = New System.Drawing.Point(385, 233)
        Me.selectButton.Name = "selectButton"
        Me.selectButton.Size = New System.Drawing.Size(74, 36)
        Me.selectButton.TabIndex = 214
        Me.selectButton.Text = "Select"
        Me.selectButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.selectButton.UseVisualStyleBackColor = True
        '
        'removeButton
        '
        Me.removeButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeButton.Image = CType(resources.GetObject("removeButton.Image"), System.Drawing.Image)
        Me.removeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeButton.Location = New System.Drawing.Point(464, 448)
        Me.removeButton.Name = "removeButton"
        Me.removeButton.Size = New System.Drawing.Size(72, 34)
        Me.removeButton.TabIndex = 215
        Me.removeButton.Text = "Remove"
        Me.removeButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(415, 57)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(354, 45)
        Me.Label2.TabIndex = 216
        Me.Label2.Text = "If the following is empty, all files under the Ixnonor File Direcotry " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "can be sea" & _
            "rched by the Selected User.  If specified below, Only " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "specified subdirectori" & _
            "es can be searched by the user."
        '
        'clearButton
        '
        Me.clearButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearButton.Image = CType(resources.GetObject("clearButton.Image"), System.Drawing.Image)
        Me.clearButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearButton.Location = New System.Drawing.Point(567, 448)
        Me.clearButton.Name = "clearButton"
        Me.clearButton.Size = New System.Drawing.Size(72, 34)
        Me.clearButton.TabIndex = 217
        Me.clearButton.Text = "Clear"
        Me.clearButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearButton.UseVisualStyleBackColor = True
        '
        'updateButton
        '
        Me.updateButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updateButton.Image = CType(resources.GetObject("updateButton.Image"), System.Drawing.Image)
        Me.updateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.updateButton.Location = New System.Drawing.Point(680, 448)
        Me.updateButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.updateButton.Name = "updateButton"
        Me.updateButton.Size = New System.Drawing.Size(84, 34)
        Me.updateButton.TabIndex = 218
        Me.updateButton.Text = "Update"
        Me.updateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.updateButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(207, 9)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(413, 30)
        Me.Label3.TabIndex = 219
        Me.Label3.Text = "To change the Ixnonor File Directory, see 'House Keeping 2: System Profile'." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The foll" & _
            "owing function sets restrictions for users."
        '
        'editDirectoryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(775, 530)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.updateButton)
        Me.Controls.Add(Me.clearButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.removeButton)
        Me.Controls.Add(Me.selectButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.restrictedList)
        Me.Controls.Add(Me.loginIDCombo)
        Me.Controls.Add(Me.saveButton)
        Me.Controls.Add(Me.headLabel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.IxnonorTreeView)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.acceptExitButton)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "editDirectoryForm"
        Me.Text = "importAllFilesForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents acceptExitButton As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents IxnonorTreeView As System.Windows.Forms.TreeView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents headLabel As System.Windows.Forms.Label
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents loginIDCombo As System.Windows.Forms.ComboBox
    Friend WithEvents restrictedList As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents selectButton As System.Windows.Forms.Button
    Friend WithEvents removeButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents clearButton As System.Windows.Forms.Button
    Friend WithEvents updateButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
