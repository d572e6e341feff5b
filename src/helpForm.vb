' Shows the program's help as local HTML pages from the help folder under the startup path, and
' lets the user reach them in two ways. Load fills the tree and the webPages table through
' populateTree and addNode, then shows the page picked earlier by setCurrentPage in WebBrowser1.
' Selecting a tree node or pressing the previous, next, top or bottom button moves the shared
' currentPage index and navigates again. Keywords read from tHelpManual fill keywordList; picking
' one lists its pages in relatedPagesCombo, which loads a page into WebBrowser2, where
' DocumentCompleted highlights the keyword.
Option Explicit On

Imports System.Data.OleDb


Public Class helpForm

    ''' <summary>
    ''' Help file names indexed by page number; filled by addNode, so it stays unset until
    ''' populateTree runs.
    ''' </summary>
    Private webPages() As String

    ''' <summary>
    ''' Index into webPages of the page shown in WebBrowser1; the navigation handlers keep it
    ''' between 0 and UBound(webPages).
    ''' </summary>
    Private currentPage As Integer = 0

    Private da As New OleDbDataAdapter
    Private dr As OleDbDataReader

    ''' <summary>
    ''' Keyword list entry: the ListBox displays it through ToString, while getPages gives the
    ''' comma-separated page file names that go with the keyword.
    ''' </summary>
    Private Class helpClass
        Public Sub New(ByVal _keyword As String, ByVal _pages As String)
            keyword = _keyword
            pages = _pages
        End Sub

        Public Function getPages() As String
            Return pages
        End Function

        Private keyword As String
        Private pages As String

        Public Overrides Function ToString() As String
            Return keyword
        End Function


    End Class


    Private Sub helpForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo errorHandler

        '  'Workaround - No Resize for this form
        previousZoomSize = 1
        ' Resizing happens only when the current zoom differs from 1.
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        'set navigation links
        populateTree()

        'Navigate to first page
        Dim start As String = Application.StartupPath & "\help\" & webPages(currentPage)
        ' webPages is filled by populateTree just above, so this must come after it; currentPage
        ' is 0 unless setCurrentPage ran before the form loaded.
        WebBrowser1.Navigate(start)


        'Populate Combo
        da.SelectCommand = New OleDbCommand("select * from tHelpManual order by keyword ", cnTop)
        ' Each row becomes a helpClass built from its keyword and pages columns, so the list
        ' follows keyword order.
        dr = da.SelectCommand.ExecuteReader
        While dr.Read
            keywordList.Items.Add(New helpClass(dr!keyword, dr!pages))
        End While
        dr.Close()

        Exit Sub
errorHandler:
        ' Closes the reader if the failure came mid-read, so it is not left open on cnTop.
        If Not dr Is Nothing Then dr.Close()
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Only sets currentPage and navigates nowhere, so it takes effect when called before the form
    ''' loads, because Load shows webPages(currentPage).
    ''' </summary>
    Public Sub setCurrentPage(ByVal formName As String)
        Dim found As Boolean
        Dim forms(25) As String

        Dim ctr As Integer

        On Error GoTo errorHandler

        ' A form's slot number is the page index it maps to, e.g. searchCForm at 7 opens
        ' webPages(7), which is 2-2.htm; slots 2, 5, 11, 17 and 25 are left empty.
        forms(0) = "loginForm"
        forms(1) = "mainMenuForm"
        forms(3) = "searchMyComputerForm"
        forms(4) = "seeExternalForm"
        forms(6) = "SearchGenForm"
        forms(7) = "searchCForm"
        forms(8) = "searchPropForm"
        forms(9) = "SearchwithinForm"
        forms(10) = "seeCurrentForm"
        forms(12) = "editNamesForm"
        forms(13) = "editClassifyDocForm"
        forms(14) = "editAbstractForm"
        forms(15) = "mKeywordForm"
        forms(16) = "mCandKeywordForm"
        forms(18) = "editTroubleForm"
        forms(19) = "mClassifierForm"
        forms(20) = "mClassifierVForm"
        forms(21) = "mUserForm"
        forms(22) = "editDirectoryForm"
        forms(23) = "houseKeep1Form"
        forms(24) = "houseKeep2Form"

        ' The bound is evaluated once at loop entry, and 25 And Not False is 25, so every slot is
        ' compared; the comparison ignores case.
        For ctr = 0 To UBound(forms) And Not (found)
            If UCase(formName) = UCase(forms(ctr)) Then
                found = True
                currentPage = ctr
            End If

        Next ctr

        ' Names with no slot fall back to the first page.
        If Not (found) Then
            currentPage = 0
        End If
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub


    ''' <summary>
    ''' Each node's Tag holds the webPages index set by addNode, so selecting a node also moves
    ''' currentPage and the buttons continue from there.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim node As TreeNode


        On Error GoTo errorHandler

        node = TreeView1.SelectedNode
        currentPage = Val(node.Tag)
        Dim navigateTo As String = Application.StartupPath & "\help\" & webPages(currentPage)
        WebBrowser1.Navigate(navigateTo)
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub previousButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles previousButton.Click

        On Error GoTo errorHandler
        currentPage = currentPage - 1
        ' Clamps at the first page: pressed on page 0, the button reloads page 0.
        If currentPage < 0 Then
            currentPage = 0
        End If
        Dim navigateTo As String = Application.StartupPath & "\help\" & webPages(currentPage)
        WebBrowser1.Navigate(navigateTo)
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub nextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nextButton.Click
        On Error GoTo errorHandler

        currentPage = currentPage + 1
        ' Clamps at the last page, so on page 25 the button stays on 25.
        If currentPage > UBound(webPages) Then
            currentPage = UBound(webPages)
        End If
        Dim navigateTo As String = Application.StartupPath & "\help\" & webPages(currentPage)
        WebBrowser1.Navigate(navigateTo)
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub bottomButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bottomButton.Click
        On Error GoTo errorHandler
        ' The last index, which is 25 after populateTree.
        currentPage = UBound(webPages)
        Dim navigateTo As String = Application.StartupPath & "\help\" & webPages(currentPage)
        WebBrowser1.Navigate(navigateTo)
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub topButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles topButton.Click
        On Error GoTo errorHandler
        currentPage = 0
        Dim navigateTo As String = Application.StartupPath & "\help\" & webPages(currentPage)
        WebBrowser1.Navigate(navigateTo)
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Panel1 is visible only while the first tab is selected.
        If TabControl1.SelectedIndex = 0 Then
            Panel1.Visible = True
        Else
            Panel1.Visible = False
        End If

    End Sub

    Private Sub keywordList_selectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles keywordList.SelectedIndexChanged

        Dim item As helpClass
        Dim pages As String

        Dim pagesArray() As String
        Dim ctr As Integer

        Dim navigateTo, pageName As String

        On Error GoTo errorHandler

        ' SelectedItem is a helpClass, as Load added it.
        item = keywordList.SelectedItem
        pages = item.getPages

        ' Pages is a comma list of file names, e.g. '2-1.htm,3-4.htm'.
        pagesArray = Split(pages, ",")
        navigateTo = Application.StartupPath & "\help\" & pagesArray(0)
        relatedPagesCombo.Items.Clear()
        For ctr = 0 To UBound(pagesArray)
            ' Removes the first '.htm', ignoring case, giving '2-1' and '3-4';
            ' relatedPagesCombo_selectedIndexChanged appends it again.
            pageName = Replace(pagesArray(ctr), ".htm", "", 1, 1, vbTextCompare)
            relatedPagesCombo.Items.Add(pageName)

        Next ctr

        ' After Clear the index is -1, so setting it to 0 raises SelectedIndexChanged and loads
        ' the first page into WebBrowser2.
        relatedPagesCombo.SelectedIndex = 0

        ' The related-pages choice is shown only when the keyword has more than one page.
        If UBound(pagesArray) > 0 Then
            relatedLabel.Visible = True
            relatedPagesCombo.Visible = True
        Else
            relatedLabel.Visible = False
            relatedPagesCombo.Visible = False
        End If

        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted
        Dim doc As HtmlDocument = WebBrowser2.Document
        Dim body, choice As String
        Dim replacement As String
        body = doc.Body.InnerHtml
        ' Runs after each page load in WebBrowser2, using the keyword still selected in
        ' keywordList.
        choice = keywordList.SelectedItem.ToString
        ' Uppercases the first letter, e.g. 'abstract' becomes 'Abstract'; because the match
        ' ignores case, every hit, such as 'ABSTRACT', is shown in this form.
        choice = UCase(Mid(choice, 1, 1)) & Mid(choice, 2)
        ' Wraps the keyword in a yellow-background span; any '$' in it is doubled below so
        ' Regex.Replace keeps it literal instead of reading a group reference.
        replacement = "<span style='background-color: rgb(255, 255, 0);'>" & choice & "</span>"
        ' Every occurrence in the page text is replaced; text inside tags or character references is left.
        body = Regex.Replace(body, "(?<!&#?\w*)" & Regex.Escape(choice) & "(?![^<>]*>)", replacement.Replace("$", "$$"), RegexOptions.IgnoreCase)
        doc.Body.InnerHtml = body
    End Sub

    Private Sub relatedPagesCombo_selectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles relatedPagesCombo.SelectedIndexChanged
        Dim start As String
        On Error GoTo errorHandler

        ' Clearing the list in keywordList_selectedIndexChanged can raise this event with no
        ' items, so that case returns early.
        If relatedPagesCombo.Items.Count < 1 Then
            Exit Sub
        End If
        ' Re-adds the '.htm' removed when the item was listed.
        start = Application.StartupPath & "\help\" & relatedPagesCombo.SelectedItem & ".htm"
        WebBrowser2.Navigate(start)
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub populateTree()
        Dim root As New TreeNode("Overveiw")

        On Error GoTo errorHandler

        ' 26 slots, 0 to 25, one per index passed to addNode below.
        ReDim webPages(25)
        ' Clearing first keeps a second call from adding duplicate nodes, which matters because
        ' addNode finds nodes by position.
        TreeView1.Nodes.Clear()
        ' Indexes follow tree reading order, so the previous and next buttons walk the tree top to
        ' bottom; level1 and level2 must equal the node's position among its siblings.
        addNode("Overview", 0, "0-1.htm", 0)
        addNode("Getting Started", 1, "0-2.htm", 1)

        addNode("MyComputerSearch-Introduction", 2, "1-0.htm", 2)
        addNode("MyComputerSearch", 3, "1-1.htm", 2, 0)
        addNode("View Selected Files", 4, "1-2.htm", 2, 1)

        addNode("Ixnonor Search-Introduction", 5, "2-0.htm", 3)
        addNode("General Search", 6, "2-1.htm", 3, 0)
        addNode("Classifier Search", 7, "2-2.htm", 3, 1)
        addNode("Content/ID Search", 8, "2-3.htm", 3, 2)
        addNode("Nested Search", 9, "2-4.htm", 3, 3)
        addNode("View Searched Files", 10, "2-5.htm", 3, 4)

        addNode("Edit", 11, "3-0.htm", 4)
        addNode("Copy Files & Update Ixnonor", 12, "3-1.htm", 4, 0)
        addNode("Classification", 13, "3-2.htm", 4, 1)
        addNode("Abstract", 14, "3-3.htm", 4, 2)
        addNode("Keywords", 15, "3-4.htm", 4, 3)
        addNode("Candidate Keywords", 16, "3-5.htm", 4, 4)


        addNode("Maintenance", 17, "4-0.htm", 5)
        addNode("Trouble Shoot", 18, "4-1.htm", 5, 0)
        addNode("Classifiers", 19, "4-2.htm", 5, 1)
        addNode("Classifier Values", 20, "4-3.htm", 5, 2)
        addNode("Users", 21, "4-4.htm", 5, 3)
        addNode("Specify SubDirectory", 22, "4-5.htm", 5, 4)
        addNode("HouseKeeping 1", 23, "4-6.htm", 5, 5)
        addNode("HouseKeeping 2", 24, "4-7.htm", 5, 6)


        addNode("Miscellaneous", 25, "Misc-0.htm", 6)


        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Adds a top-level node when level2 is -1, otherwise a child of top node level1, then finds it
    ''' again by position to set its Tag. For example, 'Classifier Search' is child 1 of top node 3,
    ''' gets Tag 7, and webPages(7) becomes '2-2.htm'.
    ''' </summary>
    Private Sub addNode(ByVal nodeName As String, ByVal index As Integer, ByVal pageName As String, ByVal level1 As Integer, Optional ByVal level2 As Integer = -1)
        On Error GoTo errorHandler
        If level2 < 0 Then
            TreeView1.Nodes.Add(nodeName)
            TreeView1.Nodes(level1).Tag = index
        Else
            TreeView1.Nodes(level1).Nodes.Add(nodeName)
            TreeView1.Nodes(level1).Nodes(level2).Tag = index
        End If
        webPages(index) = pageName
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub keyword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyword.TextChanged
        Dim target As String = keyword.Text

        Dim index As Integer
        target = Trim(target)
        ' Blank or all-space text leaves the selection as it is.
        If Len(target) = 0 Then
            Exit Sub
        End If
        ' FindString returns the first item that starts with the text, ignoring case, or -1;
        ' selecting that item runs keywordList_selectedIndexChanged.
        index = keywordList.FindString(target)
        If index >= 0 Then
            keywordList.SelectedIndex = index ' Select the item found in the ListBox.
        End If

    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub


End Class
