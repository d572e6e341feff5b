' Lists the files of currentSelection in currentFiles, shows the stored tIndex values of one
' clicked file in a panel of per-classifier controls, and writes the ticked classifiers to every
' selected file with one UPDATE each. initialiseLabels builds the panel and hooks each tick and
' value control to valueChanged, which raises listChanged. currentFiles_Click, checkCloseOK and
' the exit buttons ask before the edits that flag marks are dropped. currentIndex names the list
' position whose values are loaded, and every action that rebuilds, clears, trims or sorts the
' list, or resets the panel, sets it back to -1. During a save fixButtons locks the form, and
' Cancel sets abort, which the file loop reads between files.
Imports System.Data.OleDb

''' <summary>
''' Index > Classification: shows and saves the classifier values (tIndex index1..indexN) of the
''' files of the current selection. Stored forms: type 1 the indexId ("5"), type 2 the ids sorted
''' and comma-wrapped (",3,7,", ",0," for none), type 3 the number.
''' </summary>
Public Class editClassifyDocForm
    ''' <summary>
    ''' Held as Object because an entry is a combo, a list or a text box depending on table type.
    ''' </summary>
    Dim classifierValues() As Object
    ''' <summary>
    ''' Second value box of each classifier; this form only hides the numeric classifiers' ones and
    ''' never reads them.
    ''' </summary>
    Dim classifierValues2() As Object
    ''' <summary>
    ''' Indexed from 1 in step with tables(i) and tableValues(i); no loop in this form touches
    ''' element 0.
    ''' </summary>
    Dim classifierCheckBoxes() As CheckBox
    Dim classifierExpands() As Button
    Dim classifierOrCombos() As ComboBox
    ''' <summary>
    ''' True once a tick or value changes while a file is selected; loading, saving, resetting, and
    ''' clearing, trimming or sorting the list set it back to False.
    ''' </summary>
    Dim listChanged As Boolean = False
    ''' <summary>
    ''' List position whose stored values the panel shows, or -1 when none is loaded; a single click
    ''' on this position does not reload.
    ''' </summary>
    Dim currentIndex As Integer = -1
    ''' <summary>
    ''' Set by Cancel while a save runs; the save loop stops before the next file, and fixButtons(1)
    ''' clears it.
    ''' </summary>
    Dim abort As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Exits at once while tables is Nothing, in which case the Load handler builds the panel.
        initialiseLabels()
    End Sub

    Private Sub editClassifyDocForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default instance can be built before loadTables has run (goSelected reads its Name on
        ' the first switch after login), so the panel is rebuilt from the current tables here,
        ' before the resize so that the new controls are scaled too.
        initialiseLabels()
        ' Marks the layout as being at zoom 1, so resizeForm runs only when currentZoomSize
        ' differs.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        classifyPanel.BackColor = Color.FromArgb(ixnonorColors(1))
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(displayCombo, "Change display format of file names.")
        ToolTip1.SetToolTip(retrieveButton, "Retrieve selection from a selection folder or Rename a selection.")
        ToolTip1.SetToolTip(saveButton, "Save current selection in a selection folder.")
        ToolTip1.SetToolTip(numFoundButton, "Get the number of files in the list.")
        ToolTip1.SetToolTip(clearFoundButton, "Clear the current selection.")
        ToolTip1.SetToolTip(removeFoundButton, "Remove the selected files from the list.")
        ToolTip1.SetToolTip(sortFoundButton, "Sort the current selection.")
        ToolTip1.SetToolTip(viewFoundButton, "View the selected file with associated application, if applicable.")
        ToolTip1.SetToolTip(currentFiles, "Click one file to load its classification; select several to classify them together.")
        ToolTip1.SetToolTip(saveClassButton, "Save the ticked classifiers for all selected files.")
        ToolTip1.SetToolTip(resButton, "Untick all classifiers and reset their values.")
        ToolTip1.SetToolTip(exitButton, "Exit to Edit Abstract.")
        ToolTip1.SetToolTip(backButton, "Go to the Main Menu.")
        ixnonorDirText.Text = ixnonorFilesDir
        ' The combo raises SelectedIndexChanged only when the index really changes, and that
        ' handler fills currentFiles through updateCurrentSelection.
        displayCombo.SelectedIndex = displayFormat
    End Sub

    Private Sub ixnonorDirText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ixnonorDirText.Click
        MsgBox("Ixnonor File Directory: " & ixnonorFilesDir)
    End Sub

    Public Sub updateCurrentSelection()
        On Error GoTo 888
        ' Positions in currentFiles match positions in currentSelection.Items, which loading,
        ' saving and viewing use to find the doc.
        currentFiles.Items.Clear()
        For i = 0 To currentSelection.Items.Count - 1
            currentFiles.Items.Add(currentSelection.Items(i).getDisplayString(displayCombo.SelectedIndex))
        Next
        ' The rebuilt list has no loaded file, so the next single click always loads one.
        currentIndex = -1
        Exit Sub
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub displayCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles displayCombo.SelectedIndexChanged
        updateCurrentSelection()
    End Sub

    ''' <summary>
    ''' Builds the panel as searchCForm does. A document holds one value per classifier, so the
    ''' Or/And combos and the second box and "To" label of numeric classifiers are hidden.
    ''' </summary>
    Public Sub initialiseLabels()
        On Error GoTo 888
        If tables Is Nothing Then Exit Sub
        initialiseLabelsSub(classifiercheckBox, classifierValueCombo, ListBox1, classifyPanel, classifierCheckBoxes, classifierValues, classifierValues2, toLabel, classifierExpands, classifierOrCombos)
        ' Type 1 values are combos, type 2 lists with an expand button, other types numeric text
        ' boxes; all report edits to valueChanged.
        For i = 1 To UBound(classifierCheckBoxes)
            AddHandler classifierCheckBoxes(i).Click, AddressOf allcheckBoxes_click
            If tables(i).getTableType = 1 Then
                AddHandler CType(classifierValues(i), ComboBox).SelectedIndexChanged, AddressOf valueChanged
            ElseIf tables(i).getTableType = 2 Then
                AddHandler CType(classifierValues(i), ListBox).SelectedIndexChanged, AddressOf valueChanged
                AddHandler classifierExpands(i).Click, AddressOf expandButtonClickHandler
                classifierOrCombos(i).Visible = False
            Else
                AddHandler CType(classifierValues(i), TextBox).TextChanged, AddressOf valueChanged
                classifierValues2(i).Visible = False
                ' The "To" label of classifier i is named "LabelA" & i.
                classifyPanel.Controls("LabelA" & i).Visible = False
            End If
        Next
        Exit Sub
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub allcheckBoxes_click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chkbox As CheckBox = sender
        ' Names are "CheckBoxA" & i (initialiseLabelsSub).
        Dim i As Integer = Val(Mid(chkbox.Name, 10))
        ' For "CheckBoxA12", Mid from character 10 gives "12", so the tick enables or disables
        ' classifier 12; a disabled control keeps its value.
        classifierValues(i).Enabled = classifierCheckBoxes(i).Checked
        If tables(i).getTableType = 2 Then classifierExpands(i).Enabled = classifierCheckBoxes(i).Checked
        ' A tick change is an unsaved edit too, as it changes what Save writes.
        valueChanged(sender, e)
    End Sub

    Private Sub valueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' As in editAbstractForm, nothing counts as unsaved while no file is selected.
        If currentFiles.SelectedIndex >= 0 Then listChanged = True
    End Sub

    Private Sub expandButtonClickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim button As Button = sender
        ' "EButton4" with "EButton" removed in any letter case gives Val("4") = 4.
        Dim i As Integer = Val(Replace(button.Name, "EButton", "", 1, -1, CompareMethod.Text))
        expandListForm.setListBox(classifierValues(i), classifierCheckBoxes(i).Text)
        expandListForm.ShowDialog()
    End Sub

    Private Sub resButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resButton.Click
        For i = 1 To UBound(classifierCheckBoxes)
            classifierCheckBoxes(i).Checked = False
            classifierValues(i).Enabled = False
            If tables(i).getTableType = 1 Then
                ' Entry 0, the same entry loadClassification shows when a stored id has no
                ' position.
                classifierValues(i).SelectedIndex = 0
            ElseIf tables(i).getTableType = 2 Then
                classifierValues(i).ClearSelected()
                classifierExpands(i).Enabled = False
            Else
                classifierValues(i).Text = ""
            End If
        Next
        ' Nothing ticked is left to save; clicking the file again reloads its values.
        currentIndex = -1
        listChanged = False
    End Sub

    ''' <summary>
    ''' Loads the stored values of the one selected file into the panel; the ticks stay as they are.
    ''' </summary>
    Private Sub loadClassification()
        Dim adp As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim dr As DataRow
        Dim field, s As String
        Dim flags() As Integer
        On Error GoTo 888
        ' doc is shared outside this form; the list position picks the same item in
        ' currentSelection.
        doc = currentSelection.Items(currentFiles.SelectedIndex)
        adp.SelectCommand = New OleDbCommand("select * from tIndex where docId = ?", con)
        adp.SelectCommand.Parameters.AddWithValue("@docId", CLng(doc.getDocId))
        adp.Fill(ds, "tIndex")
        ' With no tIndex row the controls keep what they showed, yet the file still counts as
        ' loaded below.
        If ds.Tables("tIndex").Rows.Count > 0 Then
            dr = ds.Tables("tIndex").Rows(0)
            For i = 1 To UBound(classifierCheckBoxes)
                field = tableValues(i).getFieldName
                ' Appending "" turns a DBNull field into an empty string before Trim.
                s = Trim(dr(field) & "")
                If tables(i).getTableType = 1 Then
                    flags = search.getIndex(1, field, Val(s), "")
                    ' A negative position means the stored id was not matched; the first entry is
                    ' shown instead.
                    If flags(0) < 0 Then flags(0) = 0
                    classifierValues(i).SelectedIndex = flags(0)
                ElseIf tables(i).getTableType = 2 Then
                    ' getIndex reads an empty piece as id 0, so the wrapping commas go first.
                    If s.StartsWith(",") Then s = Mid(s, 2)
                    If s.EndsWith(",") Then s = Mid(s, 1, Len(s) - 1)
                    ' For ",3,7," the call gets "3,7"; flags(j) = 1 then selects list entry j.
                    flags = search.getIndex(2, field, 0, s)
                    classifierValues(i).ClearSelected()
                    For j = 0 To UBound(flags)
                        If flags(j) = 1 Then classifierValues(i).SetSelected(j, True)
                    Next
                Else
                    ' Numeric values are shown as stored, without a check.
                    classifierValues(i).Text = s
                End If
            Next
        End If
        currentIndex = currentFiles.SelectedIndex
        ' Filling the controls raised their change events while a file was selected, so
        ' listChanged is cleared only after all are filled.
        listChanged = False
        ds.Dispose()
        adp.Dispose()
        Exit Sub
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub currentFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles currentFiles.Click
        On Error GoTo 888
        If currentFiles.SelectedIndex < 0 Then Exit Sub
        If Len(currentFiles.SelectedItem.ToString) > 50 Then
            ' Names over 50 characters show their tail: for 80 characters, Mid from 30 gives the
            ' last 51.
            messageLabel.Text = ".. " & Mid(currentFiles.SelectedItem.ToString, Len(currentFiles.SelectedItem.ToString) - 50)
            messageLabel.Visible = True
        Else
            messageLabel.Text = ""
        End If
        ' Several selected files are classified together with the values shown; only a single
        ' file, other than the one already loaded, is loaded.
        If currentFiles.SelectedItems.Count <> 1 Or currentFiles.SelectedIndex = currentIndex Then Exit Sub
        If listChanged Then
            If MsgBox("Changes in Classification not yet saved. Proceed with next? ", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                currentFiles.ClearSelected()
                ' Setting SelectedIndex by code raises no Click, so the old file is selected again
                ' without a reload and its edits stay.
                If currentIndex >= 0 Then currentFiles.SelectedIndex = currentIndex
                Exit Sub
            End If
        End If
        loadClassification()
        Exit Sub
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub currentFiles_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles currentFiles.KeyUp
        ' Arrow-key moves reach the same load path as clicks.
        currentFiles_Click(sender, e)
    End Sub

    Private Sub saveClassButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveClassButton.Click
        Dim cmd As OleDbCommand
        Dim setList As String = ""
        Dim values As New List(Of String)
        Dim s As String
        Dim classifiedDate As Double
        Dim n As Integer = 0
        On Error GoTo 888
        If currentFiles.SelectedItems.Count = 0 Then
            MsgBox("No file selected.")
            Exit Sub
        End If
        ' Each ticked classifier adds "field = ?, " to setList and its value to values in the same
        ' order, since ? parameters bind by position.
        For i = 1 To UBound(classifierCheckBoxes)
            If classifierCheckBoxes(i).Checked Then
                If tables(i).getTableType = 1 Then
                    If classifierValues(i).SelectedIndex < 0 Then
                        MsgBox("Please select value for classifier:" & i & ": " & tables(i).getTableLabel)
                        Exit Sub
                    End If
                    ' The stored form is the indexId of the entry at the selected position, not
                    ' the position itself.
                    s = tableValues(i).values(classifierValues(i).SelectedIndex).indexId
                ElseIf tables(i).getTableType = 2 Then
                    ' With nothing selected the array is empty (upper bound -1), the loop is
                    ' skipped and s ends as ",".
                    Dim ids(classifierValues(i).SelectedIndices.Count - 1) As Integer
                    For j = 0 To UBound(ids)
                        ids(j) = tableValues(i).values(classifierValues(i).SelectedIndices(j)).indexId
                    Next
                    ' Sorted and wrapped in commas, as searchCForm's like '%,id,%' expects.
                    Array.Sort(ids)
                    s = ","
                    For Each id In ids
                        s = s & id & ","
                    Next
                    ' Example: selected ids 7 and 3 give ",3,7,"; no selection gives ",0,".
                    If s = "," Then s = ",0,"
                Else
                    ' Writing the trimmed text back raises TextChanged; listChanged is cleared
                    ' anyway after the save.
                    classifierValues(i).Text = Trim(classifierValues(i).Text)
                    If Not IsNumeric(classifierValues(i).Text) Then
                        MsgBox("Please enter a number for classifier:" & i & ": " & tables(i).getTableLabel)
                        Exit Sub
                    End If
                    ' Str puts a leading space before a positive number, so " 12.50 " becomes Val
                    ' 12.5, then Str " 12.5", stored as "12.5".
                    s = Trim(Str(Val(classifierValues(i).Text)))
                End If
                ' Field names go into the SQL text; only the values are bound.
                setList = setList & tableValues(i).getFieldName & " = ?, "
                values.Add(s)
            End If
        Next
        If values.Count = 0 Then
            MsgBox("No classifier ticked. Please tick the classifier(s) to be saved.")
            Exit Sub
        End If
        ' One timestamp, taken once, stamps every file of this save.
        classifiedDate = CDbl(datetimeObject.getDateTimeString)
        fixButtons(0)
        ' Files updated before a Cancel stay updated; n counts only those.
        For k = 0 To currentFiles.SelectedIndices.Count - 1
            If abort Then Exit For
            doc = currentSelection.Items(currentFiles.SelectedIndices(k))
            ' A fresh command per file; its parameters follow the ? marks in order: the values,
            ' the date, then the docId.
            cmd = New OleDbCommand("update tIndex set " & setList & "classifiedDate = ? where docId = ?", con)
            For Each s In values
                cmd.Parameters.AddWithValue("@index", s)
            Next
            cmd.Parameters.AddWithValue("@classifiedDate", classifiedDate)
            cmd.Parameters.AddWithValue("@docId", CLng(doc.getDocId))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            n = n + 1
            If n Mod 100 = 0 Then
                messageLabel.Text = "Saving ... " & n
                ' DoEvents every 100 files lets the Cancel click run; without it abort could not
                ' change until the loop ends.
                Application.DoEvents()
            End If
        Next
        fixButtons(1)
        listChanged = False
        MsgBox("Classification saved for " & n & " file(s).")
        Exit Sub
888:    fixButtons(1)
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub cancelSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelSearchButton.Click
        abort = True
    End Sub

    ''' <summary>
    ''' Mode 0 disables every top-level control but the message label and Cancel; mode 1 undoes it.
    ''' </summary>
    Private Sub fixButtons(ByVal mode As Integer)
        For i = 0 To Me.Controls.Count - 1
            ' Mode 0 also disables Cancel here; it is enabled again just below.
            Me.Controls(i).Enabled = (mode = 1)
        Next
        messageLabel.Enabled = True
        messageLabel.Visible = True
        cancelSearchButton.Enabled = (mode = 0)
        If mode = 0 Then
            suppressMenu()
        Else
            messageLabel.Text = ""
            unSuppressMenu()
            abort = False
        End If
    End Sub

    Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click
        folderForm.setMode(1)
        folderForm.ShowDialog()
        folderForm.Close()
        ' The list is rebuilt from currentSelection after the dialog, which also sets currentIndex
        ' to -1.
        updateCurrentSelection()
    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        If currentFiles.Items.Count = 0 Then
            If MsgBox("No files in current selection.(You can proceed to erase a saved selection.) Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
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

    Private Sub clearFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearFoundButton.Click
        clearDoc(currentFiles)
        messageLabel.Text = ""
        ' Positions no longer match what was loaded, so the panel counts as unloaded and its edits
        ' as dropped.
        currentIndex = -1
        listChanged = False
    End Sub

    Private Sub removeFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeFoundButton.Click
        removeDoc(currentFiles)
        messageLabel.Text = ""
        currentIndex = -1
        listChanged = False
    End Sub

    Private Sub sortFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortFoundButton.Click
        sortListDoc(Me, currentFiles, displayCombo.SelectedIndex)
        ' Sorting moves files to new positions, so currentIndex no longer names the loaded file.
        currentIndex = -1
        listChanged = False
    End Sub

    Private Sub viewFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewFoundButton.Click
        If currentFiles.SelectedItems.Count > 1 Then
            MsgBox("Please Select 1 file to view only.")
            Exit Sub
        End If
        If currentFiles.SelectedItems.Count = 0 Then
            MsgBox("No file selected. ")
            Exit Sub
        End If
        ' Exactly one file is selected here, so SelectedIndex is that file.
        doc = currentSelection.Items(currentFiles.SelectedIndex)
        search.viewFile(doc.getFileFullName)
    End Sub

    ''' <summary>
    ''' Returns False only when unsaved changes exist and the user answers No.
    ''' </summary>
    Public Function checkCloseOK() As Boolean
        If listChanged Then
            If MsgBox("Changes in Classification not yet saved. Proceed to exit? ", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        If Not checkCloseOK() Then Exit Sub
        ' Close runs before topForm opens the next form; an answer of No above keeps this form and
        ' its edits.
        Me.Close()
        topForm.go33()
    End Sub

    Private Sub backButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backButton.Click
        If Not checkCloseOK() Then Exit Sub
        Me.Close()
        topForm.showMainMenuForm()
    End Sub

End Class
