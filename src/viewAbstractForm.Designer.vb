<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewAbstractForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewAbstractForm))
        Me.abstractText = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.exitButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.fileNameText = New System.Windows.Forms.TextBox
        Me.classifierText = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'abstractText
        '
        Me.abstractText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.abstractText.Location = New System.Drawing.Point(15, 58)
        Me.abstractText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.abstractText.Multiline = True
        Me.abstractText.Name = "abstractText"
        Me.abstractText.ReadOnly = True
        Me.abstractText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.abstractText.Size = New System.Drawing.Size(317, 324)
        Me.abstractText.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(437, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Classification:"
        '
        'exitButton
        '
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(556, 353)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(91, 37)
        Me.exitButton.TabIndex = 3
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(12, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Abstract:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(12, -1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "File:"
        '
        'fileNameText
        '
        Me.fileNameText.Location = New System.Drawing.Point(50, 5)
        Me.fileNameText.Multiline = True
        Me.fileNameText.Name = "fileNameText"
        Me.fileNameText.ReadOnly = True
        Me.fileNameText.Size = New System.Drawing.Size(609, 31)
        Me.fileNameText.TabIndex = 6
        '
        'classifierText
        '
        Me.classifierText.BackColor = System.Drawing.Color.White
        Me.classifierText.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.classifierText.Location = New System.Drawing.Point(343, 64)
        Me.classifierText.Multiline = True
        Me.classifierText.Name = "classifierText"
        Me.classifierText.ReadOnly = True
        Me.classifierText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.classifierText.Size = New System.Drawing.Size(303, 289)
        Me.classifierText.TabIndex = 7
        '
        'viewAbstractForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 392)
        Me.Controls.Add(Me.classifierText)
        Me.Controls.Add(Me.fileNameText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.abstractText)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "viewAbstractForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "viewAbstractForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents abstractText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fileNameText As System.Windows.Forms.TextBox
    Friend WithEvents classifierText As System.Windows.Forms.TextBox
End Class
