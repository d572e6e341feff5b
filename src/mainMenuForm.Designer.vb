<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainMenuForm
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
        Me.myComputerPanel = New System.Windows.Forms.Panel
        Me.myComputerLabel = New System.Windows.Forms.Label
        Me.searchMyComputerButton = New System.Windows.Forms.Button
        Me.viewSelectedButton = New System.Windows.Forms.Button
        Me.searchPanel = New System.Windows.Forms.Panel
        Me.searchLabel = New System.Windows.Forms.Label
        Me.generalSearchButton = New System.Windows.Forms.Button
        Me.classifierSearchButton = New System.Windows.Forms.Button
        Me.contentSearchButton = New System.Windows.Forms.Button
        Me.nestedSearchButton = New System.Windows.Forms.Button
        Me.viewSearchedButton = New System.Windows.Forms.Button
        Me.indexPanel = New System.Windows.Forms.Panel
        Me.indexLabel = New System.Windows.Forms.Label
        Me.updateIxnonorButton = New System.Windows.Forms.Button
        Me.classificationButton = New System.Windows.Forms.Button
        Me.abstractButton = New System.Windows.Forms.Button
        Me.keywordsButton = New System.Windows.Forms.Button
        Me.candKeywordsButton = New System.Windows.Forms.Button
        Me.maintainPanel = New System.Windows.Forms.Panel
        Me.maintainLabel = New System.Windows.Forms.Label
        Me.troubleShootButton = New System.Windows.Forms.Button
        Me.classifiersButton = New System.Windows.Forms.Button
        Me.classifierValuesButton = New System.Windows.Forms.Button
        Me.usersButton = New System.Windows.Forms.Button
        Me.directoriesButton = New System.Windows.Forms.Button
        Me.houseKeep1Button = New System.Windows.Forms.Button
        Me.houseKeep2Button = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.myComputerPanel.SuspendLayout()
        Me.searchPanel.SuspendLayout()
        Me.indexPanel.SuspendLayout()
        Me.maintainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'headLabel
        '
        Me.headLabel.AutoSize = True
        Me.headLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headLabel.ForeColor = System.Drawing.Color.Navy
        Me.headLabel.Location = New System.Drawing.Point(16, 12)
        Me.headLabel.Name = "headLabel"
        Me.headLabel.Size = New System.Drawing.Size(180, 19)
        Me.headLabel.TabIndex = 0
        Me.headLabel.Text = "Ixnonor Main Menu"
        '
        'myComputerPanel
        '
        Me.myComputerPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.myComputerPanel.Controls.Add(Me.myComputerLabel)
        Me.myComputerPanel.Controls.Add(Me.searchMyComputerButton)
        Me.myComputerPanel.Controls.Add(Me.viewSelectedButton)
        Me.myComputerPanel.Location = New System.Drawing.Point(20, 50)
        Me.myComputerPanel.Name = "myComputerPanel"
        Me.myComputerPanel.Size = New System.Drawing.Size(360, 220)
        Me.myComputerPanel.TabIndex = 0
        '
        'myComputerLabel
        '
        Me.myComputerLabel.AutoSize = True
        Me.myComputerLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.myComputerLabel.ForeColor = System.Drawing.Color.Navy
        Me.myComputerLabel.Location = New System.Drawing.Point(10, 8)
        Me.myComputerLabel.Name = "myComputerLabel"
        Me.myComputerLabel.Size = New System.Drawing.Size(150, 19)
        Me.myComputerLabel.TabIndex = 0
        Me.myComputerLabel.Text = "My Computer"
        '
        'searchMyComputerButton
        '
        Me.searchMyComputerButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.searchMyComputerButton.ForeColor = System.Drawing.Color.Navy
        Me.searchMyComputerButton.Location = New System.Drawing.Point(10, 36)
        Me.searchMyComputerButton.Name = "searchMyComputerButton"
        Me.searchMyComputerButton.Size = New System.Drawing.Size(330, 30)
        Me.searchMyComputerButton.TabIndex = 1
        Me.searchMyComputerButton.Text = "Search My Computer"
        Me.searchMyComputerButton.UseVisualStyleBackColor = True
        '
        'viewSelectedButton
        '
        Me.viewSelectedButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewSelectedButton.ForeColor = System.Drawing.Color.Navy
        Me.viewSelectedButton.Location = New System.Drawing.Point(10, 70)
        Me.viewSelectedButton.Name = "viewSelectedButton"
        Me.viewSelectedButton.Size = New System.Drawing.Size(330, 30)
        Me.viewSelectedButton.TabIndex = 2
        Me.viewSelectedButton.Text = "View Selected Files"
        Me.viewSelectedButton.UseVisualStyleBackColor = True
        '
        'searchPanel
        '
        Me.searchPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.searchPanel.Controls.Add(Me.searchLabel)
        Me.searchPanel.Controls.Add(Me.generalSearchButton)
        Me.searchPanel.Controls.Add(Me.classifierSearchButton)
        Me.searchPanel.Controls.Add(Me.contentSearchButton)
        Me.searchPanel.Controls.Add(Me.nestedSearchButton)
        Me.searchPanel.Controls.Add(Me.viewSearchedButton)
        Me.searchPanel.Location = New System.Drawing.Point(400, 50)
        Me.searchPanel.Name = "searchPanel"
        Me.searchPanel.Size = New System.Drawing.Size(360, 220)
        Me.searchPanel.TabIndex = 1
        '
        'searchLabel
        '
        Me.searchLabel.AutoSize = True
        Me.searchLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.searchLabel.ForeColor = System.Drawing.Color.Navy
        Me.searchLabel.Location = New System.Drawing.Point(10, 8)
        Me.searchLabel.Name = "searchLabel"
        Me.searchLabel.Size = New System.Drawing.Size(150, 19)
        Me.searchLabel.TabIndex = 0
        Me.searchLabel.Text = "Ixnonor Search"
        '
        'generalSearchButton
        '
        Me.generalSearchButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.generalSearchButton.ForeColor = System.Drawing.Color.Navy
        Me.generalSearchButton.Location = New System.Drawing.Point(10, 36)
        Me.generalSearchButton.Name = "generalSearchButton"
        Me.generalSearchButton.Size = New System.Drawing.Size(330, 30)
        Me.generalSearchButton.TabIndex = 1
        Me.generalSearchButton.Text = "General Search"
        Me.generalSearchButton.UseVisualStyleBackColor = True
        '
        'classifierSearchButton
        '
        Me.classifierSearchButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.classifierSearchButton.ForeColor = System.Drawing.Color.Navy
        Me.classifierSearchButton.Location = New System.Drawing.Point(10, 70)
        Me.classifierSearchButton.Name = "classifierSearchButton"
        Me.classifierSearchButton.Size = New System.Drawing.Size(330, 30)
        Me.classifierSearchButton.TabIndex = 2
        Me.classifierSearchButton.Text = "Classifier Search"
        Me.classifierSearchButton.UseVisualStyleBackColor = True
        '
        'contentSearchButton
        '
        Me.contentSearchButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.contentSearchButton.ForeColor = System.Drawing.Color.Navy
        Me.contentSearchButton.Location = New System.Drawing.Point(10, 104)
        Me.contentSearchButton.Name = "contentSearchButton"
        Me.contentSearchButton.Size = New System.Drawing.Size(330, 30)
        Me.contentSearchButton.TabIndex = 3
        Me.contentSearchButton.Text = "Content/ID Search"
        Me.contentSearchButton.UseVisualStyleBackColor = True
        '
        'nestedSearchButton
        '
        Me.nestedSearchButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nestedSearchButton.ForeColor = System.Drawing.Color.Navy
        Me.nestedSearchButton.Location = New System.Drawing.Point(10, 138)
        Me.nestedSearchButton.Name = "nestedSearchButton"
        Me.nestedSearchButton.Size = New System.Drawing.Size(330, 30)
        Me.nestedSearchButton.TabIndex = 4
        Me.nestedSearchButton.Text = "Nested Search"
        Me.nestedSearchButton.UseVisualStyleBackColor = True
        '
        'viewSearchedButton
        '
        Me.viewSearchedButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.viewSearchedButton.ForeColor = System.Drawing.Color.Navy
        Me.viewSearchedButton.Location = New System.Drawing.Point(10, 172)
        Me.viewSearchedButton.Name = "viewSearchedButton"
        Me.viewSearchedButton.Size = New System.Drawing.Size(330, 30)
        Me.viewSearchedButton.TabIndex = 5
        Me.viewSearchedButton.Text = "View Searched Files"
        Me.viewSearchedButton.UseVisualStyleBackColor = True
        '
        'indexPanel
        '
        Me.indexPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.indexPanel.Controls.Add(Me.indexLabel)
        Me.indexPanel.Controls.Add(Me.updateIxnonorButton)
        Me.indexPanel.Controls.Add(Me.classificationButton)
        Me.indexPanel.Controls.Add(Me.abstractButton)
        Me.indexPanel.Controls.Add(Me.keywordsButton)
        Me.indexPanel.Controls.Add(Me.candKeywordsButton)
        Me.indexPanel.Location = New System.Drawing.Point(20, 290)
        Me.indexPanel.Name = "indexPanel"
        Me.indexPanel.Size = New System.Drawing.Size(360, 220)
        Me.indexPanel.TabIndex = 2
        '
        'indexLabel
        '
        Me.indexLabel.AutoSize = True
        Me.indexLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.indexLabel.ForeColor = System.Drawing.Color.Navy
        Me.indexLabel.Location = New System.Drawing.Point(10, 8)
        Me.indexLabel.Name = "indexLabel"
        Me.indexLabel.Size = New System.Drawing.Size(150, 19)
        Me.indexLabel.TabIndex = 0
        Me.indexLabel.Text = "Index"
        '
        'updateIxnonorButton
        '
        Me.updateIxnonorButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updateIxnonorButton.ForeColor = System.Drawing.Color.Navy
        Me.updateIxnonorButton.Location = New System.Drawing.Point(10, 36)
        Me.updateIxnonorButton.Name = "updateIxnonorButton"
        Me.updateIxnonorButton.Size = New System.Drawing.Size(330, 30)
        Me.updateIxnonorButton.TabIndex = 1
        Me.updateIxnonorButton.Text = "Copy Files && Update Ixnonor"
        Me.updateIxnonorButton.UseVisualStyleBackColor = True
        '
        'classificationButton
        '
        Me.classificationButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.classificationButton.ForeColor = System.Drawing.Color.Navy
        Me.classificationButton.Location = New System.Drawing.Point(10, 70)
        Me.classificationButton.Name = "classificationButton"
        Me.classificationButton.Size = New System.Drawing.Size(330, 30)
        Me.classificationButton.TabIndex = 2
        Me.classificationButton.Text = "Classification"
        Me.classificationButton.UseVisualStyleBackColor = True
        '
        'abstractButton
        '
        Me.abstractButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.abstractButton.ForeColor = System.Drawing.Color.Navy
        Me.abstractButton.Location = New System.Drawing.Point(10, 104)
        Me.abstractButton.Name = "abstractButton"
        Me.abstractButton.Size = New System.Drawing.Size(330, 30)
        Me.abstractButton.TabIndex = 3
        Me.abstractButton.Text = "Abstract"
        Me.abstractButton.UseVisualStyleBackColor = True
        '
        'keywordsButton
        '
        Me.keywordsButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.keywordsButton.ForeColor = System.Drawing.Color.Navy
        Me.keywordsButton.Location = New System.Drawing.Point(10, 138)
        Me.keywordsButton.Name = "keywordsButton"
        Me.keywordsButton.Size = New System.Drawing.Size(330, 30)
        Me.keywordsButton.TabIndex = 4
        Me.keywordsButton.Text = "Keywords"
        Me.keywordsButton.UseVisualStyleBackColor = True
        '
        'candKeywordsButton
        '
        Me.candKeywordsButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.candKeywordsButton.ForeColor = System.Drawing.Color.Navy
        Me.candKeywordsButton.Location = New System.Drawing.Point(10, 172)
        Me.candKeywordsButton.Name = "candKeywordsButton"
        Me.candKeywordsButton.Size = New System.Drawing.Size(330, 30)
        Me.candKeywordsButton.TabIndex = 5
        Me.candKeywordsButton.Text = "Candidate Keywords"
        Me.candKeywordsButton.UseVisualStyleBackColor = True
        '
        'maintainPanel
        '
        Me.maintainPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.maintainPanel.Controls.Add(Me.maintainLabel)
        Me.maintainPanel.Controls.Add(Me.troubleShootButton)
        Me.maintainPanel.Controls.Add(Me.classifiersButton)
        Me.maintainPanel.Controls.Add(Me.classifierValuesButton)
        Me.maintainPanel.Controls.Add(Me.usersButton)
        Me.maintainPanel.Controls.Add(Me.directoriesButton)
        Me.maintainPanel.Controls.Add(Me.houseKeep1Button)
        Me.maintainPanel.Controls.Add(Me.houseKeep2Button)
        Me.maintainPanel.Location = New System.Drawing.Point(400, 290)
        Me.maintainPanel.Name = "maintainPanel"
        Me.maintainPanel.Size = New System.Drawing.Size(360, 220)
        Me.maintainPanel.TabIndex = 3
        '
        'maintainLabel
        '
        Me.maintainLabel.AutoSize = True
        Me.maintainLabel.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maintainLabel.ForeColor = System.Drawing.Color.Navy
        Me.maintainLabel.Location = New System.Drawing.Point(10, 8)
        Me.maintainLabel.Name = "maintainLabel"
        Me.maintainLabel.Size = New System.Drawing.Size(150, 19)
        Me.maintainLabel.TabIndex = 0
        Me.maintainLabel.Text = "Maintain"
        '
        'troubleShootButton
        '
        Me.troubleShootButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.troubleShootButton.ForeColor = System.Drawing.Color.Navy
        Me.troubleShootButton.Location = New System.Drawing.Point(10, 36)
        Me.troubleShootButton.Name = "troubleShootButton"
        Me.troubleShootButton.Size = New System.Drawing.Size(165, 30)
        Me.troubleShootButton.TabIndex = 1
        Me.troubleShootButton.Text = "Trouble Shoot"
        Me.troubleShootButton.UseVisualStyleBackColor = True
        '
        'classifiersButton
        '
        Me.classifiersButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.classifiersButton.ForeColor = System.Drawing.Color.Navy
        Me.classifiersButton.Location = New System.Drawing.Point(10, 70)
        Me.classifiersButton.Name = "classifiersButton"
        Me.classifiersButton.Size = New System.Drawing.Size(165, 30)
        Me.classifiersButton.TabIndex = 2
        Me.classifiersButton.Text = "Classifiers"
        Me.classifiersButton.UseVisualStyleBackColor = True
        '
        'classifierValuesButton
        '
        Me.classifierValuesButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.classifierValuesButton.ForeColor = System.Drawing.Color.Navy
        Me.classifierValuesButton.Location = New System.Drawing.Point(10, 104)
        Me.classifierValuesButton.Name = "classifierValuesButton"
        Me.classifierValuesButton.Size = New System.Drawing.Size(165, 30)
        Me.classifierValuesButton.TabIndex = 3
        Me.classifierValuesButton.Text = "Classifier Values"
        Me.classifierValuesButton.UseVisualStyleBackColor = True
        '
        'usersButton
        '
        Me.usersButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.usersButton.ForeColor = System.Drawing.Color.Navy
        Me.usersButton.Location = New System.Drawing.Point(10, 138)
        Me.usersButton.Name = "usersButton"
        Me.usersButton.Size = New System.Drawing.Size(165, 30)
        Me.usersButton.TabIndex = 4
        Me.usersButton.Text = "Users"
        Me.usersButton.UseVisualStyleBackColor = True
        '
        'directoriesButton
        '
        Me.directoriesButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.directoriesButton.ForeColor = System.Drawing.Color.Navy
        Me.directoriesButton.Location = New System.Drawing.Point(185, 36)
        Me.directoriesButton.Name = "directoriesButton"
        Me.directoriesButton.Size = New System.Drawing.Size(165, 30)
        Me.directoriesButton.TabIndex = 5
        Me.directoriesButton.Text = "Specify SubDirectory"
        Me.directoriesButton.UseVisualStyleBackColor = True
        '
        'houseKeep1Button
        '
        Me.houseKeep1Button.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.houseKeep1Button.ForeColor = System.Drawing.Color.Navy
        Me.houseKeep1Button.Location = New System.Drawing.Point(185, 70)
        Me.houseKeep1Button.Name = "houseKeep1Button"
        Me.houseKeep1Button.Size = New System.Drawing.Size(165, 30)
        Me.houseKeep1Button.TabIndex = 6
        Me.houseKeep1Button.Text = "HouseKeeping 1"
        Me.houseKeep1Button.UseVisualStyleBackColor = True
        '
        'houseKeep2Button
        '
        Me.houseKeep2Button.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.houseKeep2Button.ForeColor = System.Drawing.Color.Navy
        Me.houseKeep2Button.Location = New System.Drawing.Point(185, 104)
        Me.houseKeep2Button.Name = "houseKeep2Button"
        Me.houseKeep2Button.Size = New System.Drawing.Size(165, 30)
        Me.houseKeep2Button.TabIndex = 7
        Me.houseKeep2Button.Text = "HouseKeeping 2"
        Me.houseKeep2Button.UseVisualStyleBackColor = True
        '
        'mainMenuForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(780, 530)
        Me.Controls.Add(Me.headLabel)
        Me.Controls.Add(Me.myComputerPanel)
        Me.Controls.Add(Me.searchPanel)
        Me.Controls.Add(Me.indexPanel)
        Me.Controls.Add(Me.maintainPanel)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "mainMenuForm"
        Me.Text = "Main Menu"
        Me.myComputerPanel.ResumeLayout(False)
        Me.myComputerPanel.PerformLayout()
        Me.searchPanel.ResumeLayout(False)
        Me.searchPanel.PerformLayout()
        Me.indexPanel.ResumeLayout(False)
        Me.indexPanel.PerformLayout()
        Me.maintainPanel.ResumeLayout(False)
        Me.maintainPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents headLabel As System.Windows.Forms.Label
    Friend WithEvents myComputerPanel As System.Windows.Forms.Panel
    Friend WithEvents myComputerLabel As System.Windows.Forms.Label
    Friend WithEvents searchMyComputerButton As System.Windows.Forms.Button
    Friend WithEvents viewSelectedButton As System.Windows.Forms.Button
    Friend WithEvents searchPanel As System.Windows.Forms.Panel
    Friend WithEvents searchLabel As System.Windows.Forms.Label
    Friend WithEvents generalSearchButton As System.Windows.Forms.Button
    Friend WithEvents classifierSearchButton As System.Windows.Forms.Button
    Friend WithEvents contentSearchButton As System.Windows.Forms.Button
    Friend WithEvents nestedSearchButton As System.Windows.Forms.Button
    Friend WithEvents viewSearchedButton As System.Windows.Forms.Button
    Friend WithEvents indexPanel As System.Windows.Forms.Panel
    Friend WithEvents indexLabel As System.Windows.Forms.Label
    Friend WithEvents updateIxnonorButton As System.Windows.Forms.Button
    Friend WithEvents classificationButton As System.Windows.Forms.Button
    Friend WithEvents abstractButton As System.Windows.Forms.Button
    Friend WithEvents keywordsButton As System.Windows.Forms.Button
    Friend WithEvents candKeywordsButton As System.Windows.Forms.Button
    Friend WithEvents maintainPanel As System.Windows.Forms.Panel
    Friend WithEvents maintainLabel As System.Windows.Forms.Label
    Friend WithEvents troubleShootButton As System.Windows.Forms.Button
    Friend WithEvents classifiersButton As System.Windows.Forms.Button
    Friend WithEvents classifierValuesButton As System.Windows.Forms.Button
    Friend WithEvents usersButton As System.Windows.Forms.Button
    Friend WithEvents directoriesButton As System.Windows.Forms.Button
    Friend WithEvents houseKeep1Button As System.Windows.Forms.Button
    Friend WithEvents houseKeep2Button As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
