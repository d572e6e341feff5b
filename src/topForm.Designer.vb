<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class topForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(topForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.HomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.gsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchMyComputerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewCurrentOrRetriveSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IXNONORGeneralSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchByCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchByIdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.nestedSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewIXNONORSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.indexDocsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.editNamesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditClassificationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.editAbstractToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.editKeywordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.editCandidateKWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaintainItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TroubleShootToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaintainClassifiersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaintainClassifierValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaintainUsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpecifyDirectoriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HouseKeeping1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HouseKeeping2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.X15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.X12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.X10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutIxnonorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateLicenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpThisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenUserManaulpdfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HomeToolStripMenuItem, Me.mmToolStripMenuItem, Me.gsToolStripMenuItem, Me.sSearchToolStripMenuItem, Me.indexDocsToolStripMenuItem, Me.MaintainItem, Me.ZoomToolStripMenuItem, Me.HelpToolStripMenuItem, Me.QuitToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'HomeToolStripMenuItem
        '
        Me.HomeToolStripMenuItem.Name = "HomeToolStripMenuItem"
        resources.ApplyResources(Me.HomeToolStripMenuItem, "HomeToolStripMenuItem")
        '
        'mmToolStripMenuItem
        '
        Me.mmToolStripMenuItem.Name = "mmToolStripMenuItem"
        resources.ApplyResources(Me.mmToolStripMenuItem, "mmToolStripMenuItem")
        '
        'gsToolStripMenuItem
        '
        Me.gsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchMyComputerToolStripMenuItem, Me.ViewCurrentOrRetriveSelectionToolStripMenuItem})
        Me.gsToolStripMenuItem.Name = "gsToolStripMenuItem"
        resources.ApplyResources(Me.gsToolStripMenuItem, "gsToolStripMenuItem")
        '
        'SearchMyComputerToolStripMenuItem
        '
        Me.SearchMyComputerToolStripMenuItem.Name = "SearchMyComputerToolStripMenuItem"
        resources.ApplyResources(Me.SearchMyComputerToolStripMenuItem, "SearchMyComputerToolStripMenuItem")
        '
        'ViewCurrentOrRetriveSelectionToolStripMenuItem
        '
        Me.ViewCurrentOrRetriveSelectionToolStripMenuItem.Name = "ViewCurrentOrRetriveSelectionToolStripMenuItem"
        resources.ApplyResources(Me.ViewCurrentOrRetriveSelectionToolStripMenuItem, "ViewCurrentOrRetriveSelectionToolStripMenuItem")
        '
        'sSearchToolStripMenuItem
        '
        Me.sSearchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IXNONORGeneralSearchToolStripMenuItem, Me.SearchByCToolStripMenuItem, Me.SearchByIdToolStripMenuItem, Me.nestedSearchToolStripMenuItem, Me.ViewIXNONORSelectionToolStripMenuItem})
        Me.sSearchToolStripMenuItem.Name = "sSearchToolStripMenuItem"
        resources.ApplyResources(Me.sSearchToolStripMenuItem, "sSearchToolStripMenuItem")
        '
        'IXNONORGeneralSearchToolStripMenuItem
        '
        Me.IXNONORGeneralSearchToolStripMenuItem.Name = "IXNONORGeneralSearchToolStripMenuItem"
        resources.ApplyResources(Me.IXNONORGeneralSearchToolStripMenuItem, "IXNONORGeneralSearchToolStripMenuItem")
        '
        'SearchByCToolStripMenuItem
        '
        Me.SearchByCToolStripMenuItem.Name = "SearchByCToolStripMenuItem"
        resources.ApplyResources(Me.SearchByCToolStripMenuItem, "SearchByCToolStripMenuItem")
        '
        'SearchByIdToolStripMenuItem
        '
        Me.SearchByIdToolStripMenuItem.Name = "SearchByIdToolStripMenuItem"
        resources.ApplyResources(Me.SearchByIdToolStripMenuItem, "SearchByIdToolStripMenuItem")
        '
        'nestedSearchToolStripMenuItem
        '
        Me.nestedSearchToolStripMenuItem.Name = "nestedSearchToolStripMenuItem"
        resources.ApplyResources(Me.nestedSearchToolStripMenuItem, "nestedSearchToolStripMenuItem")
        '
        'ViewIXNONORSelectionToolStripMenuItem
        '
        Me.ViewIXNONORSelectionToolStripMenuItem.Name = "ViewIXNONORSelectionToolStripMenuItem"
        resources.ApplyResources(Me.ViewIXNONORSelectionToolStripMenuItem, "ViewIXNONORSelectionToolStripMenuItem")
        '
        'indexDocsToolStripMenuItem
        '
        Me.indexDocsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.editNamesToolStripMenuItem, Me.EditClassificationToolStripMenuItem, Me.editAbstractToolStripMenuItem, Me.editKeywordsToolStripMenuItem, Me.editCandidateKWToolStripMenuItem})
        Me.indexDocsToolStripMenuItem.Name = "indexDocsToolStripMenuItem"
        resources.ApplyResources(Me.indexDocsToolStripMenuItem, "indexDocsToolStripMenuItem")
        '
        'editNamesToolStripMenuItem
        '
        Me.editNamesToolStripMenuItem.Name = "editNamesToolStripMenuItem"
        resources.ApplyResources(Me.editNamesToolStripMenuItem, "editNamesToolStripMenuItem")
        '
        'EditClassificationToolStripMenuItem
        '
        Me.EditClassificationToolStripMenuItem.Name = "EditClassificationToolStripMenuItem"
        resources.ApplyResources(Me.EditClassificationToolStripMenuItem, "EditClassificationToolStripMenuItem")
        '
        'editAbstractToolStripMenuItem
        '
        Me.editAbstractToolStripMenuItem.Name = "editAbstractToolStripMenuItem"
        resources.ApplyResources(Me.editAbstractToolStripMenuItem, "editAbstractToolStripMenuItem")
        '
        'editKeywordsToolStripMenuItem
        '
        Me.editKeywordsToolStripMenuItem.Name = "editKeywordsToolStripMenuItem"
        resources.ApplyResources(Me.editKeywordsToolStripMenuItem, "editKeywordsToolStripMenuItem")
        '
        'editCandidateKWToolStripMenuItem
        '
        Me.editCandidateKWToolStripMenuItem.Name = "editCandidateKWToolStripMenuItem"
        resources.ApplyResources(Me.editCandidateKWToolStripMenuItem, "editCandidateKWToolStripMenuItem")
        '
        'MaintainItem
        '
        Me.MaintainItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TroubleShootToolStripMenuItem, Me.MaintainClassifiersToolStripMenuItem, Me.MaintainClassifierValuesToolStripMenuItem, Me.MaintainUsersToolStripMenuItem, Me.SpecifyDirectoriesToolStripMenuItem, Me.HouseKeeping1ToolStripMenuItem, Me.HouseKeeping2ToolStripMenuItem})
        Me.MaintainItem.Name = "MaintainItem"
        resources.ApplyResources(Me.MaintainItem, "MaintainItem")
        '
        'TroubleShootToolStripMenuItem
        '
        Me.TroubleShootToolStripMenuItem.Name = "TroubleShootToolStripMenuItem"
        resources.ApplyResources(Me.TroubleShootToolStripMenuItem, "TroubleShootToolStripMenuItem")
        '
        'MaintainClassifiersToolStripMenuItem
        '
        Me.MaintainClassifiersToolStripMenuItem.Name = "MaintainClassifiersToolStripMenuItem"
        resources.ApplyResources(Me.MaintainClassifiersToolStripMenuItem, "MaintainClassifiersToolStripMenuItem")
        '
        'MaintainClassifierValuesToolStripMenuItem
        '
        Me.MaintainClassifierValuesToolStripMenuItem.Name = "MaintainClassifierValuesToolStripMenuItem"
        resources.ApplyResources(Me.MaintainClassifierValuesToolStripMenuItem, "MaintainClassifierValuesToolStripMenuItem")
        '
        'MaintainUsersToolStripMenuItem
        '
        Me.MaintainUsersToolStripMenuItem.Name = "MaintainUsersToolStripMenuItem"
        resources.ApplyResources(Me.MaintainUsersToolStripMenuItem, "MaintainUsersToolStripMenuItem")
        '
        'SpecifyDirectoriesToolStripMenuItem
        '
        Me.SpecifyDirectoriesToolStripMenuItem.Name = "SpecifyDirectoriesToolStripMenuItem"
        resources.ApplyResources(Me.SpecifyDirectoriesToolStripMenuItem, "SpecifyDirectoriesToolStripMenuItem")
        '
        'HouseKeeping1ToolStripMenuItem
        '
        Me.HouseKeeping1ToolStripMenuItem.Name = "HouseKeeping1ToolStripMenuItem"
        resources.ApplyResources(Me.HouseKeeping1ToolStripMenuItem, "HouseKeeping1ToolStripMenuItem")
        '
        'HouseKeeping2ToolStripMenuItem
        '
        Me.HouseKeeping2ToolStripMenuItem.Name = "HouseKeeping2ToolStripMenuItem"
        resources.ApplyResources(Me.HouseKeeping2ToolStripMenuItem, "HouseKeeping2ToolStripMenuItem")
        '
        'ZoomToolStripMenuItem
        '
        Me.ZoomToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.X15ToolStripMenuItem, Me.X12ToolStripMenuItem, Me.X10ToolStripMenuItem})
        Me.ZoomToolStripMenuItem.Name = "ZoomToolStripMenuItem"
        resources.ApplyResources(Me.ZoomToolStripMenuItem, "ZoomToolStripMenuItem")
        '
        'X15ToolStripMenuItem
        '
        Me.X15ToolStripMenuItem.Name = "X15ToolStripMenuItem"
        resources.ApplyResources(Me.X15ToolStripMenuItem, "X15ToolStripMenuItem")
        '
        'X12ToolStripMenuItem
        '
        Me.X12ToolStripMenuItem.Name = "X12ToolStripMenuItem"
        resources.ApplyResources(Me.X12ToolStripMenuItem, "X12ToolStripMenuItem")
        '
        'X10ToolStripMenuItem
        '
        Me.X10ToolStripMenuItem.Name = "X10ToolStripMenuItem"
        resources.ApplyResources(Me.X10ToolStripMenuItem, "X10ToolStripMenuItem")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutIxnonorToolStripMenuItem, Me.UpdateLicenseToolStripMenuItem, Me.HelpThisToolStripMenuItem, Me.UserManualToolStripMenuItem, Me.OpenUserManaulpdfToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'AboutIxnonorToolStripMenuItem
        '
        Me.AboutIxnonorToolStripMenuItem.Name = "AboutIxnonorToolStripMenuItem"
        resources.ApplyResources(Me.AboutIxnonorToolStripMenuItem, "AboutIxnonorToolStripMenuItem")
        '
        'UpdateLicenseToolStripMenuItem
        '
        Me.UpdateLicenseToolStripMenuItem.Name = "UpdateLicenseToolStripMenuItem"
        resources.ApplyResources(Me.UpdateLicenseToolStripMenuItem, "UpdateLicenseToolStripMenuItem")
        '
        'HelpThisToolStripMenuItem
        '
        Me.HelpThisToolStripMenuItem.Name = "HelpThisToolStripMenuItem"
        resources.ApplyResources(Me.HelpThisToolStripMenuItem, "HelpThisToolStripMenuItem")
        '
        'UserManualToolStripMenuItem
        '
        Me.UserManualToolStripMenuItem.Name = "UserManualToolStripMenuItem"
        resources.ApplyResources(Me.UserManualToolStripMenuItem, "UserManualToolStripMenuItem")
        '
        'OpenUserManaulpdfToolStripMenuItem
        '
        Me.OpenUserManaulpdfToolStripMenuItem.Name = "OpenUserManaulpdfToolStripMenuItem"
        resources.ApplyResources(Me.OpenUserManaulpdfToolStripMenuItem, "OpenUserManaulpdfToolStripMenuItem")
        '
        'QuitToolStripMenuItem
        '
        Me.QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        resources.ApplyResources(Me.QuitToolStripMenuItem, "QuitToolStripMenuItem")
        '
        'topForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Controls.Add(Me.MenuStrip1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "topForm"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents sSearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchByCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchByIdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nestedSearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents indexDocsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutIxnonorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents editAbstractToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewCurrentOrRetriveSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditClassificationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents editNamesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchMyComputerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents editCandidateKWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaintainItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaintainUsersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaintainClassifiersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaintainClassifierValuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HouseKeeping1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HouseKeeping2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents editKeywordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateLicenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewIXNONORSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IXNONORGeneralSearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpThisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenUserManaulpdfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TroubleShootToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpecifyDirectoriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
