' Hosts every screen of the program as an MDI child of this menu-bar window, with only one child
' shown at a time. Menu clicks and the public goNN and showX helpers all call goSelected. It first
' lets an editing screen refuse to be left, then closes the current child, shows the chosen one at
' the top-left and records the current and previous form and menu item. The menu item of the
' screen on show is disabled and is re-enabled when the user moves on. The zoom items rescale the
' current child through a shared resize object, the Quit item can refuse to exit while directory
' changes are pending, and the help items open modal dialogs.
Imports System.IO
Imports System.Data.OleDb
Imports System
Imports System.IO.FileStream
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices.ComTypes
Imports System.Drawing.Printing.PrintDocument
Imports System.Management
Imports System.Security.Permissions

''' <summary>
''' Each child form is reached through its default instance (loginForm, mKeywordForm and so on).
''' Navigation compares forms by their Name property, not by object identity, so two screens must
''' never share a Name.
''' </summary>
Public Class topForm
    ''' <summary>
    ''' Set by goSelected to the form that was current before the latest switch. goPreviousForm
    ''' reads it to decide whether to go back.
    ''' </summary>
    Public previousForm As Form

    ''' <summary>
    ''' Holds the child form on show. Load sets it to loginForm, and every navigation reads its Name
    ''' to pick the checkCloseOK call and to decide whether to close it.
    ''' </summary>
    Public currentForm As Form

    ''' <summary>
    ''' Holds the menu item that goSelected disabled for the current screen. It stays Nothing until
    ''' the first goSelected call, because Load and the Home click never set it.
    ''' </summary>
    Public currentButton As ToolStripItem
    ''' <summary>
    ''' Holds the value of currentButton from before the latest goSelected call. Nothing in this
    ''' class reads it back.
    ''' </summary>
    Public previousButton As ToolStripItem

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' The login screen is shown as soon as the window loads, so Home starts disabled. X10 also
        ' starts disabled, because each zoom item disables itself once its size is applied and the
        ' X10 handler applies size 1.
        HomeToolStripMenuItem.Enabled = False
        X10ToolStripMenuItem.Enabled = False
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private WithEvents m_MediaConnectWatcher As ManagementEventWatcher
    ''' <summary>
    ''' Shows the login screen as the first child. currentForm is set here so the first goSelected
    ''' call has a form whose Name it can check and close.
    ''' </summary>
    Private Sub topForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Here We start to draw the menu-bar window.
        loginForm.MdiParent = Me
        loginForm.Show()
        loginForm.Top = 0
        loginForm.Left = 0
        currentForm = loginForm

    End Sub
    '*****************************
    Private Sub HomeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeToolStripMenuItem.Click
        ' Home does not go through goSelected, so it runs the editing screens' checkCloseOK itself,
        ' and currentButton, previousForm and previousButton are left as they were.
        If currentForm.Name Is Nothing = False Then
            ' Any one of these editing screens can veto leaving through checkCloseOK. In that case
            ' the method returns before the connection or the form is closed.
            If (currentForm.Name = mKeywordForm.Name AndAlso mKeywordForm.checkCloseOK() = False) _
                OrElse (currentForm.Name = mCandKeywordForm.Name AndAlso mCandKeywordForm.checkCloseOK() = False) _
                OrElse (currentForm.Name = mClassifierForm.Name AndAlso mClassifierForm.checkCloseOK() = False) _
                OrElse (currentForm.Name = mClassifierVForm.Name AndAlso mClassifierVForm.checkCloseOK() = False) _
                OrElse (currentForm.Name = editClassifyDocForm.Name AndAlso editClassifyDocForm.checkCloseOK() = False) _
                OrElse (currentForm.Name = editAbstractForm.Name AndAlso editAbstractForm.checkCloseOK() = False) Then
                Return
            End If
            ' The shared connection con is closed only on this Home path. goSelected, and
            ' therefore showLoginForm, leaves it open.
            con.Close()
            currentForm.Close() 'close previous form
        End If

        suppressMenu()
        ' Re-shows the login screen exactly as Load does. currentForm is pointed back at it, while
        ' currentButton still holds the last menu item that goSelected disabled.
        loginForm.MdiParent = Me
        loginForm.Show()
        loginForm.Top = 0
        loginForm.Left = 0
        currentForm = loginForm
    End Sub
    '*****************************
    Public Sub goPreviousForm()
        'added 100819
        If previousForm.Name = seeCurrentForm.Name Then
            goSelected(seeCurrentForm, ViewIXNONORSelectionToolStripMenuItem)
        End If
    End Sub

    ''' <summary>
    ''' The order of steps matters. The veto check runs first, so a refusal leaves both the screen
    ''' and all four tracking fields unchanged. The old form is closed next, then the new one is
    ''' shown, and the fields are updated last. Example: current is mClassifierForm and the user
    ''' picks Main Menu; checkCloseOK returns False, so mClassifierForm stays up and
    ''' mmToolStripMenuItem stays enabled.
    ''' </summary>
    Public Sub goSelected(ByRef selectedForm As Form, ByRef selectedToolItem As ToolStripItem)

        ' Only the six editing screens listed below are asked. Any other current form is left
        ' without a check.
        If currentForm.Name = mKeywordForm.Name Then
            'm Keywords form - initiated from editabstractform and Maintain
            If mKeywordForm.checkCloseOK() = False Then
                Return
            End If
        ElseIf currentForm.Name = mCandKeywordForm.Name Then
            'm CandidateKeywords form
            If mCandKeywordForm.checkCloseOK() = False Then
                Return
            End If
        ElseIf currentForm.Name = mClassifierForm.Name Then
            'mClassifierform

            If mClassifierForm.checkCloseOK() = False Then
                Return
            End If
        ElseIf currentForm.Name = mClassifierVForm.Name Then
            'm Classifier Values form
            If mClassifierVForm.checkCloseOK() = False Then
                Return
            End If

        ElseIf currentForm.Name = editClassifyDocForm.Name Then
            'm Edit Classify form
            If editClassifyDocForm.checkCloseOK() = False Then
                Return
            End If
        ElseIf currentForm.Name = editAbstractForm.Name Then

            'm Edit Abstract form
            If editAbstractForm.checkCloseOK() = False Then
                Return
            End If
        End If

        ' If the chosen form has the same Name as the current one, it is not closed; it is simply
        ' shown and moved to 0,0 again. And evaluates both comparisons, which is harmless here
        ' since both are plain string tests.
        If currentForm.Name <> "topForm" And selectedForm.Name <> currentForm.Name Then
            'CURRENT FORM IS A DOCISFORM
            currentForm.Close() 'close previous form
        End If

        ' Re-enables the menu item of the screen being left. It is skipped while currentButton is
        ' still Nothing, which is the case after Load or Home until the first goSelected call.
        If currentButton Is Nothing = False Then
            currentButton.Enabled = True
        End If
        'display new form
        selectedForm.MdiParent = Me
        selectedForm.Show()
        selectedForm.Top = 0
        selectedForm.Left = 0
        'ADDED 100819
        previousForm = currentForm
        previousButton = currentButton
        currentForm = selectedForm
        currentButton = selectedToolItem
        ' Disabling the item stops the user from picking the screen already on show. The item is
        ' enabled again by the check above on the next navigation, so selectedToolItem must not be
        ' Nothing.
        currentButton.Enabled = False
    End Sub
    '*****************************
    Public Sub showLoginForm()
        ' Unlike the Home click, this path goes through goSelected. It therefore records the
        ' previous form, disables Home and leaves con open.
        goSelected(loginForm, HomeToolStripMenuItem)
    End Sub
    Private Sub mmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmToolStripMenuItem.Click
        goSelected(mainMenuForm, mmToolStripMenuItem)
    End Sub
    Public Sub showMainMenuForm() 'July 2013 - public sub
        goSelected(mainMenuForm, mmToolStripMenuItem)
    End Sub

    '*** SEARCH ***
    Private Sub SearchMyComputerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchMyComputerToolStripMenuItem.Click
        goSelected(searchMyComputerForm, SearchMyComputerToolStripMenuItem)
    End Sub
    ''' <summary>
    ''' go01 through go47 and the showX methods are public entry points for other forms to navigate
    ''' without a click. Each passes the same form and menu item as the click handler beside it.
    ''' </summary>
    Public Sub go01()
        goSelected(searchMyComputerForm, SearchMyComputerToolStripMenuItem)
    End Sub
    'PHASE 2
    Public Sub ViewCurrentOrRetriveSelectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewCurrentOrRetriveSelectionToolStripMenuItem.Click
        goSelected(seeExternalForm, ViewCurrentOrRetriveSelectionToolStripMenuItem)
    End Sub
    Public Sub go02()
        goSelected(seeExternalForm, ViewCurrentOrRetriveSelectionToolStripMenuItem)
    End Sub
    Private Sub IXNONORGeneralSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IXNONORGeneralSearchToolStripMenuItem.Click
        goSelected(SearchGenForm, IXNONORGeneralSearchToolStripMenuItem)
    End Sub
    Public Sub go21()
        goSelected(SearchGenForm, IXNONORGeneralSearchToolStripMenuItem)
    End Sub
    Public Sub showGSearchForm()
        goSelected(SearchGenForm, IXNONORGeneralSearchToolStripMenuItem)
    End Sub
    Private Sub SearchByCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchByCToolStripMenuItem.Click
        goSelected(searchCForm, SearchByCToolStripMenuItem)
    End Sub
    Public Sub go22()
        goSelected(searchCForm, SearchByCToolStripMenuItem)
    End Sub
    Private Sub SearchByIdToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchByIdToolStripMenuItem.Click
        goSelected(searchPropForm, SearchByIdToolStripMenuItem)
    End Sub
    Public Sub go23()
        goSelected(searchPropForm, SearchByIdToolStripMenuItem)
    End Sub
    Private Sub nestedSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nestedSearchToolStripMenuItem.Click
        goSelected(SearchwithinForm, nestedSearchToolStripMenuItem)
    End Sub
    Public Sub go24()
        goSelected(SearchwithinForm, nestedSearchToolStripMenuItem)

    End Sub

    Private Sub ViewIxnonorSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewIXNONORSelectionToolStripMenuItem.Click
        goSelected(seeCurrentForm, ViewIXNONORSelectionToolStripMenuItem)

    End Sub
    Public Sub go25()
        goSelected(seeCurrentForm, ViewIXNONORSelectionToolStripMenuItem)
    End Sub

    '*** EDIT ***
    Private Sub editNamesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editNamesToolStripMenuItem.Click
        goSelected(editNamesForm, editNamesToolStripMenuItem)
    End Sub
    Public Sub go31()
        goSelected(editNamesForm, editNamesToolStripMenuItem)
    End Sub
    Private Sub EditClassificationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditClassificationToolStripMenuItem.Click
        goSelected(editClassifyDocForm, EditClassificationToolStripMenuItem)
    End Sub
    Public Sub go32()
        goSelected(editClassifyDocForm, EditClassificationToolStripMenuItem)
    End Sub
    Private Sub editAbstractToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editAbstractToolStripMenuItem.Click
        goSelected(editAbstractForm, editAbstractToolStripMenuItem)
    End Sub
    Public Sub go33()
        goSelected(editAbstractForm, editAbstractToolStripMenuItem)
    End Sub
    Private Sub editKeywordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editKeywordsToolStripMenuItem.Click
        goSelected(mKeywordForm, editKeywordsToolStripMenuItem)
    End Sub
    Public Sub go34()
        goSelected(mKeywordForm, editKeywordsToolStripMenuItem)
    End Sub
    Private Sub editCandidateKWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editCandidateKWToolStripMenuItem.Click
        goSelected(mCandKeywordForm, editCandidateKWToolStripMenuItem)
    End Sub
    Public Sub go35()
        goSelected(mCandKeywordForm, editCandidateKWToolStripMenuItem)
    End Sub

    '*** MAINTAIN ***
    Private Sub TroubleShootToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TroubleShootToolStripMenuItem.Click
        goSelected(editTroubleForm, TroubleShootToolStripMenuItem)
    End Sub
    Public Sub go41()
        goSelected(editTroubleForm, TroubleShootToolStripMenuItem)
    End Sub
    Private Sub MaintainClassifiersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaintainClassifiersToolStripMenuItem.Click
        goSelected(mClassifierForm, MaintainClassifiersToolStripMenuItem)
    End Sub
    Public Sub go42()
        goSelected(mClassifierForm, MaintainClassifiersToolStripMenuItem)
    End Sub
    Private Sub MaintainClassifierValuesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaintainClassifierValuesToolStripMenuItem.Click
        goSelected(mClassifierVForm, MaintainClassifierValuesToolStripMenuItem)
    End Sub
    Public Sub go43()
        goSelected(mClassifierVForm, MaintainClassifierValuesToolStripMenuItem)
    End Sub
    Private Sub maintainUsersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaintainUsersToolStripMenuItem.Click
        goSelected(mUserForm, MaintainUsersToolStripMenuItem)
    End Sub
    Public Sub go44()
        goSelected(mUserForm, MaintainUsersToolStripMenuItem)
    End Sub
    Private Sub SpecifyDirectoriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpecifyDirectoriesToolStripMenuItem.Click
        goSelected(editDirectoryForm, SpecifyDirectoriesToolStripMenuItem)
    End Sub
    Public Sub go45()
        goSelected(editDirectoryForm, SpecifyDirectoriesToolStripMenuItem)
    End Sub


    Private Sub HouseKeeping1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HouseKeeping1ToolStripMenuItem.Click
        goSelected(houseKeep1Form, HouseKeeping1ToolStripMenuItem)
    End Sub
    Public Sub go46()
        goSelected(houseKeep1Form, HouseKeeping1ToolStripMenuItem)
    End Sub

    Private Sub HouseKeeping2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HouseKeeping2ToolStripMenuItem.Click
        goSelected(houseKeep2Form, HouseKeeping2ToolStripMenuItem)
    End Sub
    Public Sub go47()
        goSelected(houseKeep2Form, HouseKeeping2ToolStripMenuItem)
    End Sub


    ''' <summary>
    ''' Sets the zoom factor to 1.5 and rescales the current child. The X12 and X10 handlers repeat
    ''' these steps and differ only in the factor and in which item they disable.
    ''' </summary>
    Private Sub X15ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X15ToolStripMenuItem.Click
        'Change the size of the current display image
        Dim i As Integer

        ' originalSizesLoaded is shared state outside this class. It ensures recordOriginalSizes
        ' runs once, on the first zoom, before any resizeForm call.
        If originalSizesLoaded = False Then
            If reSizeObject Is Nothing Then
                ' The resize object is created lazily, here only if no code has created it yet.
                reSizeObject = New ClassReSize
            End If
            reSizeObject.recordOriginalSizes(Me)
            originalSizesLoaded = True
        End If
        ZoomToolStripMenuItem.Enabled = True
        ' Re-enables every entry under Zoom, including the one disabled by the previous zoom
        ' choice. The handler then disables only its own item at the end.
        For i = 0 To (ZoomToolStripMenuItem.DropDownItems.Count - 1)
            ZoomToolStripMenuItem.DropDownItems.Item(i).Enabled = True
        Next
        ' currentZoomSize is stored before resizeForm is called.
        currentZoomSize = 1.5

        ' The Name strings must match these three form names exactly. Only these forms have their
        ' classifyPanel scrolled back to 0,0 before resizing; any other form is resized with its
        ' scroll position as it was.
        If currentForm.Name = "searchCForm" Then
            searchCForm.classifyPanel.VerticalScroll.Value = 0
            searchCForm.classifyPanel.HorizontalScroll.Value = 0
        ElseIf currentForm.Name = "SearchwithinForm" Then
            SearchwithinForm.classifyPanel.VerticalScroll.Value = 0
            SearchwithinForm.classifyPanel.HorizontalScroll.Value = 0
        ElseIf currentForm.Name = "editClassifyDocForm" Then
            editClassifyDocForm.classifyPanel.VerticalScroll.Value = 0
            editClassifyDocForm.classifyPanel.HorizontalScroll.Value = 0
        End If

        reSizeObject.resizeForm(currentForm)


        X15ToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Same steps as the 1.5 handler, with the factor set to 1.2.
    ''' </summary>
    Private Sub X12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X12ToolStripMenuItem.Click
        'Change the size of the current display image

        Dim i As Integer

        If originalSizesLoaded = False Then
            If reSizeObject Is Nothing Then
                reSizeObject = New ClassReSize
            End If
            reSizeObject.recordOriginalSizes(Me)
            originalSizesLoaded = True
        End If
        ZoomToolStripMenuItem.Enabled = True
        For i = 0 To (ZoomToolStripMenuItem.DropDownItems.Count - 1)
            ZoomToolStripMenuItem.DropDownItems.Item(i).Enabled = True
        Next
        currentZoomSize = 1.2

        If currentForm.Name = "searchCForm" Then
            searchCForm.classifyPanel.VerticalScroll.Value = 0
            searchCForm.classifyPanel.HorizontalScroll.Value = 0
        ElseIf currentForm.Name = "SearchwithinForm" Then
            SearchwithinForm.classifyPanel.VerticalScroll.Value = 0
            SearchwithinForm.classifyPanel.HorizontalScroll.Value = 0
        ElseIf currentForm.Name = "editClassifyDocForm" Then
            editClassifyDocForm.classifyPanel.VerticalScroll.Value = 0
            editClassifyDocForm.classifyPanel.HorizontalScroll.Value = 0
        End If
        reSizeObject.resizeForm(currentForm)

        X12ToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Same steps again, with the factor set to 1. This is the item disabled in the constructor.
    ''' </summary>
    Private Sub X10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X10ToolStripMenuItem.Click
        'Change the size of the current display image

        Dim i As Integer

        If originalSizesLoaded = False Then
            If reSizeObject Is Nothing Then
                reSizeObject = New ClassReSize
            End If
            reSizeObject.recordOriginalSizes(Me)
            originalSizesLoaded = True
        End If
        ZoomToolStripMenuItem.Enabled = True
        For i = 0 To (ZoomToolStripMenuItem.DropDownItems.Count - 1)
            ZoomToolStripMenuItem.DropDownItems.Item(i).Enabled = True
        Next
        currentZoomSize = 1

        If currentForm.Name = "searchCForm" Then
            searchCForm.classifyPanel.VerticalScroll.Value = 0
            searchCForm.classifyPanel.HorizontalScroll.Value = 0
        ElseIf currentForm.Name = "SearchwithinForm" Then
            SearchwithinForm.classifyPanel.VerticalScroll.Value = 0
            SearchwithinForm.classifyPanel.HorizontalScroll.Value = 0
        ElseIf currentForm.Name = "editClassifyDocForm" Then
            editClassifyDocForm.classifyPanel.VerticalScroll.Value = 0
            editClassifyDocForm.classifyPanel.HorizontalScroll.Value = 0
        End If
        reSizeObject.resizeForm(currentForm)

        X10ToolStripMenuItem.Enabled = False
    End Sub
    '*** QUIT ***
    Private Sub QuitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        'Try to close the whole program
        If Len(watchString) > 0 Then
            ' The check runs only when watchString is non-empty. If needToDissolve reports pending
            ' file movements, quitting is refused and the application keeps running.
            If needToDissolve() Then
                MsgBox("There have been some file movements in the Ixnonor File Directory, please click 'Update Ixnonor' before you quit")
                Exit Sub
            End If

        End If
        ' Close shuts this window first, and End then stops the whole process at once, whatever
        ' other forms are still open.
        Me.Close()
        End
    End Sub

    '*** HELP ***
    Private Sub AboutIxnonorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutIxnonorToolStripMenuItem.Click
        ' ShowDialog blocks until the user dismisses the dialog, and Close then runs on the same
        ' default instance.
        aboutForm.ShowDialog()
        aboutForm.Close()
    End Sub
    Private Sub HelpThisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpThisToolStripMenuItem.Click
        ' The help page is chosen from currentForm's Name, so the help shown matches whichever
        ' screen navigation last recorded.
        helpForm.setCurrentPage(currentForm.Name)
        helpForm.ShowDialog()
        helpForm.Close()
    End Sub
    Private Sub userManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserManualToolStripMenuItem.Click
        ' Opens the same help dialog without choosing a page first.
        helpForm.ShowDialog()
        helpForm.Close()
    End Sub
    Private Sub UpdateLicenseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateLicenseToolStripMenuItem.Click
        ' Opens the license entry dialog modally and then closes it, the same way the about dialog
        ' is handled.
        enterLicenseForm.ShowDialog()
        enterLicenseForm.Close()
    End Sub
    Private Sub OpenUserManaulpdfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenUserManaulpdfToolStripMenuItem.Click
        ' The guide PDF is expected in the folder the executable starts from. Opening it is left
        ' to search.viewExternalFile.
        search.viewExternalFile(Application.StartupPath & "\Ixnonor-UserGuide.pdf")
    End Sub

End Class
