<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class freeWordsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(freeWordsForm))
        Me.freeWordsList = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.quit = New System.Windows.Forms.Button
        Me.exitButton = New System.Windows.Forms.Button
        Me.sortButton = New System.Windows.Forms.Button
        Me.clearButton = New System.Windows.Forms.Button
        Me.removeButton = New System.Windows.Forms.Button
        Me.saveButton = New System.Windows.Forms.Button
        Me.retrieveButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'freeWordsList
        '
        Me.freeWordsList.FormattingEnabled = True
        Me.freeWordsList.HorizontalScrollbar = True
        Me.freeWordsList.ItemHeight = 15
        Me.freeWordsList.Location = New System.Drawing.Point(10, 38)
        Me.freeWordsList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.freeWordsList.Name = "freeWordsList"
        Me.freeWordsList.Size = New System.Drawing.Size(492, 424)
        Me.freeWordsList.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Previous 50 Free wrods:"
        '
        'quit
        '
        Me.quit.Image = CType(resources.GetObject("quit.Image"), System.Drawing.Image)
        Me.quit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.quit.Location = New System.Drawing.Point(4, 470)
        Me.quit.Name = "quit"
        Me.quit.Size = New System.Drawing.Size(57, 34)
        Me.quit.TabIndex = 3
        Me.quit.Text = "Exit"
        Me.quit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.quit.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(398, 470)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(106, 34)
        Me.exitButton.TabIndex = 2
        Me.exitButton.Text = "Select && Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'sortButton
        '
        Me.sortButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortButton.Image = CType(resources.GetObject("sortButton.Image"), System.Drawing.Image)
        Me.sortButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sortButton.Location = New System.Drawing.Point(338, 470)
        Me.sortButton.Name = "sortButton"
        Me.sortButton.Size = New System.Drawing.Size(56, 34)
        Me.sortButton.TabIndex = 7
        Me.sortButton.Text = "Sort"
        Me.sortButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.sortButton.UseVisualStyleBackColor = True
        '
        'clearButton
        '
        Me.clearButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearButton.Image = CType(resources.GetObject("clearButton.Image"), System.Drawing.Image)
        Me.clearButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clearButton.Location = New System.Drawing.Point(136, 470)
        Me.clearButton.Name = "clearButton"
        Me.clearButton.Size = New System.Drawing.Size(59, 34)
        Me.clearButton.TabIndex = 8
        Me.clearButton.Text = "Clear"
        Me.clearButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.clearButton.UseVisualStyleBackColor = True
        '
        'removeButton
        '
        Me.removeButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.removeButton.ForeColor = System.Drawing.Color.Navy
        Me.removeButton.Image = CType(resources.GetObject("removeButton.Image"), System.Drawing.Image)
        Me.removeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.removeButton.Location = New System.Drawing.Point(65, 470)
        Me.removeButton.Name = "removeButton"
        Me.removeButton.Size = New System.Drawing.Size(66, 34)
        Me.removeButton.TabIndex = 9
        Me.removeButton.Text = "Remove"
        Me.removeButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.removeButton.UseVisualStyleBackColor = True
        '
        'saveButton
        '
        Me.saveButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveButton.ForeColor = System.Drawing.Color.Navy
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.saveButton.Location = New System.Drawing.Point(277, 470)
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(57, 34)
        Me.saveButton.TabIndex = 11
        Me.saveButton.Text = "Save"
        Me.saveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.saveButton.UseVisualStyleBackColor = True
        '
        'retrieveButton
        '
        Me.retrieveButton.Image = CType(resources.GetObject("retrieveButton.Image"), System.Drawing.Image)
        Me.retrieveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.retrieveButton.Location = New System.Drawing.Point(199, 470)
        Me.retrieveButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.retrieveButton.Name = "retrieveButton"
        Me.retrieveButton.Size = New System.Drawing.Size(74, 34)
        Me.retrieveButton.TabIndex = 12
        Me.retrieveButton.Text = "Retrieve"
        Me.retrieveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.retrieveButton.UseVisualStyleBackColor = True
        '
        'freeWordsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(507, 516)
        Me.Controls.Add(Me.retrieveButton)
        Me.Controls.Add(Me.saveButton)
        Me.Controls.Add(Me.removeButton)
        Me.Controls.Add(Me.clearButton)
        Me.Controls.Add(Me.sortButton)
        Me.Controls.Add(Me.quit)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.freeWordsList)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "freeWordsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Previous Free Words"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents freeWordsList As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents quit As System.Windows.Forms.Button
    Friend WithEvents sortButton As System.Windows.Forms.Button
    Friend WithEvents clearButton As System.Windows.Forms.Button
    Friend WithEvents removeButton As System.Windows.Forms.Button
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents retrieveButton As System.Windows.Forms.Button
End Class
