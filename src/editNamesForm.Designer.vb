<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class editNamesForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(editNamesForm))
        Me.headLabel = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.pathLabel = New System.Windows.Forms.Label
        Me.messageLabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.invalidCheck = New System.Windows.Forms.CheckBox
        Me.changeReportText = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.updateIxnonorButton = New System.Windows.Forms.Button
        Me.backButton = New System.Windows.Forms.Button
        Me.ExitButton = New System.Windows.Forms.Button
        Me.explorerButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.useDeletedCheck = New System.Windows.Forms.CheckBox
        Me.cancelSearchButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'headLabel
        '
        Me.headLabel.AutoSize = True
        Me.headLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headLabel.ForeColor = System.Drawing.Color.Navy
        Me.headLabel.Location = New System.Drawing.Point(11, 9)
        Me.headLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.headLabel.Name = "headLabel"
        Me.headLabel.Size = New System.Drawing.Size(493, 19)
        Me.headLabel.TabIndex = 133
        Me.headLabel.Text = "Copy, ReName, Move/Delete Ixnonor-Directory/File(s) && Update IXNONOR:"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'pathLabel
        '
        Me.pathLabel.AutoSize = True
        Me.pathLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pathLabel.ForeColor = System.Drawing.Color.Maroon
        Me.pathLabel.Location = New System.Drawing.Point(12, 54)
        Me.pathLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.pathLabel.Name = "pathLabel"
        Me.pathLabel.Size = New System.Drawing.Size(122, 15)
        Me.pathLabel.TabIndex = 192
        Me.pathLabel.Text = "Ixnonor File Directory:"
        '
        'messageLabel
        '
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(11, 467)
        Me.messageLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(673, 54)
        Me.messageLabel.TabIndex = 185
        Me.messageLabel.Text = "message"
        Me.messageLabel.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 215)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(322, 45)
        Me.Label1.TabIndex = 198
        Me.Label1.Text = "To Copy Directories/files, our suggestion is to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click ""Window Explorer"" two times." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "First Explorer Window as source, t" & _
            "he other as destination." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'invalidCheck
        '
        Me.invalidCheck.AutoSize = True
        Me.invalidCheck.Checked = True
        Me.invalidCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.invalidCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.invalidCheck.Location = New System.Drawing.Point(486, 218)
        Me.invalidCheck.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.invalidCheck.Name = "invalidCheck"
        Me.invalidCheck.Size = New System.Drawing.Size(171, 19)
        Me.invalidCheck.TabIndex = 3
        Me.invalidCheck.Text = "Remove Invalid File Names"
        Me.invalidCheck.UseVisualStyleBackColor = True
        '
        'changeReportText
        '
        Me.changeReportText.Location = New System.Drawing.Point(156, 277)
        Me.changeReportText.Multiline = True
        Me.changeReportText.Name = "changeReportText"
        Me.changeReportText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.changeReportText.Size = New System.Drawing.Size(607, 173)
        Me.changeReportText.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(30, 277)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 15)
        Me.Label2.TabIndex = 202
        Me.Label2.Text = "Changes Processed:"
        '
        'updateIxnonorButton
        '
        Me.updateIxnonorButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updateIxnonorButton.Image = CType(resources.GetObject("updateIxnonorButton.Image"), System.Drawing.Image)
        Me.updateIxnonorButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.updateIxnonorButton.Location = New System.Drawing.Point(470, 154)
        Me.updateIxnonorButton.Name = "updateIxnonorButton"
        Me.updateIxnonorButton.Size = New System.Drawing.Size(192, 50)
        Me.updateIxnonorButton.TabIndex = 2
        Me.updateIxnonorButton.Text = "Update IXNONOR"
        Me.updateIxnonorButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.updateIxnonorButton.UseVisualStyleBackColor = True
        '
        'backButton
        '
        Me.backButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.backButton.Image = CType(resources.GetObject("backButton.Image"), System.Drawing.Image)
        Me.backButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.backButton.Location = New System.Drawing.Point(33, 323)
        Me.backButton.Name = "backButton"
        Me.backButton.Size = New System.Drawing.Size(92, 44)
        Me.backButton.TabIndex = 154
        Me.backButton.Text = "View All"
        Me.backButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.backButton.UseVisualStyleBackColor = True
        Me.backButton.Visible = False
        '
        'ExitButton
        '
        Me.ExitButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.Image = CType(resources.GetObject("ExitButton.Image"), System.Drawing.Image)
        Me.ExitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExitButton.Location = New System.Drawing.Point(689, 467)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(74, 37)
        Me.ExitButton.TabIndex = 5
        Me.ExitButton.Text = "Exit "
        Me.ExitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'explorerButton
        '
        Me.explorerButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.explorerButton.Image = CType(resources.GetObject("explorerButton.Image"), System.Drawing.Image)
        Me.explorerButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.explorerButton.Location = New System.Drawing.Point(156, 154)
        Me.explorerButton.Name = "explorerButton"
        Me.explorerButton.Size = New System.Drawing.Size(192, 50)
        Me.explorerButton.TabIndex = 1
        Me.explorerButton.Text = "Goto IxnonorFiles " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with Window Explorer"
        Me.explorerButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.explorerButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(446, 95)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(302, 30)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "After changes in Abstract, Keywords or in file content," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click 'Update IXNONOR' to update the" & _
            " indexing. "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(12, 95)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(236, 45)
        Me.Label4.TabIndex = 204
        Me.Label4.Text = "To ReName, Move/Delete Directories/files" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click ""Window Explorer""." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "After the change, click ""Update IXNONOR"" "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(452, 136)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(217, 15)
        Me.Label5.TabIndex = 205
        Me.Label5.Text = "Note: current selection will be cleared."
        '
        'useDeletedCheck
        '
        Me.useDeletedCheck.AutoSize = True
        Me.useDeletedCheck.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.useDeletedCheck.Location = New System.Drawing.Point(486, 244)
        Me.useDeletedCheck.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.useDeletedCheck.Name = "useDeletedCheck"
        Me.useDeletedCheck.Size = New System.Drawing.Size(211, 19)
        Me.useDeletedCheck.TabIndex = 206
        Me.useDeletedCheck.Text = "Use Deleted File IDs for New Files"
        Me.useDeletedCheck.UseVisualStyleBackColor = True
        '
        'cancelSearchButton
        '
        Me.cancelSearchButton.Enabled = False
        Me.cancelSearchButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancelSearchButton.ForeColor = System.Drawing.Color.Maroon
        Me.cancelSearchButton.Image = CType(resources.GetObject("cancelSearchButton.Image"), System.Drawing.Image)
        Me.cancelSearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cancelSearchButton.Location = New System.Drawing.Point(689, 154)
        Me.cancelSearchButton.Name = "cancelSearchButton"
        Me.cancelSearchButton.Size = New System.Drawing.Size(74, 50)
        Me.cancelSearchButton.TabIndex = 207
        Me.cancelSearchButton.Text = "Cancel " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Update"
        Me.cancelSearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelSearchButton.UseVisualStyleBackColor = True
        '
        'editNamesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(775, 530)
        Me.Controls.Add(Me.cancelSearchButton)
        Me.Controls.Add(Me.useDeletedCheck)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.changeReportText)
        Me.Controls.Add(Me.invalidCheck)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.updateIxnonorButton)
        Me.Controls.Add(Me.backButton)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.headLabel)
        Me.Controls.Add(Me.explorerButton)
        Me.Controls.Add(Me.pathLabel)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "editNamesForm"
        Me.Text = "fixAbstractForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents headLabel As System.Windows.Forms.Label
    Friend WithEvents backButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents updateIxnonorButton As System.Windows.Forms.Button
    Friend WithEvents pathLabel As System.Windows.Forms.Label
    Friend WithEvents explorerButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents invalidCheck As System.Windows.Forms.CheckBox
    Friend WithEvents changeReportText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents useDeletedCheck As System.Windows.Forms.CheckBox
    Friend WithEvents cancelSearchButton As System.Windows.Forms.Button
End Class
