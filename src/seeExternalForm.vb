' Shows a working list of file names, and when a name is picked it loads the file into the tab
' that suits its format: rich text, plain text, image, web page, XML table or extracted text. The
' list is taken from externalSelection on Load and written back to it on FormClosing, so the
' selection outlives each opening of the form. Clicks, key presses and mouse-ups on the list all
' go through currentFiles_Click, which checks the file, shows its name and picks a display by
' suffix and by the type from search.getFileType. The buttons hand the list or the selection to
' other forms to save, retrieve, copy, view or print it. setCallPoint must be called before the
' form loads for the back button to appear.
Option Explicit On

Imports System.IO

''' <summary>
''' For Ixnonor v2.8.  Display Selected files and their formats at the same time.
''' allow for pre-selected list.
''' allow for auto-display of all file with appropriate format-dispay area.
''' </summary>
''' <remarks></remarks>
Public Class seeExternalForm
    ''' <summary>
    ''' Class-level state: most of these fields are not read in this file, and the loop counter i
    ''' below is shared by several handlers.
    ''' </summary>
    Private classifierLabels() As Label
    Private classifierValues() As Label
    Private temClassifierLabels() As String
    Private classifierValueStrings() As String
    Private temClassifierValues() As String
    Private labelsInitiated As Boolean = False
    Private fileName As String
    Private pathName As String
    Private continueShow As Boolean
    Private numDocNotFound As Integer
    Private processId As Integer
    Private oDocument As Object
    Private updateIxnonorObject As ClassUpdateIxnonor
    Private callPoint As Integer
    ''' <summary>
    ''' Rebuilt from the list's current selection by copyButton_Click and currentFiles_MouseUp
    ''' before it is read.
    ''' </summary>
    Private selectedFiles As New List(Of String)
    ''' <summary>
    ''' Index of the next list entry to print; printButton_Click sets it to 0 and each printText
    ''' page moves it forward.
    ''' </summary>
    Private printLine As Integer
    Private i As Integer

    Public Sub New()

        ' This call is required by the designer.
        On Error GoTo 888
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Exit Sub
888:
        ' Any error from InitializeComponent is caught here and shown in a message box, so
        ' construction still finishes.
        MsgBox(Me.Name & " New " & "Sorry, Please make sure that Acrobat reader is installed." & Err.Description)
    End Sub
    ''' <summary>
    ''' Only read in Load, so it must be set before the form is shown; any value above 0 makes
    ''' backButton visible.
    ''' </summary>
    Public Sub setCallPoint(ByVal _callPoint As Integer)
        callPoint = _callPoint
    End Sub

    Private Sub seeExternalForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Copies the list back to externalSelection, so the next Load starts from the same names.
        externalSelection.Items.Clear()
        For i = 0 To currentFiles.Items.Count - 1
                externalSelection.Items.Add(currentFiles.Items(i))
        Next i
        updateIxnonorObject = Nothing
    End Sub

    Private Sub seeExternalForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TabControl1.SelectedTab = TabPage4
        ' The form and header colours come from the shared ixnonorColors table, at indices 0 and
        ' 7.
        Me.BackColor = System.Drawing.Color.FromArgb(ixnonorColors(0))

        headLabel.BackColor = Color.FromArgb(ixnonorColors(7))
        headLabel2.BackColor = Color.FromArgb(ixnonorColors(7))
        ' Because previousZoomSize is set to 1 just before the test, the form is resized only when
        ' the global currentZoomSize is not 1.
        previousZoomSize = 1
        ' Index 0 makes imageComboBox_TextChanged set the picture box to Normal size mode.
        imageComboBox.SelectedIndex = 0
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        ' Fill list with files in the storage
        currentFiles.Items.Clear()
        ' The list is moved into currentFiles and externalSelection is emptied, so FormClosing can
        ' refill it without doubling entries.
        For i = 0 To externalSelection.Items.Count - 1
            currentFiles.Items.Add(externalSelection.Items(i))
        Next i
        externalSelection.Items.Clear()
        ToolTip1.ShowAlways = True 'Change to ... = False   To make sure that tooltip does not appear at start
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(retriveButton, "Retrieve files from a saved selection folder.")
        ToolTip1.SetToolTip(saveButton, "Save current selection in a selection.")
        ToolTip1.SetToolTip(numButton, "Get the number of files in the list.")
        ToolTip1.SetToolTip(clearButton, "Clear the list.")
        ToolTip1.SetToolTip(removeButton, "Remove the selected files from the list.")
        ToolTip1.SetToolTip(sortButton, "Sort the files in the list.")
        ToolTip1.SetToolTip(viewButton, "View the selected file with its associated application, if applicable.")
        ToolTip1.SetToolTip(printButton, "Print the file name list.")
        ToolTip1.SetToolTip(copyButton, "Copy the selected File(s).")
        ToolTip1.SetToolTip(goButton, "Go to the directory of the selected file.")
        ToolTip1.SetToolTip(exitButton, "Go to the Main Menu.")

        updateIxnonorObject = New ClassUpdateIxnonor
        'This allows us to skip the menu page in case of Add/Delete pages
        If callPoint > 0 Then backButton.Visible = True
    End Sub

    Private Sub retriveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retriveButton.Click
        ' Mode values follow the existing comments: 1 loads a saved selection and 0 saves one,
        ' both with the second argument 1.
        folderExternalForm.setMode(1, 1)      'Load directories (mode = 1) located in saveFolder 
        folderExternalForm.ShowDialog()
        folderExternalForm.Close()
    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        ' An empty list can still go on to the save dialog after a Yes, so that a saved selection
        ' can be erased.
        If currentFiles.Items.Count = 0 Then
            If MsgBox("No files in current selection.(You can proceed to erase a saved selection.) Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        folderExternalForm.setMode(0, 1)     'Load directories (mode = 0) located in saveFolder 
        folderExternalForm.ShowDialog()
        folderExternalForm.Close()
    End Sub

    Private Sub numButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numButton.Click
        MsgBox("Number of files in List: " & currentFiles.Items.Count)
    End Sub

    Private Sub clearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearButton.Click
        currentFiles.Items.Clear()
        ' The message is shown through PauseProg and then blanked once the display is cleared.
        PauseProg(messageLabel, "..Cleared ...", 1, 1)
        clearDisplay()
        messageLabel.Text = ""
    End Sub

    Private Sub removeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeButton.Click
        ' Zero, one and several selected entries each take their own path; a single entry is
        ' removed by its index.
        If currentFiles.SelectedItems.Count < 1 Then
            PauseProg(messageLabel, "No files selected.", 1, 1)
            Exit Sub
        ElseIf currentFiles.SelectedItems.Count = 1 Then
            currentFiles.Items.RemoveAt(currentFiles.SelectedIndex)
        Else
            ' The selected entries are copied first: under Mono a Remove clears the selection.
            For Each x As Object In New ArrayList(currentFiles.SelectedItems)
                currentFiles.Items.Remove(x)
            Next
        End If
        PauseProg(messageLabel, "..Removed ...", 1, 1)
        clearDisplay()
        messageLabel.Text = ""
    End Sub

    Private Sub sortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortButton.Click
        On Error GoTo 888
        ' Sorts the list in place, then clears the display because the shown file no longer
        ' matches the list position.
        sortListObject(Me, currentFiles)
        clearDisplay()
        Exit Sub
888:
        Me.Cursor = Cursors.Default         'Back to normal mouse cursor
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub viewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewButton.Click
        Dim user As String = "user01"
        Dim pwd As New Security.SecureString()
        pwd.AppendChar("x"c)
        ' Exactly one selected entry is passed on to search.viewExternalFile; zero or more than
        ' one stops with a message.
        If currentFiles.SelectedItems.Count > 1 Then
            MsgBox("Please Select 1 file only.")
            Exit Sub
        ElseIf currentFiles.SelectedItems.Count = 0 Then
            MsgBox("No file selected. ")
            Exit Sub
        End If
        search.viewExternalFile(CStr(currentFiles.SelectedItem))
    End Sub

    Private Sub printText(ByVal sender As Object, ByVal av As System.Drawing.Printing.PrintPageEventArgs)
        Dim printFont As New Font("Times New Roman", 11, FontStyle.Regular)
        ' Lines per page are the margin height divided by the font's line height, floored and
        ' never below 1; with room for 50 lines and 120 names, pages cover entries 0–49, 50–99 and
        ' 100–119.
        Dim linesPerPage As Integer = Math.Max(1, CInt(Math.Floor(av.MarginBounds.Height / printFont.GetHeight(av.Graphics))))
        ' lastLine is capped at the last list index, so the final page prints only the names that
        ' remain.
        Dim lastLine As Integer = Math.Min(printLine + linesPerPage, currentFiles.Items.Count) - 1
        virtualText.Text = ""
        For i = printLine To lastLine
            virtualText.Text = virtualText.Text + currentFiles.Items(i).ToString + vbCrLf
        Next i
        av.Graphics.DrawString(virtualText.Text, printFont, Brushes.Black, 10, 10)
        ' Each page is drawn as one block, and the remaining names go on the following pages.
        printLine = lastLine + 1
        ' Printing goes on while printLine is below the list count, so the PrintDocument calls
        ' this handler again for the next page.
        av.HasMorePages = printLine < currentFiles.Items.Count
    End Sub

    Private Sub copyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyButton.Click
        On Error GoTo 888
        If currentFiles.SelectedItems.Count < 1 Then
            MsgBox("No file Names Selected.")
            Exit Sub
        End If
        ' selectedFiles is rebuilt here from the current selection.
        selectedFiles.Clear()
        For i = 0 To currentFiles.SelectedItems.Count - 1
            selectedFiles.Add(currentFiles.SelectedItems(i).ToString)
        Next i
        ' The copy form gets a snapshot list of names, not the list box itself, so later changes
        ' to the selection do not affect it.
        copyFileForm.setSource(selectedFiles, 1)
        copyFileForm.ShowDialog()
        copyFileForm.Close()
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Keeps selectedFiles in step with the selection after each mouse click, then refreshes the
    ''' display for the focused entry.
    ''' </summary>
    Private Sub currentFiles_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles currentFiles.MouseUp
        On Error GoTo 888
        selectedFiles.Clear()
        For i = 0 To currentFiles.SelectedItems.Count - 1
            selectedFiles.Add(currentFiles.SelectedItems(i).ToString)
        Next i
        currentFiles_Click(sender, e)
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub printButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printButton.Click
        If currentFiles.Items.Count < 1 Then
            MsgBox("No file Name in List to be printed.")
            Exit Sub
        End If
        Try
            Dim process As New Printing.PrintDocument
            ' printText is attached as the page handler; each page it draws picks up from
            ' printLine.
            AddHandler process.PrintPage, AddressOf Me.printText

            Dim dialog As New PrintDialog()
            dialog.UseEXDialog = True
            If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                process.PrinterSettings = dialog.PrinterSettings
                ' printLine must be reset before Print, or a second print job would start where
                ' the last one stopped and print nothing.
                printLine = 0
                process.Print()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Sorry, Printing does not work.")
        End Try
    End Sub

    Private Sub goButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles goButton.Click
        On Error GoTo 888
        ' The target folder comes from a single file, so exactly one entry must be selected.
        If currentFiles.SelectedItems.Count <> 1 Then
            MsgBox("One and only 1 file Name need to be Selected.")
            Exit Sub
        End If
        Dim fileName As String = CStr(currentFiles.SelectedItem)
        If File.Exists(fileName) Then
            Dim fileInfo As New IO.FileInfo(fileName)
            ' The file dialog opens on the file's own folder with the file's name already filled
            ' in.
            OpenFileDialog1.InitialDirectory = fileInfo.DirectoryName
            OpenFileDialog1.FileName = fileInfo.Name
            OpenFileDialog1.ShowDialog()
        Else
            MsgBox("File name is invalid")
        End If
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    Private Sub displayCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles displayCheck.Click

        If Not displayCheck.Checked Then
            clearDisplay()
            messageLabel.Text = ""
            autoAll.Enabled = False        'Must come after the clearDisplay, as it 
            autoOthers.Enabled = False     '  will check both autoAll and autoOthers automatically
        Else
            autoAll.Enabled = True
            autoOthers.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' autoAll and autoOthers act as a pair where ticking one unticks the other; unticking one
    ''' leaves the other alone.
    ''' </summary>
    Private Sub autoAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autoAll.Click
        If Not autoAll.Checked Then Exit Sub
        autoOthers.Checked = False
    End Sub

    Private Sub autoOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autoOthers.Click
        If Not autoOthers.Checked Then Exit Sub
        autoAll.Checked = False
    End Sub

    ''' <summary>
    ''' Shared display routine for clicks, key presses and mouse-ups on the list. It works on
    ''' SelectedIndex, which is the focused entry when several are selected.
    ''' </summary>
    Private Sub currentFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tail, fileName As String
        Dim type, currentIndex, identify As Integer
        Dim suffix() As String
        Dim myFile As FileInfo
        Dim mySr As StreamReader
        On Error GoTo 888
        If currentFiles.SelectedIndex < 0 Then Exit Sub
        fileName = CStr(currentFiles.SelectedItem)
        type = search.getFileType(fileName)
        currentIndex = Me.currentFiles.SelectedIndex

        suffix = Split(fileName, ".")
        ' The suffix is the lower-cased text after the last dot, so "a.b.PDF" gives "pdf"; a name
        ' with no dot gives the whole name.
        tail = LCase$(suffix(UBound(suffix)))

        ' A name whose file no longer exists is dropped from the list, so the next click finds a
        ' valid entry.
        If Not My.Computer.FileSystem.FileExists(fileName) Then
            MsgBox("File not found.  It may have been moved.")
            currentFiles.Items.RemoveAt(currentIndex)
            Exit Sub
        End If

        clearDisplay()
        'Display the file name
        messageLabel.Visible = True
        Dim longFileName As String = fileName
        Dim maxLength As Integer = 70
        ' Long names are cut from the left; for a 100-character name, Mid starts at character 30
        ' and the label shows the last 71 characters after " ... ".
        If (Len(longFileName) > maxLength) Then
            messageLabel.Text = " ... " & Mid(longFileName, Len(longFileName) - maxLength)
        Else
            messageLabel.Text = longFileName
        End If
        ' With displayCheck off, a click only shows the file's name.
        If Not displayCheck.Checked Then Exit Sub       'Just display the file name on click

        'Display without launching the associated viewing program
        If autoAll.Checked Then                      'Display all formats in parallel auto
            search.viewExternalFile(fileName)
            Exit Sub
        Else
            ' The branches are tried in order, so a ".txt" file or type 1 goes to the text box
            ' before the image test on type 100 is reached.
            If tail = "rtf" Then
                identify = 0
                myFile = New FileInfo(fileName)
                ' RTF files larger than displayMax are not loaded, and the message points to the
                ' View button.
                If (myFile.Length > displayMax) Then
                    MsgBox("The RTF file size is > " & displayMax & " The display here may freeze. Please use 'View' ")
                    Exit Sub
                Else
                    rtfBox.LoadFile(fileName)     'RtfBox only
                End If
            ElseIf tail = "txt" Or type = 1 Then
                identify = 1
                mySr = New StreamReader(fileName)
                txtTextBox.Text = mySr.ReadToEnd 'Text only
                mySr.Close()
            ElseIf type = 100 Then
                PictureBox1.Visible = True
                identify = 2
                PictureBox1.Load(fileName)                    'Image only
            ElseIf tail = "htm" Or tail = "html" Or (tail = "pdf" And Not OS64) Then
                WebBrowser1.Visible = True                    'Acrobat Below win32
                identify = 3
                WebBrowser1.Navigate(fileName)
            ElseIf tail = "xml" Then                          'Xml
                identify = 4
                Dim xmlFile As System.Xml.XmlReader = System.Xml.XmlReader.Create(fileName, New System.Xml.XmlReaderSettings())
                Dim ds As New DataSet()
                ds.ReadXml(xmlFile)
                xmlFile.Close()
                ' Only the first table of the DataSet read from the XML is bound to the grid.
                DataGridView1.DataSource = ds.Tables(0)
                ds.Dispose()
            Else
                ' From here any error in this branch is skipped, and the routine goes on to select
                ' the tab.
                On Error Resume Next
                identify = 5          'Other format
                If type = 200 Then
                    'No need to extract text (which is PDF default), its formatName already having the extracted text
                    otherText.Text = ""         'Other format
                Else
                    ' All controls are disabled while text is extracted, so no other action can
                    ' start during the call.
                    fixButtons(0)               'All to disabled
                    otherText.Text = updateIxnonorObject.getText(-9, fileName, type, 0)   'Other format
                    fixButtons(1)               'All to enabled
                End If
                If autoOthers.Checked Then search.viewExternalFile(fileName)  'Auto display the associated application in addition to the above
            End If
        End If
        ' identify numbers the tabs in branch order: 0 RTF, 1 text, 2 image, 3 web, 4 XML, 5
        ' other.
        TabControl1.SelectedIndex = identify
        currentFiles.Focus()      'Otherwise cursor will be on the currentFiles list, so clear won't work
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Blanks the text displays and hides the picture and browser controls, which each branch turns
    ''' visible again when it uses them.
    ''' </summary>
    Private Sub clearDisplay()
        rtfBox.Text = ""
        txtTextBox.Text = ""
        otherText.Text = ""
        PictureBox1.Visible = False
        WebBrowser1.Visible = False
        messageLabel.Text = ""
    End Sub

    Private Sub currentFiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles currentFiles.KeyDown
        ' KeyDown and KeyUp both refresh the display, so one key press loads the focused file
        ' twice.
        currentFiles_Click(sender, e)
    End Sub

    Private Sub currentFiles_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles currentFiles.KeyUp
        currentFiles_Click(sender, e)
    End Sub

    Private Sub imageComboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles imageComboBox.SelectedIndexChanged
        ' The size mode is changed only when its name differs from the combo text; combo indices 0
        ' to 4 map to the five modes in order.
        If UCase(PictureBox1.SizeMode.ToString) <> UCase(imageComboBox.Text) Then
            If imageComboBox.SelectedIndex = 0 Then
                PictureBox1.SizeMode = PictureBoxSizeMode.Normal
            ElseIf imageComboBox.SelectedIndex = 1 Then
                PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
            ElseIf imageComboBox.SelectedIndex = 2 Then
                PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
            ElseIf imageComboBox.SelectedIndex = 3 Then
                PictureBox1.SizeMode = PictureBoxSizeMode.CenterImage
            ElseIf imageComboBox.SelectedIndex = 4 Then
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mode 0 disables every top-level control except messageLabel and adds a wait notice; any
    ''' other mode enables all controls and removes that notice.
    ''' </summary>
    Private Sub fixButtons(ByVal mode As Integer)
        Dim i As Integer
        If mode = 0 Then
            suppressMenu()
            For i = 0 To Me.Controls.Count - 1
                Me.Controls(i).Enabled = False
            Next i
            messageLabel.Enabled = True
            messageLabel.Text = messageLabel.Text & "... Please wait ..."
            ' DoEvents lets the disabled controls and the wait text repaint before the long
            ' extraction call blocks the form.
            Application.DoEvents()
        Else
            unSuppressMenu()
            For i = 0 To Me.Controls.Count - 1
                Me.Controls(i).Enabled = True
            Next i
            messageLabel.Text = Replace(messageLabel.Text, "... Please wait ...", "")
        End If
    End Sub

    ''' <summary>
    ''' Closing first runs FormClosing, which saves the list, before the main menu is shown.
    ''' </summary>
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
        topForm.showMainMenuForm()
    End Sub
    Private Sub backButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backButton.Click
        ' The back button closes this form and calls topForm.go01 instead of returning to the main
        ' menu.
        Me.Close()
        topForm.go01()
    End Sub
End Class
