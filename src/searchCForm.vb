' Lets the user pick values for a set of classifiers and finds indexed files whose tIndex rows
' match every checked classifier. The constructor builds one row of controls per classifier and
' wires its handlers, and the check boxes switch each row's inputs on and off. When a search runs,
' each checked row is first validated into relevantIds, relevantBIds or relevantCRanges. Those
' values are then turned into SQL conditions, and a reader loop appends matching files to
' currentSelection and currentFiles at the same positions. fixButtons locks the form during the
' loop, and the abort flag lets the Cancel button stop it.
Option Explicit On
Imports System.IO
Imports System.Data.OleDb
Imports Ixnonor.ClassData
Imports Ixnonor.Module1

Public Class searchCForm
    ''' <summary>
    ''' Per-classifier input controls, indexed from 1 like every array here. They are late-bound
    ''' because list-type rows use selectedIndex or selectedItems, while range rows use text.
    ''' </summary>
    Dim classifierValues() As Object
    ''' <summary>
    ''' Upper-bound text input, used only by range rows.
    ''' </summary>
    Dim classifierValues2() As Object
    Dim classifierCheckBoxes() As CheckBox
    ''' <summary>
    ''' Expand buttons and OR/AND combos exist only for type 2 rows, so other entries may be
    ''' Nothing, as initialiseLabels checks.
    ''' </summary>
    Dim classifierExpands() As Button
    Dim classifierOrCombos() As ComboBox
    ''' <summary>
    ''' Chosen indexId for each type 1 classifier, or -1 when unchecked; rebuilt on each search.
    ''' </summary>
    Dim relevantIds() As Integer
    ''' <summary>
    ''' Sorted, comma-joined indexIds for each type 2 classifier, or "-1" when unchecked.
    ''' </summary>
    Dim relevantBIds() As String
    Dim toLabels() As Label
    ''' <summary>
    ''' Low (column 0) and high (column 1) bound per range classifier. Unchecked rows get the
    ''' inverted sentinel pair 1e8 / -1e8, which no validated range can equal because low may not
    ''' exceed high.
    ''' </summary>
    Dim relevantCRanges(,) As Single
    ''' <summary>
    ''' Set by the Cancel button and polled inside the search loop, which only sees it because the
    ''' loop calls DoEvents.
    ''' </summary>
    Dim abort As Boolean = False
    Dim da As New OleDbDataAdapter
    Dim dr As OleDbDataReader

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        initialiseLabels()

    End Sub
    Private Sub searchCForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(displayCombo, "Change display format of file names.")
        ToolTip1.SetToolTip(searchButton, "Search.")
        ToolTip1.SetToolTip(resButton, "Reset.")
        ToolTip1.SetToolTip(retrieveButton, "Retrieve selection from a selection folder or Rename a selection.")
        ToolTip1.SetToolTip(saveButton, "Save selections to a selection folder.")
        ToolTip1.SetToolTip(numFoundButton, "Get number of files in the list.")
        ToolTip1.SetToolTip(clearFoundButton, "Clear the above list.")
        ToolTip1.SetToolTip(removeFoundButton, "Remove selected files from the list.")
        ToolTip1.SetToolTip(sortFoundButton, "Sort the files in the list.")
        ToolTip1.SetToolTip(viewFoundButton, "View the selected file with associated application, if applicable.")

        ' Resetting previousZoomSize to 1.0 makes the form resize whenever the current zoom is
        ' anything other than 1.
        previousZoomSize = 1.0
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If
        Me.BackColor = Color.FromArgb(CType(ixnonorColors(0), Integer))
        classifyPanel.BackColor = Color.FromArgb(CType(ixnonorColors(1), Integer))
        displayCombo.SelectedIndex = displayFormat
        ixnonorDirText.Text = ixnonorFilesDir
        ' If maxRecord2 is not one of the combo entries, FindStringExact returns -1 and no entry
        ' is selected.
        maxCombo.SelectedIndex = maxCombo.FindStringExact(maxRecord2)

    End Sub
    Private Sub ixnonorDirText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ixnonorDirText.Click
        MsgBox("Ixnonor File Directory: " & ixnonorFilesDir)
    End Sub
    ''' <summary>
    ''' Rebuilds the visible list from currentSelection in the chosen display format, so both lists
    ''' keep item i at the same position, which viewFoundButton relies on.
    ''' </summary>
    Public Sub updateCurrentSelection()

        On Error GoTo err1

        currentFiles.Items.Clear()
        For i = 0 To currentSelection.Items.Count - 1
            currentFiles.Items.Add(currentSelection.Items(i).getDisplayString(displayCombo.SelectedIndex))
        Next
        Exit Sub
err1:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub
    Private Sub displayCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles displayCombo.SelectedIndexChanged
        updateCurrentSelection()
    End Sub
    Private Sub allcheckBoxes_click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chkbox As CheckBox = sender

        ' The classifier index is read from the tenth character of the check box name onward. Val
        ' reads only leading digits, so a name whose tenth and eleventh characters are "12" gives
        ' i = 12.
        Dim i As Integer = Val(Mid(chkbox.Name, 10))

        If classifierCheckBoxes(i).Checked Then
            classifierValues(i).enabled = True
            ' Only type 3 rows have a second range box, and only type 2 rows have an expand button
            ' and an OR/AND combo.
            If tables.Item(i).getTableType = 3 Then
                classifierValues2(i).enabled = True
            End If
            If tables.Item(i).getTableType = 2 Then
                classifierExpands(i).Enabled = True
                classifierOrCombos(i).Enabled = True
            End If

        Else
            classifierValues(i).enabled = False
            If tables.Item(i).getTableType = 3 Then
                classifierValues2(i).enabled = False
            End If
            If tables.Item(i).getTableType = 2 Then
                classifierExpands(i).Enabled = False
                classifierOrCombos(i).Enabled = False
            End If
        End If

    End Sub
    Public Sub initialiseLabels()

        On Error GoTo err1

        ' The designer controls are passed in as templates, and the arrays come back filled by
        ' initialiseLabelsSub.
        initialiseLabelsSub(classifiercheckBox, classifierValueCombo, ListBox1, classifyPanel, classifierCheckBoxes, classifierValues, classifierValues2, toLabel, classifierExpands, classifierOrCombos)
        ' Index 0 is skipped here and in every other classifier loop, so rows start at 1.
        For i = 1 To UBound(classifierCheckBoxes)
            AddHandler classifierCheckBoxes(i).Click, AddressOf allcheckBoxes_click
            If classifierExpands(i) IsNot Nothing Then
                AddHandler classifierExpands(i).Click, AddressOf expandButtonClickHandler
            End If

        Next
        Exit Sub
err1:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub
    Private Sub resButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resButton.Click

        ' Unchecks every row and puts its inputs back to a blank or first-entry state before
        ' disabling them.
        For i = 1 To UBound(classifierCheckBoxes)
            classifierCheckBoxes(i).Checked = False
            If tables.Item(i).getTableType = 1 Then
                classifierValues(i).selectedIndex = 0
                classifierValues(i).enabled = False
            ElseIf tables.Item(i).getTableType = 2 Then
                ' Assigning -1 first drops any earlier selection, so only entry 0 is selected
                ' afterwards.
                classifierValues(i).selectedIndex = -1
                classifierValues(i).selectedIndex = 0
                classifierValues(i).enabled = False
            Else
                classifierValues(i).text = ""
                classifierValues2(i).text = ""
                classifierValues(i).enabled = False
                classifierValues2(i).enabled = False
            End If

        Next
    End Sub
    Private Sub cancelSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelSearchButton.Click
        abort = True
    End Sub
    Private Sub maxCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles maxCombo.SelectedIndexChanged
        maxRecord2 = maxCombo.Text
    End Sub
    Private Sub expandButtonClickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim button As Button = sender
        ' The row index comes from the button name with "EButton" removed case-insensitively, so
        ' "EButton5" gives "5" and then 5.
        Dim replacer As String = Replace(button.Name, "EButton", "", 1, -1, CompareMethod.Text)
        Dim i As Integer = Val(replacer)
        expandListForm.setListBox(classifierValues(i), classifierCheckBoxes(i).Text)
        expandListForm.ShowDialog()
    End Sub


    Private Sub searchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchButton.Click

        Dim message As String = ""
        Dim i As Integer

        On Error GoTo err1

        ' The arrays are sized from tables.Count, while the loops run to
        ' UBound(classifierCheckBoxes), so the two counts must agree.
        ReDim relevantIds(tables.Count - 1)
        ReDim relevantBIds(tables.Count - 1)
        ReDim relevantCRanges(tables.Count - 1, 1)

        abort = False
        Dim oneIsChecked As Boolean = False
        ' Validation pass. The first checked row with a missing or bad value shows a message and
        ' ends the search before any query runs.
        For i = 1 To UBound(classifierCheckBoxes)
            ' collect relevant indices from tTable
            If tables.Item(i).getTableType = 1 Then
                If Not classifierCheckBoxes(i).Checked Then
                    relevantIds(i) = -1
                Else
                    oneIsChecked = True
                    If classifierValues(i).selectedIndex < 0 Then
                        MsgBox("Please select value for classifier:" & i & ": " & tables.Item(i).getTableLabel)
                        Exit Sub
                    End If
                    ' The list position is mapped to an indexId through tableValues(i).values, so
                    ' list order must match that collection's order.
                    relevantIds(i) = tableValues(i).values(classifierValues(i).SelectedIndex).indexId
                End If
            ElseIf tables.Item(i).getTableType = 2 Then
                If Not classifierCheckBoxes(i).Checked Then
                    relevantBIds(i) = "-1"
                Else
                    oneIsChecked = True
                    If classifierValues(i).selectedItems.count < 1 Then
                        MsgBox("Please select value for classifier:" & i & ": " & tables.Item(i).getTableLabel)
                        Exit Sub

                    End If

                    ' Selected ids are sorted ascending with an exchange sort. For example, picks
                    ' 9, 3 and 5 become "3,5,9".
                    Dim selectedIds(classifierValues(i).SelectedItems.Count - 1) As Integer
                    For j = 0 To classifierValues(i).SelectedItems.Count - 1
                        selectedIds(j) = tableValues(i).values(classifierValues(i).SelectedIndices(j)).indexId
                    Next
                    ' sort selectedIds
                    For j = 0 To UBound(selectedIds) - 1
                        For k = j + 1 To UBound(selectedIds)
                            If selectedIds(j) > selectedIds(k) Then
                                Dim temp As Integer = selectedIds(j)
                                selectedIds(j) = selectedIds(k)
                                selectedIds(k) = temp
                            End If
                        Next
                    Next
                    ' transfer selectedIds
                    For Each id In selectedIds
                        ' After ReDim the string entry is Nothing, so Len is 0 and the first id is
                        ' written without a leading comma.
                        If Len(relevantBIds(i)) = 0 Then
                            relevantBIds(i) = id
                        Else
                            relevantBIds(i) = relevantBIds(i) & "," & id
                        End If
                    Next
                End If
            Else
                If Not classifierCheckBoxes(i).Checked Then
                    ' Inverted sentinel marking an unchecked range, tested again when the SQL is
                    ' built.
                    relevantCRanges(i, 0) = 100000000.0
                    relevantCRanges(i, 1) = -100000000.0
                Else
                    oneIsChecked = True
                    classifierValues(i).text = Trim(classifierValues(i).text)
                    classifierValues2(i).text = Trim(classifierValues2(i).text)
                    If Len(classifierValues(i).text) = 0 Or Len(classifierValues2(i).text) = 0 Then
                        MsgBox("Range values empty for classifier:" & i & ": " & tables.Item(i).getTableLabel)
                        Exit Sub
                    Else
                        If Not IsNumeric(classifierValues(i).text) Or Not IsNumeric(classifierValues2(i).text) Then
                            MsgBox("Not numeric values detected for classifier:" & i & ": " & tables.Item(i).getTableLabel)
                            Exit Sub
                        Else
                            ' Equal bounds are allowed and give an exact-value match.
                            If Val(classifierValues(i).text) > Val(classifierValues2(i).text) Then
                                MsgBox("Error in Range (1st number > 2nd number) detected for classifier:" & i & ": " & tables.Item(i).getTableLabel)
                                Exit Sub
                            Else
                                ' Bounds are stored as Single, so inputs with more than about
                                ' seven significant digits are rounded.
                                relevantCRanges(i, 0) = CType(Val(classifierValues(i).Text), Single)
                                relevantCRanges(i, 1) = CType(Val(classifierValues2(i).Text), Single)
                            End If
                        End If
                    End If
                End If
            End If

        Next
        If Not oneIsChecked Then
            MsgBox("At least one relevant classifier needed.")
            Exit Sub
        End If
        ' populate selection string with required conditions
        Dim csraw As String = ""
        Dim cm As String = ""
        Dim cu As String = ""

        For i = 1 To UBound(classifierCheckBoxes)
            ' The field name is inserted verbatim as the column in every condition for this
            ' classifier.
            Dim fieldIndexId = tableValues(i).getFieldName
            If tableValues.Item(i).getTableType() = 1 Then
                ' Each type 1 condition becomes " val(col) = id", joined to the others with and.
                If relevantIds(i) > -1 Then
                    If Len(csraw) > 0 Then
                        csraw = csraw & " and "
                    End If
                    csraw = csraw & " val(" & fieldIndexId & ") = " & relevantIds(i)
                End If
            ElseIf tableValues(i).getTableType = 2 Then
                ' Val stops at the first comma, so "3,5,9" gives 3, which passes, while an
                ' unchecked "-1" gives -1 and is skipped.
                If Val(relevantBIds(i)) > -1 Then
                    If Len(cm) > 0 Then
                        cm = cm & " and "
                    End If
                    Dim s() As String
                    s = Split(relevantBIds(i), ",")
                    message = ""
                    For j = 0 To UBound(s)
                        If j > 0 Then
                            ' Combo entry 0 joins the ids with or; any other entry joins them with
                            ' and.
                            If classifierOrCombos(i).SelectedIndex = 0 Then
                                message = message & " or "
                            Else
                                message = message & " and "
                            End If
                        End If
                        ' LIKE '%,3,%' matches only when the stored field has the id between
                        ' commas. For example ",2,3,7," matches 3, but a bare "3" does not.
                        message = message & " " & fieldIndexId & " like '%," & s(j) & ",%'"

                    Next

                    ' Parentheses keep this row's or/and mix from binding to the neighbouring
                    ' conditions.
                    cm = cm & "(" & message & ")"
                End If
            Else
                If Not (relevantCRanges(i, 0) = 100000000.0 And relevantCRanges(i, 1) = -100000000.0) Then
                    If Len(cu) > 0 Then
                        cu = cu & " and "
                    End If
                    ' Invariant culture keeps the decimal point as "." in the SQL whatever the
                    ' user's locale.
                    cu = cu & " ( val(" & fieldIndexId & ") >= " & relevantCRanges(i, 0).ToString(System.Globalization.CultureInfo.InvariantCulture) & " and val(" & fieldIndexId & ") <=" & relevantCRanges(i, 1).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                End If
            End If
        Next
        message = ""
        Dim countI As Integer = 0
        Dim countB As Integer = 0
        Dim countE As Integer = 0
        Dim countS As Integer = 0

        ' The three condition groups are joined with " and " only when both sides are non-empty.
        ' oneIsChecked ensures at least one group exists, so the query never ends in a bare "and".
        Dim selection As String = csraw

        If Len(selection) > 0 And Len(cm) > 0 Then
            selection = selection & " and "
        End If
        selection = selection & cm
        If Len(selection) > 0 And Len(cu) > 0 Then
            selection = selection & " and "
        End If
        selection = selection & cu
        ' Controls are locked before the query runs, and every exit path below unlocks them again.
        fixButtons(0)
        da.SelectCommand = New OleDbCommand("select * from tIndex where suppress=0 and " & selection, con)
        dr = da.SelectCommand.ExecuteReader()
        ' i is reused as a count of rows read, including skipped ones.
        i = 1

        Do While dr.Read()

            If abort Then
                message = "Search discontinued." & vbCrLf
                Exit Do
            End If
            ' Stops once the visible list reaches the chosen maximum, counting files already
            ' listed before this search.
            If currentFiles.Items.Count >= maxRecord2 Then
                message = "Max. number of " & maxRecord2 & " reached." & vbCrLf
                Exit Do
            End If
            If dr("suppress") = 1 Then
                countB = countB + 1
                GoTo nextRec
            End If
            ' Rows that includeFile rejects are skipped and tallied in countS.
            If Not includeFile(dr("fileFullName")) Then
                countS = countS + 1
                GoTo nextRec
            End If
            ' ixnonorFilesDir and fileFullName are joined with no separator, so one of them must
            ' supply it.
            If Not My.Computer.FileSystem.FileExists(ixnonorFilesDir & dr("fileFullName")) Then
                ' Index rows whose file is missing on disk are reported as "Invalid indices".
                countE = countE + 1
                GoTo nextRec
            End If
            ' Files already in the selection are skipped without counting, so repeating a search
            ' adds only new files.
            If currentSelection.FindStringExact(dr("fileFullName")) >= 0 Then
                GoTo nextRec
            End If
            countI = countI + 1
            ' The same object goes into currentSelection while its display text goes into
            ' currentFiles, keeping the two lists parallel.
            doc = New fileClassFileName(dr)
            currentSelection.Items.Add(doc)
            currentFiles.Items.Add(doc.getDisplayString(displayCombo.SelectedIndex))

nextRec:
            i = i + 1
            ' Every 500 steps the progress label updates and DoEvents lets a Cancel click set
            ' abort. The first update reads 500 after 499 rows, because i starts at 1.
            If i Mod 500 = 0 Then
                messageLabel.Text = "Searching records ... " & i
                Application.DoEvents()

            End If
        Loop
666:
        dr.Close()
        dr = Nothing
        da.Dispose()
        ' Unlocks the form, clears the label and resets abort for the next search.
        fixButtons(1)
        ' message is either empty or explains why the loop stopped early.
        MsgBox(message & "Number of Additional File(s) found=" & countI & " Suppressed=" & countB & " Invalid indices=" & countE)
        Exit Sub
err1:
        ' On any error the reader is closed if still open and the form is unlocked, so it is not
        ' left disabled.
        If dr IsNot Nothing Then
            dr.Close()
            dr = Nothing
        End If
        fixButtons(1)
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub
    Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click

        folderForm.setMode(1)
        folderForm.ShowDialog()
        folderForm.Close()
        ' The visible list is rebuilt from currentSelection after the dialog closes.
        updateCurrentSelection()
    End Sub
    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        ' An empty list still may open the folder dialog after confirmation.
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
    End Sub
    Private Sub removeFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeFoundButton.Click
        removeDoc(currentFiles)
        messageLabel.Text = ""
    End Sub
    Private Sub sortFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortFoundButton.Click
        ' Passes the display format so the sort works on the text the user sees.
        sortListDoc(Me, currentFiles, displayCombo.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Exactly one file must be selected. Its position in currentFiles picks the matching object in
    ''' currentSelection.
    ''' </summary>
    Private Sub viewFoundButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewFoundButton.Click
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
    ''' Arrow-key moves update the path label the same way a click does.
    ''' </summary>
    Private Sub currentFiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles currentFiles.KeyDown
        currentFiles_Click(sender, e)
    End Sub

    Private Sub currentFiles_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles currentFiles.KeyUp
        currentFiles_Click(sender, e)
    End Sub

    Private Sub currentFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles currentFiles.Click

        On Error GoTo err1

        If currentFiles.SelectedIndex < 0 Then
            Exit Sub

        End If
        ' Long entries show their last 51 characters after "..". A 60-character entry shows
        ' characters 10 to 60.
        If Len(currentFiles.SelectedItem.ToString) > 50 Then
            messageLabel.Text = ".. " & Mid(currentFiles.SelectedItem.ToString, Len(currentFiles.SelectedItem.ToString) - 50)
        Else
            messageLabel.Text = ""
        End If

        messageLabel.Visible = True
        Exit Sub
err1:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)


    End Sub
    ''' <summary>
    ''' Mode 0 disables every top-level control except the message label and Cancel button. Any
    ''' other mode re-enables them and clears the abort flag.
    ''' </summary>
    Private Sub fixButtons(ByVal mode As Integer)

        If mode = 0 Then
            For i = 0 To Me.Controls.Count - 1
                Me.Controls(i).Enabled = False
            Next
            messageLabel.Visible = True
            messageLabel.Enabled = True
            suppressMenu()
            cancelSearchButton.Enabled = True
        Else
            For i = 0 To Me.Controls.Count - 1
                Me.Controls(i).Enabled = True
            Next
            messageLabel.Text = ""
            unSuppressMenu()
            abort = False
            cancelSearchButton.Enabled = False
        End If

    End Sub
    Private Sub acceptExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles acceptExitButton.Click
        Me.Close()
        topForm.showMainMenuForm()
    End Sub
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        ' Records call point 2 on seeCurrentForm before handing control to topForm.go25.
        seeCurrentForm.setCallPoint(2)
        Me.Close()
        topForm.go25()

    End Sub
End Class
