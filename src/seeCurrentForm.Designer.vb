<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class seeCurrentForm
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.displayCombo = New System.Windows.Forms.ComboBox
        Me.currentFiles = New System.Windows.Forms.ListBox
        Me.messageLabel = New System.Windows.Forms.Label
        Me.retrieveButton = New System.Windows.Forms.Button
        Me.saveButton = New System.Windows.Forms.Button
        Me.numButton = New System.Windows.Forms.Button
        Me.clearButton = New System.Windows.Forms.Button
        Me.removeButton = New System.Windows.Forms.Button
        Me.sortButton = New System.Windows.Forms.Button
        Me.viewButton = New System.Windows.Forms.Button
        Me.backButton = New System.Windows.Forms.Button
        Me.exitButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'headLabel
        '
        Me.headLabel.AutoSize = True
        Me.headLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headLabel.ForeColor = System.Drawing.Color.Navy
        Me.headLabel.Location = New System.Drawing.Point(12, 7)
        Me.headLabel.Name = "headLabel"
        Me.headLabel.Size = New System.Drawing.Size(156, 19)
        Me.headLabel.TabIndex = 20
        Me.headLabel.Text = "View Searched Files:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(458, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 15)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Display Format:"
        '
        'displayCombo
        '
        Me.displayCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.displayCombo.FormattingEnabled = True
        Me.displayCombo.Items.AddRange(New Object() {"Display File Name", "Display Full Name", "Display ID & File Name", "Display ID & Full Name", "Display Full Name & File Info"})
        Me.displayCombo.Location = New System.Drawing.Point(568, 7)
        Me.displayCombo.Name = "displayCombo"
        Me.displayCombo.Size = New System.Drawing.Size(197, 23)
        Me.displayCombo.TabIndex = 10
        '
        'currentFiles
        '
        Me.currentFiles.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.currentFiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.currentFiles.FormattingEnabled = True
        Me.currentFiles.HorizontalScrollbar = True
        Me.currentFiles.ItemHeight = 15
        Me.currentFiles.Location = New System.Drawing.Point(10, 35)
        Me.currentFiles.Name = "currentFiles"
        Me.currentFiles.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.currentFiles.Size = New System.Drawing.Size(755, 409)
        Me.currentFiles.TabIndex = 0
        '
        'messageLabel
        '
        Me.messageLabel.AutoSize = True
        Me.messageLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.messageLabel.ForeColor = System.Drawing.Color.Maroon
        Me.messageLabel.Location = New System.Drawing.Point(10, 452)
        Me.messageLabel.Name = "messageLabel"
        Me.messageLabel.Size = New System.Drawing.Size(40, 16)
        Me.messageLabel.TabIndex = 22
        Me.messageLabel.Text = "Label"
        Me.messageLabel.Visible = False
        '
        'retrieveButton
        '
        Me.retrieveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.retrieveButton.ForeColor = System.Drawing.Color.Navy
        Me.retrieveButton.Location = New System.Drawing.Point(10, 482)
        Me.retrieveButton.Name = "retrieveButton"
        Me.retrieveButton.Size = New System.Drawing.Size(81, 30)
        Me.retrieveButton.TabIndex = 1
        Me.retrieveButton.Text = "Retrieve"
        Me.retrieveButton.UseVisualStyleBackColor = True
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.ForeColor = System.Drawing.Color.Navy
        Me.saveButton.Location = New System.Drawing.Point(95, 482)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(81, 30)
        Me.saveButton.TabIndex = 2
        Me.saveButton.Text = "Save"
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'numButton
        '
        Me.numButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numButton.ForeColor = System.Drawing.Color.Navy
        Me.numButton.Location = New System.Drawing.Point(180, 482)
        Me.numButton.Name = "numButton"
        Me.numButton.Size = New System.Drawing.Size(70, 30)
        Me.numButton.TabIndex = 3
        Me.numButton.Text = "# Files"
        Me.numButton.UseVisualStyleBackColor = True
        '
        'clearButton
        '
        Me.clearButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearButton.ForeColor = System.Drawing.Color.Navy
        Me.clearButton.Location = New System.Drawing.Point(254, 482)
        Me.clearButton.Name = "clearButton"
        Me.clearButton.Size = New System.Drawing.Size(70, 30)
        Me.clearButton.TabIndex = 4
        Me.clearButton.Text = "Clear"
        Me.clearButton.UseVisualStyleBackColor = True
        '
        'removeButton
        '
        Me.removeButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeButton.ForeColor = System.Drawing.Color.Navy
        Me.removeButton.Location = New System.Drawing.Point(328, 482)
        Me.removeButton.Name = "removeButton"
        Me.removeButton.Size = New System.Drawing.Size(70, 30)
        Me.removeButton.TabIndex = 5
        Me.removeButton.Text = "Remove"
        Me.removeButton.UseVisualStyleBackColor = True
        '
        'sortButton
        '
        Me.sortButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortButton.ForeColor = System.Drawing.Color.Navy
        Me.sortButton.Location = New System.Drawing.Point(402, 482)
        Me.sortButton.Name = "sortButton"
        Me.sortButton.Size = New System.Drawing.Size(70, 30)
        Me.sortButton.TabIndex = 6
        Me.sortButton.Text = "Sort"
        Me.sortButton.UseVisualStyleBackColor = True
        '
        'viewButton
        '
        Me.viewButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewButton.ForeColor = System.Drawing.Color.Navy
        Me.viewButton.Location = New System.Drawing.Point(476, 482)
        Me.viewButton.Name = "viewButton"
        Me.viewButton.Size = New System.Drawing.Size(70, 30)
        Me.viewButton.TabIndex = 7
        Me.viewButton.Text = "View"
        Me.viewButton.UseVisualStyleBackColor = True
        '
        'backButton
        '
        Me.backButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.backButton.ForeColor = System.Drawing.Color.Navy
        Me.backButton.Location = New System.Drawing.Point(610, 476)
        Me.backButton.Name = "backButton"
        Me.backButton.Size = New System.Drawing.Size(75, 42)
        Me.backButton.TabIndex = 8
        Me.backButton.Text = "Back"
        Me.backButton.UseVisualStyleBackColor = True
        Me.backButton.Visible = False
        '
        'exitButton
        '
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.ForeColor = System.Drawing.Color.Navy
        Me.exitButton.Location = New System.Drawing.Point(690, 476)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(75, 42)
        Me.exitButton.TabIndex = 9
        Me.exitButton.Text = "Exit"
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'seeCurrentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(770, 530)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.backButton)
        Me.Controls.Add(Me.viewButton)
        Me.Controls.Add(Me.sortButton)
        Me.Controls.Add(Me.removeButton)
        Me.Controls.Add(Me.clearButton)
        Me.Controls.Add(Me.numButton)
        Me.Controls.Add(Me.saveButton)
        Me.Controls.Add(Me.retrieveButton)
        Me.Controls.Add(Me.messageLabel)
        Me.Controls.Add(Me.currentFiles)
        Me.Controls.Add(Me.displayCombo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.headLabel)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "seeCurrentForm"
        Me.Text = "View Searched Files"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents headLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents displayCombo As System.Windows.Forms.ComboBox
    Friend WithEvents currentFiles As System.Windows.Forms.ListBox
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents retrieveButton As System.Windows.Forms.Button
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents numButton As System.Windows.Forms.Button
    Friend WithEvents clearButton As System.Windows.Forms.Button
    Friend WithEvents removeButton As System.Windows.Forms.Button
    Friend WithEvents sortButton As System.Windows.Forms.Button
    Friend WithEvents viewButton As System.Windows.Forms.Button
    Friend WithEvents backButton As System.Windows.Forms.Button
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
