' Drives a nested-search form over the files in the current selection. On load it colours the form
' from ixnonorColors, puts combo boxes on their first entries, fills folderCombo with the current
' user's selection folders, sets the tool tips and calls loadKeywords(1, 0). currentFiles is
' rebuilt from currentSelection whenever the display format changes. Keywords flow from the
' keywords collection into keywordBox. Typing in getKWText moves the highlight through keywordBox,
' and clicking an entry appends it to searchWordText with ";" & Chr(30) between words.
Partial Public Class SearchwithinForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' initialiseLabels is called only after InitializeComponent has created the controls.
        initialiseLabels()
        'Add any initialization after the InitializeComponent() call

    End Sub
    Friend WithEvents cDateCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents removeCombo2b As System.Windows.Forms.ComboBox
    Friend WithEvents search2BButton As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents relateCombo As System.Windows.Forms.ComboBox
    Friend WithEvents numFoundButton As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lADCheck As System.Windows.Forms.CheckBox
    Friend WithEvents lADText2 As System.Windows.Forms.TextBox
    Friend WithEvents lADCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents toLabel As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents previousButton As System.Windows.Forms.Button
    Friend WithEvents previous2Button As System.Windows.Forms.Button
    Friend WithEvents clearCButton As System.Windows.Forms.Button
    Friend WithEvents resButton As System.Windows.Forms.Button
    Friend WithEvents ixnonorDirText As System.Windows.Forms.TextBox
    Friend WithEvents realTimeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents andCheck As System.Windows.Forms.CheckBox

    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents cancelSearchButton As System.Windows.Forms.Button

    Friend WithEvents Panel3 As System.Windows.Forms.Panel


#End Region

    Dim keywordBoxLoaded As Boolean = False
    Dim abort As Boolean = False

    Private Sub SearchwithinForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' displayFormat must be a valid index into displayCombo's items or this line throws.
        ' Changing the index raises SelectedIndexChanged, so currentFiles is filled here through
        ' updateCurrentSelection.
        displayCombo.SelectedIndex = displayFormat
        ' ixnonorColors(0) colours the form, (1) the tab pages and classifier panel, and (2) the
        ' inner panels and the search word box.
        Me.BackColor = System.Drawing.Color.FromArgb(ixnonorColors(0))
        TabPage1.BackColor = System.Drawing.Color.FromArgb(ixnonorColors(1))
        TabPage2.BackColor = System.Drawing.Color.FromArgb(ixnonorColors(1))
        classifyPanel.BackColor = System.Drawing.Color.FromArgb(ixnonorColors(1))
        TabPage4.BackColor = System.Drawing.Color.FromArgb(ixnonorColors(1))
        Panel2.BackColor = System.Drawing.Color.FromArgb(ixnonorColors(2))
        Panel4.BackColor = System.Drawing.Color.FromArgb(ixnonorColors(2))
        searchWordText.BackColor = System.Drawing.Color.FromArgb(ixnonorColors(2))
        ' Each of these combos must already hold at least one item, since index 0 is forced.
        andorCombo1.SelectedIndex = 0
        removeCombo1.SelectedIndex = 0
        andOrCombo2.SelectedIndex = 0
        removeCombo2.SelectedIndex = 0
        removeCombo2b.SelectedIndex = 0

        lMDCombo1.SelectedIndex = 0
        cDateCombo1.SelectedIndex = 0
        lADCombo1.SelectedIndex = 0
        sizeCombo1.SelectedIndex = 0
        loadFolderCombo()
        removeCombo4c.SelectedIndex = 0
        removeCombo4b.SelectedIndex = 0
        removeCombo4.SelectedIndex = 0
        removeCombo3.SelectedIndex = 0
        relateCombo.SelectedIndex = 0
        ' Setting previousZoomSize to 1 makes the form resize only when the current zoom differs
        ' from 1. For example, 1.25 triggers resizeForm and 1 skips it.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)
        ToolTip1.ShowAlways = True
        ' The value is in milliseconds, so each tool tip stays up for 10 seconds.
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(displayCombo, "Change display format of file names.")
        ToolTip1.SetToolTip(showButton, "Show keywords.")
        ToolTip1.SetToolTip(keywordBox, "Select keyword.")
        ToolTip1.SetToolTip(clearKButton, "Clear selected keyword.")
        ToolTip1.SetToolTip(searchButton, "Nested Search based on keyword.")

        ToolTip1.SetToolTip(clearfButton, "Clear free text box.")
        ToolTip1.SetToolTip(clearCButton, "Clear free text box.")
        ToolTip1.SetToolTip(search2Button, "Nested Search based on abstract and file Names.")
        ToolTip1.SetToolTip(search2BButton, "Nested Search based on file properties.")
        ToolTip1.SetToolTip(searchclassifierButton, "Nested search based on classifiers.")
        ToolTip1.SetToolTip(relateSearchButton, "Nested search based on relations.")
        ToolTip1.SetToolTip(contentButton, "Nested search based on content.")
        ToolTip1.SetToolTip(removeFolderButton, "Nested search by comparing to a folder.")

        ToolTip1.SetToolTip(retrieveButton, "Retrieve selections from a selection folder or Rename a selection.")
        ToolTip1.SetToolTip(saveButton, "Save the selections in a selection folder.")

        ToolTip1.SetToolTip(numFoundButton, "Get the number of files in the list.")
        ToolTip1.SetToolTip(clearFoundButton, "Clear the above list.")
        ToolTip1.SetToolTip(removeFoundButton, "Remove selected files from the list.")
        ToolTip1.SetToolTip(sortFoundButton, "Sort files in the list.")
        ToolTip1.SetToolTip(viewFoundButton, "View the selected file with associated application, if applicable.")

        ToolTip1.SetToolTip(previousButton, "Get previous used free text search words.")
        ToolTip1.SetToolTip(previous2Button, "Get previous used free text search words.")
        ToolTip1.SetToolTip(andCheck, "If checked, all of the above words are required in the content otherwise any one will do.")

        ToolTip1.SetToolTip(exitButton, "Exit to see all current selections under Ixnonor.")
        ' Chr(13) & Chr(10) splits this tool tip over two lines.
        ToolTip1.SetToolTip(pathCheck, "SubPath refers to SubDirectory Name of the file, but not including the IxnonorFiles Path." & Chr(13) & Chr(10) & "For example, if the file is 'c:\program files\Ixnonor\IxnonorFiles\temp\xx.doc', the subPath is 'temp'.")

        ToolTip1.SetToolTip(cancelSearchButton, "Cancel Search for content.")
        ixnonorDirText.Text = ixnonorFilesDir
        loadKeywords(1, 0)
    End Sub
    Private Sub ixnonorDirText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ixnonorDirText.Click
        MsgBox("Ixnonor File Directory: " + ixnonorDirText.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds folderCombo from the tSelection rows belonging to userId. Any error closes the
    ''' reader if it is open, disposes the adapter and reports the form, method and error text.
    ''' </summary>
    Private Sub loadFolderCombo()
        Dim fadapter As New OleDb.OleDbDataAdapter
        On Error GoTo 888
        folderCombo.Items.Clear()
        ' The "--" placeholder keeps index 0 valid even when the user has no folders, so the
        ' SelectedIndex = 0 below cannot fail.
        folderCombo.Items.Add("--")
        ' No ORDER BY is given, so folders appear in whatever order the database returns them.
        fadapter.SelectCommand = New OleDb.OleDbCommand("select * from tSelection" & " where userId =" & userId, con)
        Dim freader As OleDb.OleDbDataReader = fadapter.SelectCommand.ExecuteReader
        While freader.Read
            folderCombo.Items.Add(freader("folderName"))
        End While
        folderCombo.SelectedIndex = 0
        freader.Close()
        freader = Nothing
        fadapter.Dispose()
        Exit Sub
888:    If freader IsNot Nothing AndAlso Not freader.IsClosed Then freader.Close()
        fadapter.Dispose()
        MsgBox(Me.Name + ":" + System.Reflection.MethodInfo.GetCurrentMethod.Name + "::" + Err.Description)
    End Sub

    ''' <summary>
    ''' Clears and refills currentFiles so its items line up one to one, by index, with
    ''' currentSelection. Each entry is formatted with the format chosen in displayCombo.
    ''' </summary>
    Public Sub updateCurrentSelection()
        On Error GoTo 888
        currentFiles.Items.Clear()
        For i = 0 To currentSelection.Items.Count - 1
            currentFiles.Items.Add(currentSelection.Items(i).getDisplayString(displayCombo.SelectedIndex))
        Next

        Exit Sub
888:    MsgBox(Me.Name + ":" + System.Reflection.MethodInfo.GetCurrentMethod.Name + "::" + Err.Description)
    End Sub

    Private Sub displayCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles displayCombo.SelectedIndexChanged
        updateCurrentSelection()
    End Sub

    ''' <summary>
    ''' Toggles keywordBox. Opening it reloads the keywords, and it refuses to open when
    ''' currentFiles is empty.
    ''' </summary>
    Private Sub showButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showButton.Click
        If currentFiles.Items.Count < 1 Then
            MsgBox("No Files in current selection")
            Exit Sub
        End If
        If keywordBox.Visible = False Then
            keywordBox.Items.Clear()
            keywordBox.Visible = True
            keywordBox.AllowDrop = True
            loadKeywordBox()
        Else
            keywordBox.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Copies the keywords collection afresh on every call. If that leaves no items, it warns and
    ''' hides the box, so an empty keywordBox is never left showing.
    ''' </summary>
    Private Sub loadKeywordBox()
        keywordBox.Items.Clear()
        For i = 0 To keywords.Items.Count - 1
            keywordBox.Items.Add(keywords.Items(i))
        Next
        If keywordBox.Items.Count < 1 Then
            MsgBox("Current selected Files have no keywords indexed.")
            keywordBox.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Appends the clicked keyword to the search words unless an identical word is already there.
    ''' The duplicate check is an exact match on each piece of searchWordText split at ";" &amp;
    ''' Chr(30).
    ''' </summary>
    Private Sub keywordBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keywordBox.Click
        On Error GoTo 888
        If keywordBox.SelectedIndex < 0 Then Exit Sub
        Dim words() As String = Split(searchWordText.Text, ";" & Chr(30))
        Dim found As Boolean = False
        Dim i As Integer
        While i <= UBound(words) And Not found
            If keywordBox.Text = words(i) Then found = True
            i = i + 1
        End While
        If found = False Then
            ' The separator is added only when text already exists, so the first word has none in
            ' front. For example, "apple" plus a click on "pear" gives "apple;" & Chr(30) &
            ' "pear".
            If Len(searchWordText.Text) > 0 Then
                searchWordText.Text = searchWordText.Text & ";" & Chr(30)
            End If
            searchWordText.Text = searchWordText.Text & keywordBox.Text
        Else
            PauseProg(messageLabel, "Already selected.", 1, 1)
        End If
        ' Whether or not the word was added, the list closes and the filter text resets. Clearing
        ' getKWText raises TextChanged, but that handler exits on empty text before it sets
        ' Visible, so the box stays hidden.
        keywordBox.Visible = False
        getKWText.Text = ""
        Exit Sub
888:    MsgBox(Me.Name + ":" + System.Reflection.MethodInfo.GetCurrentMethod.Name + "::" + Err.Description)
    End Sub

    Private Sub getKwText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles getKWText.KeyDown
        On Error Resume Next
        ' The Down arrow hands focus from the filter box to the first keyword, but only when the
        ' list is showing and has items.
        If e.KeyCode = Keys.Down Then
            If keywordBox.Visible = True And keywordBox.Items.Count > 0 Then
                keywordBox.Focus()
                keywordBox.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads keywordBox on each edit and highlights the first keyword that is not less than the
    ''' typed text, compared in upper case. In an ascending list this lands on the first match or
    ''' the next word after it. For example, with "ALPHA", "BETA" and "BRAVO", typing "br" passes
    ''' "ALPHA" and "BETA" and selects "BRAVO" at index 2.
    ''' </summary>
    Private Sub getKwText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles getKWText.TextChanged
        On Error GoTo 888
        If currentFiles.Items.Count < 1 Then
            MsgBox("No Files in current selection. No nested search applicable.")
            Exit Sub
        End If
        loadKeywordBox()
        If keywordBox.Items.Count < 1 Then
            MsgBox("Selected files have no keywords indexed.")
            Exit Sub
        End If
        Dim text As String = getKWText.Text
        text = Trim(text)

        ' Blank or all-space text stops here, before the box is made visible.
        If Len(text) = 0 Then
            Exit Sub
        End If
        Dim i As Integer = 0
        Dim found As Boolean = False
        keywordBox.Visible = True
        ' If every keyword is less than the text, the loop ends with nothing newly selected while
        ' the box stays visible.
        While i <= keywordBox.Items.Count - 1 And Not found
            If UCase(keywordBox.Items(i).ToString) >= UCase(text) Then
                found = True
                keywordBox.SelectedIndex = i
            End If
            i = i + 1
        End While
        Exit Sub
888:    MsgBox(Me.Name + ":" + System.Reflection.MethodInfo.GetCurrentMethod.Name + "::" + Err.Description)
    End Sub



    ''' <summary>
    ''' Clears every chosen search word and the filter text, and closes the keyword list.
    ''' </summary>
    Private Sub clearKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearKButton.Click
        searchWordText.Text = ""
        keywordBox.Visible = False
        getKWText.Text = ""
    End Sub
End Class
