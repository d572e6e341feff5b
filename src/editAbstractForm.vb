''' <summary>
''' Lets the user view, extract, edit and save the stored abstract of each file in the shared
''' current selection. The list box currentFiles is rebuilt from currentSelection in the same order,
''' so row i of the list box is always the item currentSelection.Items(i), and every handler relies
''' on that match. An abstract is read from tIndex by full file name, edited by hand or with
''' extracted text and keywords, and written back by docId with an abstractUpdated stamp. The
''' listChanged flag records unsaved edits and is checked before moving to another file or leaving
''' the form, and currentIndex lets a declined move restore the earlier row.
''' </summary>
Public Class editAbstractForm
    Private keywordFileName As String
    Private fileName As String
    Private targetPath As String
    ''' <summary>
    ''' Set True by any edit to abstractText while a row is selected or by an extract; reset to
    ''' False after a load, save, clear, remove or sort.
    ''' </summary>
    Private listChanged As Boolean = False

    ''' <summary>
    ''' Row whose abstract was last loaded by loadAbstractButton_Click; the selection goes back here
    ''' when the user declines to discard unsaved changes.
    ''' </summary>
    Dim currentIndex As Integer
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub editAbstractForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The zoom base is reset to 1.0 so that resizeForm runs only when the current zoom differs
        ' from the unscaled layout.
        previousZoomSize = 1.0
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If
        displayCombo.SelectedIndex = displayFormat
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        headLabel.BackColor = Color.FromArgb(ixnonorColors(3))
        currentFiles.BackColor = Color.FromArgb(ixnonorColors(3))
        keywordList.BackColor = Color.FromArgb(ixnonorColors(3))
        '---------------------------------------------------------------
        '--- For Tooltips
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000

        ToolTip1.SetToolTip(displayCombo, "Change display format of file name")
        ToolTip1.SetToolTip(retrieveButton, "Retrieve Selection from saved selection folders or Rename a selection.")
        ToolTip1.SetToolTip(saveButton, "Save current selection in a selection folder.")
        ToolTip1.SetToolTip(numFoundButton, "Get the number of files in the list.")
        ToolTip1.SetToolTip(clearFoundButton, "Clear the current selection.")
        ToolTip1.SetToolTip(removeFoundButton, "Remove the selected fileNames from the list.")
        ToolTip1.SetToolTip(sortFoundButton, "Sort the current selection.")
        ToolTip1.SetToolTip(viewFoundButton, "View the selected file with associated application, if applicable.")
        ToolTip1.SetToolTip(extractButton, "Extract the first 100 or N characters from the content of the file and Append to the Abstract.")
        ToolTip1.SetToolTip(loadAbstractButton, "Load abstract of the selected File (when the auto-load is checked off).")
        ToolTip1.SetToolTip(saveAbstractButton, "Save abstract of the selected File.")
        ToolTip1.SetToolTip(loadKwButton, "Load the keywords.")
        ToolTip1.SetToolTip(selectkwButton, "Select Keywords for the abstract.")
        ToolTip1.SetToolTip(kwStartText, "Put in leading characters of the Keyword you have in mind.")
        ToolTip1.SetToolTip(getNewButton, "Get the valid files with abstract Not yet updated since being imported.")
        ToolTip1.SetToolTip(abstractNCombo, "The number of characters to be extracted from the content as abstract.")

        '------------------------------------------------------
        ixnonorDirText.Text = ixnonorFilesDir
        ' FindStringExact returns -1 when no item matches maxRecord2, which leaves maxCombo with
        ' no selection.
        maxCombo.SelectedIndex = maxCombo.FindStringExact(maxRecord2)
        Dim i As Integer
        ' Selects the entry whose leading number equals abstractN, e.g. "100" gives 100; if no
        ' entry matches, the selection is left as it is, and if several match the last one wins.
        For i = 0 To abstractNCombo.Items.Count - 1
            If Val(abstractNCombo.Items(i)) = abstractN Then
                abstractNCombo.SelectedIndex = i
            End If
        Next
    End Sub

    Private Sub ixnonorDirText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ixnonorDirText.Click
        MsgBox("Ixnonor File Directory: " & ixnonorDirText.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds the list box from currentSelection using the chosen display format, keeping indexes
    ''' aligned; it is public so that code outside this form can refresh the list.
    ''' </summary>
    Public Sub updateCurrentSelection()
        On Error GoTo 888
        currentFiles.Items.Clear()
        Dim i As Integer
        For i = 0 To currentSelection.Items.Count - 1
            currentFiles.Items.Add(currentSelection.Items(i).getDisplayString(displayCombo.SelectedIndex))
        Next

        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Every format change rebuilds all display strings, because the list box holds strings and not
    ''' the items.
    ''' </summary>
    Private Sub displayCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles displayCombo.SelectedIndexChanged
        updateCurrentSelection()
    End Sub

    ''' <summary>
    ''' currentSelection may have been changed while the folder dialog in mode 1 was open, so the
    ''' list is rebuilt after it closes.
    ''' </summary>
    Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click
        folderForm.setMode(1)
        folderForm.ShowDialog()
        folderForm.Close()
        updateCurrentSelection()
    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        ' Saving an empty selection is allowed after confirmation, per the prompt, so that a saved
        ' selection can be erased.
        If currentFiles.Items.Count = 0 Then
            Dim ans As Integer = MsgBox("No files in current selection.(You can proceed to erase a saved selection.) Continue?", MsgBoxStyle.YesNo)
            If ans = vbNo Then
                Exit Sub
            End If
        End If
        folderForm.setMode(0)
        folderForm.ShowDialog()
        folderForm.Close()
    End Sub


    Private Sub numFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numFoundButton.Click
        MsgBox("Number of files in List: " & currentFiles.Items.Count)
    End Sub

    ''' <summary>
    ''' The abstract and flag are cleared as well, so no warning about unsaved changes is left
    ''' pointing at a file that is no longer listed.
    ''' </summary>
    Private Sub clearFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearFoundButton.Click
        clearDoc(currentFiles)
        messageLabel.Text = ""
        abstractText.Text = ""
        listChanged = False
    End Sub

    Private Sub removeFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeFoundButton.Click
        removeDoc(currentFiles)
        messageLabel.Text = ""
        abstractText.Text = ""
        listChanged = False
    End Sub

    Private Sub sortFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortFoundButton.Click
        ' The display format is passed along, so the sort works on the form's current display
        ' setting.
        sortListDoc(Me, currentFiles, displayCombo.SelectedIndex)
        abstractText.Text = ""
        listChanged = False
    End Sub

    Private Sub viewFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewFoundButton.Click
        ' Viewing needs exactly one selected row, because SelectedIndex names only one file.
        If currentFiles.SelectedItems.Count > 1 Then
            MsgBox("Please Select 1 file to view only.")
            Exit Sub
        End If
        If currentFiles.SelectedItems.Count = 0 Then
            MsgBox("No file selected. ")
            Exit Sub
        End If
        doc = currentSelection.Items(currentFiles.SelectedIndex)
        search.viewFile(doc.getFileFullName)
    End Sub

    ''' <summary>
    ''' Adds files whose abstract was never updated and that are not suppressed, skipping files that
    ''' includeFile rejects or that are already in currentSelection. With a maximum of 500 and 498
    ''' files listed, at most 2 are added before "Max. reached." Both lists receive each new item so
    ''' their indexes stay aligned, and k counts only the files actually added.
    ''' </summary>
    Private Sub getNewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles getNewButton.Click
        Dim adp As New OleDb.OleDbDataAdapter
        Dim dr As OleDb.OleDbDataReader
        Dim fullName As String
        Dim k As Integer
        On Error GoTo 888
        adp.SelectCommand = New OleDb.OleDbCommand("select * from tIndex where abstractUpdated = 0 and suppress=0 ", con)
        dr = adp.SelectCommand.ExecuteReader
        While dr.Read
            ' maxCombo.Text is converted to a number for this comparison, so the maximum is
            ' checked before each new row is added.
            If currentFiles.Items.Count >= maxCombo.Text Then
                MsgBox("Max. reached.")
                Exit While
            End If
            fullName = dr("fileFullName")
            If includeFile(fullName) Then
                ' FindStringExact returns -1 when no entry's text matches fullName, and only then
                ' is the file added.
                If currentSelection.FindStringExact(fullName) < 0 Then 'Not Find
                    doc = New ClassData.fileClassFileName(dr)
                    currentSelection.Items.Add(doc)
                    currentFiles.Items.Add(doc.getDisplayString(displayCombo.SelectedIndex))
                    k += 1
                End If
            End If
        End While
666:
        dr.Close()
        adp.SelectCommand.Dispose()
        MsgBox("Number of Additional files with abstract not yet updated: " & k)
        adp.Dispose()
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name() & "::" & Err.Description)
        If dr IsNot Nothing Then dr.Close()
        If adp.SelectCommand IsNot Nothing Then adp.SelectCommand.Dispose()
        adp.Dispose()
    End Sub

    ''' <summary>
    ''' With auto-load on, loadAbstractButton_Click does the unsaved check and the loading.
    ''' Otherwise the user confirms any discard and the abstract box is emptied.
    ''' </summary>
    Private Sub currentFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles currentFiles.Click
        If autoLoadCheck.Checked Then
            loadAbstractButton_Click(sender, e)
        Else
            If listChanged Then
                If MsgBox("Changes in Abstract not yet saved. Proceed with next? ", MsgBoxStyle.YesNo) = vbNo Then
                    currentFiles.SelectedIndex = currentIndex
                    Exit Sub
                End If
            End If
            ' Emptying the text raises TextChanged, which sets listChanged to True while a row is
            ' selected, so the reset on the next line must come after it.
            abstractText.Text = ""
            listChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Keyboard navigation goes through the click logic; KeyDown and KeyUp both call it, so each
    ''' key press runs it twice.
    ''' </summary>
    Private Sub currentFiles_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles currentFiles.KeyDown
        currentFiles_Click(sender, e)
    End Sub

    Private Sub currentFiles_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles currentFiles.KeyUp
        currentFiles_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Appends text taken from the selected file's content to the current abstract, with the length
    ''' set by abstractNCombo. File types 100 and 200 are refused, which the message describes as
    ''' image and non-formatted text files.
    ''' </summary>
    Private Sub extractButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles extractButton.Click
        Dim text As String
        Dim fileType As Integer
        Dim updateIxnonor As ClassUpdateIxnonor
        On Error GoTo 888
        If currentFiles.SelectedIndex < 0 Then
            MsgBox("No file selected")
            Exit Sub
        End If
        doc = currentSelection.Items(currentFiles.SelectedIndex)
        fileType = search.getFileType(doc.getFileName)
        messageLabel.Visible = True
        messageLabel.Text = " ... Please wait ..."
        ' DoEvents lets the "Please wait" label paint before the extraction, which may take some
        ' time.
        Application.DoEvents()
        updateIxnonor = New ClassUpdateIxnonor
        If fileType <> 100 And fileType <> 200 Then
            text = updateIxnonor.getText(doc.getDocId, doc.getFileFullName, fileType, 0)
            text = updateIxnonor.getAbstract(text, abstractNCombo.Text)
            ' An empty or all-blank result leaves the abstract untouched and shows possible causes
            ' instead.
            If Len(Trim(text)) = 0 Then
                MsgBox("No text can be extracted because either: " & vbCrLf & "(1) The file contains picture only " & _
                "Or" & vbCrLf & "(2) For PDF files, iFilter.dll was deleted or " & _
                "Not installed. If Acrobat Reader 10 or above is installed lately, iFilter by Acrobat could be removed. If that is the case, you need to reinstall iFilter again. " & _
                "Or " & vbCrLf & "(3) the file has just been moved.")
            Else
                abstractText.Text = abstractText.Text & text
                listChanged = True
            End If
        Else
            PauseProg(messageLabel, "No text can be extracted for image and nonFormatted text files.", 2L, 1)
        End If
666:
        messageLabel.Text = ""
        updateIxnonor = Nothing
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name() & "::" & Err.Description)
        updateIxnonor = Nothing
    End Sub

    ''' <summary>
    ''' The manual load button is only useful when loading does not happen on each click.
    ''' </summary>
    Private Sub autoLoadCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles autoLoadCheck.Click
        If autoLoadCheck.Checked Then
            loadAbstractButton.Enabled = False
        Else
            loadAbstractButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Asks before discarding unsaved edits, then records the row in currentIndex and loads its
    ''' abstract from tIndex by full file name. A null abstract shows as empty, and if no row is
    ''' found the text box keeps its previous contents.
    ''' </summary>
    Private Sub loadAbstractButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadAbstractButton.Click
        Dim adp As New OleDb.OleDbDataAdapter
        Dim ds As DataSet
        Dim dr As DataRow
        Dim ans As Integer
        On Error GoTo 888
        If currentFiles.SelectedIndex < 0 Then
            MsgBox("No file selected")
            Exit Sub
        End If
        If listChanged Then
            ans = MsgBox("Changes in Abstract not yet saved. Proceed with next? ", MsgBoxStyle.YesNo)
            If ans = vbNo Then
                currentFiles.SelectedIndex = currentIndex
                Exit Sub
            End If
        End If
        currentIndex = currentFiles.SelectedIndex
        doc = currentSelection.Items(currentFiles.SelectedIndex)
        ' OleDb binds "?" placeholders by position, so the parameter name given below is only a
        ' label.
        adp.SelectCommand = New OleDb.OleDbCommand("select * from tIndex where fileFullName=? ", con)
        adp.SelectCommand.Parameters.AddWithValue("@fileFullName", doc.getFileFullName)
        ds = New DataSet
        adp.Fill(ds, "tIndex")
        If ds.Tables("tIndex").Rows.Count > 0 Then
            dr = ds.Tables("tIndex").Rows(0)
            If Not IsDBNull(dr("abstract")) Then
                abstractText.Text = dr("abstract")
            Else
                abstractText.Text = ""
            End If
        End If
        ' Setting abstractText above raised TextChanged and set the flag, so it is cleared here to
        ' mark the loaded text as unchanged.
        listChanged = False
        dr = Nothing
        ds.Dispose()
        adp.Dispose()
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Trims the abstract, confirms if it is empty, then updates the tIndex row by docId. Because
    ''' the abstractUpdated stamp is written, that file no longer matches the query in
    ''' getNewButton_Click.
    ''' </summary>
    Private Sub saveAbstractButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveAbstractButton.Click
        Dim cmd As OleDb.OleDbCommand
        Dim ans As Integer
        On Error GoTo 888
        If currentFiles.SelectedIndex < 0 Then
            MsgBox("No file selected.")
            Exit Sub
        End If
        ' Trimming rewrites the text and sets listChanged again; the flag is cleared only after a
        ' successful update.
        abstractText.Text = Trim(abstractText.Text)
        If Len(abstractText.Text) = 0 Then
            ans = MsgBox("No text detected in Abstract.  Continue to save ?", MsgBoxStyle.YesNo)
            If ans = vbNo Then
                Exit Sub
            End If
        End If
        doc = currentSelection.Items(currentFiles.SelectedIndex)
        ' The parameters below must be added in the same order as the "?" markers: abstract,
        ' abstractUpdated, docId.
        cmd = New OleDb.OleDbCommand("Update tIndex set abstract=?, " & _
                                     "abstractUpdated =? " & _
                                     "where docId=?", con)
        cmd.Parameters.AddWithValue("@abstract", abstractText.Text)
        ' The date-time string must parse as a Double, so the stamp is stored in numeric form.
        cmd.Parameters.AddWithValue("@abstractUpdated", CStr(CDbl(datetimeObject.getDateTimeString)))
        cmd.Parameters.AddWithValue("@docId", CLng(doc.getDocId))
        cmd.ExecuteNonQuery()
        MsgBox("Abstract for File: '" & doc.getFileName & "' Saved. ")
        cmd = Nothing
        listChanged = False
        ' With removeCheckBox checked, the just-saved entry is handed to removeDoc, so working
        ' through the list shortens it.
        If removeCheckBox.Checked Then
            removeDoc(currentFiles)
            abstractText.Text = ""
        End If
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Any change sets the flag while a row is selected, including changes made by code, which is
    ''' why loads and saves reset it afterwards.
    ''' </summary>
    Private Sub abstractText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles abstractText.TextChanged
        If currentFiles.SelectedIndex < 0 Then Exit Sub
        listChanged = True
    End Sub

    Private Sub loadKwButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadKwButton.Click
        ' loadKeywords fills the shared keywords list, which is then copied in full into
        ' keywordList.
        loadKeywords(2, 0)
        Dim i As Integer
        Dim n As Integer
        keywordList.Items.Clear()
        n = keywords.Items.Count - 1
        For i = 0 To n
            keywordList.Items.Add(keywords.Items(i))
        Next
    End Sub

    ''' <summary>
    ''' Appends each selected keyword to the abstract, each preceded by a space; the append sets
    ''' listChanged through TextChanged.
    ''' </summary>
    Private Sub selectkwButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selectkwButton.Click
        If keywordList.SelectedItems.Count = 0 Then
            MsgBox("No keyword selected.")
            Exit Sub
        End If

        If currentFiles.SelectedItems.Count = 0 Then
            MsgBox("No file selected.")
            Exit Sub
        End If

        If keywordList.SelectedItems.Count > 0 Then
            Dim i As Integer
            For i = 0 To keywordList.SelectedItems.Count - 1
                abstractText.Text = abstractText.Text & " " & keywordList.SelectedItems(i).ToString
            Next
        End If

    End Sub

    ''' <summary>
    ''' Finds the first keyword that sorts at or after the typed text and also contains it, ignoring
    ''' case, then shows up to 11 keywords starting there. With "ca" and the keywords apple, cable,
    ''' car, apple sorts before "CA", cable matches, and the list shows cable and car.
    ''' </summary>
    Private Sub kwStartText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kwStartText.TextChanged
        On Error GoTo 888
        Dim s As String
        Dim i As Integer
        Dim k As Integer
        Dim found As Boolean
        Dim xx As Integer
        s = kwStartText.Text
        s = Trim(s)
        ' Blank input exits before the list is cleared, so the previous suggestions stay on
        ' screen.
        If Len(s) = 0 Then Exit Sub
        If keywords Is Nothing Then
            MsgBox("No keywords loaded.")
            Exit Sub
        End If
        If keywords.Items.Count <= 0 Then
            MsgBox("No keywords loaded.")
            Exit Sub
        End If
        i = 0
        found = False
        keywordList.Items.Clear()
        keywordList.Visible = False
        While i <= keywords.Items.Count - 1 And found = False
            If UCase(keywords.Items(i).ToString) >= UCase(s) Then
                ' Both sides are uppercased, so this binary InStr works as a case-insensitive
                ' substring test.
                xx = InStr(UCase(keywords.Items(i).ToString), UCase(s), CompareMethod.Binary)
                If xx > 0 Then
                    found = True
                Else
                    i = i + 1
                End If
            Else
                i = i + 1
            End If
        End While
        If i < 0 Then
            i = 0
        Else
            keywordList.Visible = True
            keywordList.AllowDrop = True
            k = 0
            ' If nothing matched, i equals the keyword count, so the list is made visible but
            ' stays empty.
            For j = i To keywords.Items.Count - 1
                keywordList.Items.Add(keywords.Items(j))
                k = k + 1
                If k = 11 Then Exit For
            Next
        End If
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name() & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Returns False only when there are unsaved edits and the user answers No; the exit and back
    ''' buttons both depend on it.
    ''' </summary>
    Public Function checkCloseOK() As Boolean
        Dim ans As Integer

        If listChanged Then
            ans = MsgBox("Changes in Abstract not yet saved. Proceed to exit? ", MsgBoxStyle.YesNo)
            If ans = vbNo Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The form is closed first, and then topForm.go34 is called.
    ''' </summary>
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        If Not checkCloseOK() Then Exit Sub
        Me.Close()
        topForm.go34()
    End Sub

    ''' <summary>
    ''' Follows the same unsaved-changes check as exit, but then returns to the main menu.
    ''' </summary>
    Private Sub backButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backButton.Click
        If Not checkCloseOK() Then Exit Sub
        Me.Close()
        topForm.showMainMenuForm()
    End Sub

End Class
