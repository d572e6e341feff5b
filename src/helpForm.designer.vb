<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class helpForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents keyword As System.Windows.Forms.TextBox
    Friend WithEvents keywordList As System.Windows.Forms.ListBox
    Friend WithEvents relatedLabel As System.Windows.Forms.Label
    Friend WithEvents relatedPagesCombo As System.Windows.Forms.ComboBox
    Friend WithEvents bottomButton As System.Windows.Forms.Button
    Friend WithEvents nextButton As System.Windows.Forms.Button
    Friend WithEvents previousButton As System.Windows.Forms.Button
    Friend WithEvents topButton As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents message As System.Windows.Forms.Label
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(helpForm))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.relatedLabel = New System.Windows.Forms.Label()
        Me.relatedPagesCombo = New System.Windows.Forms.ComboBox()
        Me.keyword = New System.Windows.Forms.TextBox()
        Me.keywordList = New System.Windows.Forms.ListBox()
        Me.bottomButton = New System.Windows.Forms.Button()
        Me.nextButton = New System.Windows.Forms.Button()
        Me.previousButton = New System.Windows.Forms.Button()
        Me.topButton = New System.Windows.Forms.Button()
        Me.exitButton = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(680, 457)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TreeView1)
        Me.TabPage1.Controls.Add(Me.WebBrowser1)
        Me.TabPage1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(672, 429)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "User Manual"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.Location = New System.Drawing.Point(6, 8)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(147, 415)
        Me.TreeView1.TabIndex = 7
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(159, 8)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(504, 415)
        Me.WebBrowser1.TabIndex = 6
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.WebBrowser2)
        Me.TabPage2.Controls.Add(Me.relatedLabel)
        Me.TabPage2.Controls.Add(Me.relatedPagesCombo)
        Me.TabPage2.Controls.Add(Me.keyword)
        Me.TabPage2.Controls.Add(Me.keywordList)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(672, 429)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Index Search"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Location = New System.Drawing.Point(140, 6)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(522, 388)
        Me.WebBrowser2.TabIndex = 6
        '
        'relatedLabel
        '
        Me.relatedLabel.AutoSize = True
        Me.relatedLabel.Location = New System.Drawing.Point(244, 404)
        Me.relatedLabel.Name = "relatedLabel"
        Me.relatedLabel.Size = New System.Drawing.Size(209, 15)
        Me.relatedLabel.TabIndex = 5
        Me.relatedLabel.Text = "Sections indexed with Same Keyword:"
        '
        'relatedPagesCombo
        '
        Me.relatedPagesCombo.FormattingEnabled = True
        Me.relatedPagesCombo.Items.AddRange(New Object() {"--"})
        Me.relatedPagesCombo.Location = New System.Drawing.Point(493, 400)
        Me.relatedPagesCombo.Name = "relatedPagesCombo"
        Me.relatedPagesCombo.Size = New System.Drawing.Size(169, 23)
        Me.relatedPagesCombo.TabIndex = 4
        '
        'keyword
        '
        Me.keyword.Location = New System.Drawing.Point(6, 6)
        Me.keyword.Name = "keyword"
        Me.keyword.Size = New System.Drawing.Size(128, 22)
        Me.keyword.TabIndex = 2
        '
        'keywordList
        '
        Me.keywordList.FormattingEnabled = True
        Me.keywordList.ItemHeight = 15
        Me.keywordList.Location = New System.Drawing.Point(6, 34)
        Me.keywordList.Name = "keywordList"
        Me.keywordList.Size = New System.Drawing.Size(128, 379)
        Me.keywordList.TabIndex = 1
        '
        'bottomButton
        '
        Me.bottomButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bottomButton.Image = CType(resources.GetObject("bottomButton.Image"), System.Drawing.Image)
        Me.bottomButton.Location = New System.Drawing.Point(178, 4)
        Me.bottomButton.Name = "bottomButton"
        Me.bottomButton.Size = New System.Drawing.Size(49, 24)
        Me.bottomButton.TabIndex = 5
        Me.bottomButton.Text = ">|"
        Me.bottomButton.UseVisualStyleBackColor = True
        '
        'nextButton
        '
        Me.nextButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nextButton.Image = CType(resources.GetObject("nextButton.Image"), System.Drawing.Image)
        Me.nextButton.Location = New System.Drawing.Point(121, 4)
        Me.nextButton.Name = "nextButton"
        Me.nextButton.Size = New System.Drawing.Size(49, 24)
        Me.nextButton.TabIndex = 4
        Me.nextButton.Text = ">"
        Me.nextButton.UseVisualStyleBackColor = True
        '
        'previousButton
        '
        Me.previousButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.previousButton.Image = CType(resources.GetObject("previousButton.Image"), System.Drawing.Image)
        Me.previousButton.Location = New System.Drawing.Point(64, 4)
        Me.previousButton.Name = "previousButton"
        Me.previousButton.Size = New System.Drawing.Size(49, 24)
        Me.previousButton.TabIndex = 3
        Me.previousButton.Text = "<"
        Me.previousButton.UseVisualStyleBackColor = True
        '
        'topButton
        '
        Me.topButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.topButton.Image = CType(resources.GetObject("topButton.Image"), System.Drawing.Image)
        Me.topButton.Location = New System.Drawing.Point(8, 4)
        Me.topButton.Name = "topButton"
        Me.topButton.Size = New System.Drawing.Size(49, 24)
        Me.topButton.TabIndex = 2
        Me.topButton.Text = "|<"
        Me.topButton.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.Image = CType(resources.GetObject("exitButton.Image"), System.Drawing.Image)
        Me.exitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.exitButton.Location = New System.Drawing.Point(576, 469)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.Size = New System.Drawing.Size(98, 30)
        Me.exitButton.TabIndex = 1
        Me.exitButton.Text = "Exit"
        Me.exitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.bottomButton)
        Me.Panel1.Controls.Add(Me.topButton)
        Me.Panel1.Controls.Add(Me.previousButton)
        Me.Panel1.Controls.Add(Me.nextButton)
        Me.Panel1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(156, 465)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(233, 33)
        Me.Panel1.TabIndex = 6
        '
        'helpForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(690, 499)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.exitButton)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "helpForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Help & User Manual"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
