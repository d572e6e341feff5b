Option Explicit On

''' <summary>
''' View Searched Files: the global currentSelection, shown in currentFiles item for item.
''' </summary>
Public Class seeCurrentForm
    ''' <summary>
    ''' 1 SearchGenForm, 2 searchCForm, 3 searchPropForm, 4 SearchwithinForm; 0 hides Back.
    ''' </summary>
    Private callPoint As Integer

    ''' <summary>
    ''' Called on the default instance before go25 shows it; Load reads it once.
    ''' </summary>
    Public Sub setCallPoint(ByVal _callPoint As Integer)
        callPoint = _callPoint
    End Sub

    Private Sub seeCurrentForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error in Load jumps to 888, which shows the form name, method name and error text,
        ' then skips the rest of Load, so Back stays hidden.
        On Error GoTo 888
        ' Setting previousZoomSize to 1 right before the comparison means the form is resized
        ' whenever the global currentZoomSize is anything other than 1; at zoom 1 the layout stays
        ' as it is.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        headLabel.BackColor = Color.FromArgb(ixnonorColors(1))
        ToolTip1.ShowAlways = True
        ' The delay is in milliseconds, so each tip stays up for ten seconds.
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(displayCombo, "Change display format of file names.")
        ToolTip1.SetToolTip(retrieveButton, "Retrieve selection from a selection folder or Rename a selection.")
        ToolTip1.SetToolTip(saveButton, "Save current selection in a selection folder.")
        ToolTip1.SetToolTip(numButton, "Get the number of files in the list.")
        ToolTip1.SetToolTip(clearButton, "Clear the current selection.")
        ToolTip1.SetToolTip(removeButton, "Remove the selected files from the list.")
        ToolTip1.SetToolTip(sortButton, "Sort the files in the list.")
        ToolTip1.SetToolTip(viewButton, "View the selected file with associated application, if applicable.")
        ToolTip1.SetToolTip(backButton, "Back to the search screen.")
        ToolTip1.SetToolTip(exitButton, "Go to the Main Menu.")
        ' The combo starts with no item, so this always raises SelectedIndexChanged, which fills the list.
        displayCombo.SelectedIndex = displayFormat
        ' Any value of zero or below leaves Back unchanged.
        If callPoint > 0 Then backButton.Visible = True
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub displayCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles displayCombo.SelectedIndexChanged
        ' The list is rebuilt from currentSelection in the chosen format, and the tail text is
        ' cleared because it may not match the new wording.
        updateCurrentSelection(currentFiles, displayCombo.SelectedIndex)
        messageLabel.Text = ""
    End Sub

    Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click
        ' Mode 1 is retrieve and mode 0 is save. ShowDialog blocks until folderForm is dismissed,
        ' so the refresh below sees whatever it changed.
        folderForm.setMode(1)
        folderForm.ShowDialog()
        folderForm.Close()
        ' Retrieving may replace or extend currentSelection.
        updateCurrentSelection(currentFiles, displayCombo.SelectedIndex)
    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        ' An empty list does not stop the save: the user may go on, for example to erase a saved
        ' selection.
        If currentFiles.Items.Count = 0 Then
            If MsgBox("No files in current selection.(You can proceed to erase a saved selection.) Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        folderForm.setMode(0)
        folderForm.ShowDialog()
        folderForm.Close()
    End Sub

    Private Sub numButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numButton.Click
        MsgBox("Number of files in List: " & currentFiles.Items.Count)
    End Sub

    Private Sub clearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearButton.Click
        ' The tail shown in messageLabel may belong to an entry that no longer exists, so it is
        ' cleared.
        clearDoc(currentFiles)
        messageLabel.Text = ""
    End Sub

    Private Sub removeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeButton.Click
        removeDoc(currentFiles)
        messageLabel.Text = ""
    End Sub

    Private Sub sortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortButton.Click
        sortListDoc(Me, currentFiles, displayCombo.SelectedIndex)
    End Sub

    Private Sub viewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewButton.Click
        ' Exactly one selected item is required before its index is used.
        If currentFiles.SelectedItems.Count > 1 Then
            MsgBox("Please Select 1 file to view only.")
            Exit Sub
        End If
        If currentFiles.SelectedItems.Count = 0 Then
            MsgBox("No file selected. ")
            Exit Sub
        End If
        ' The list mirrors currentSelection item for item, so the list box position is also the
        ' index into currentSelection.Items.
        doc = currentSelection.Items(currentFiles.SelectedIndex)
        search.viewFile(doc.getFileFullName)
    End Sub

    Private Sub currentFiles_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles currentFiles.KeyUp
        ' Moving the selection with the keyboard updates the tail text in the same way as a mouse
        ' click.
        currentFiles_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shows the end of a long entry, which the list may cut off.
    ''' </summary>
    Private Sub currentFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles currentFiles.Click
        On Error GoTo 888
        ' Nothing is selected, so there is nothing to show.
        If currentFiles.SelectedIndex < 0 Then Exit Sub
        If Len(currentFiles.SelectedItem.ToString) > 100 Then
            ' Mid is 1-based, so starting at Len−100 keeps the last 101 characters. For example, a
            ' 150-character entry starts at position 50 and shows characters 50 to 150 after "..".
            messageLabel.Text = ".. " & Mid(currentFiles.SelectedItem.ToString, Len(currentFiles.SelectedItem.ToString) - 100)
        Else
            messageLabel.Text = ""
        End If
        messageLabel.Visible = True
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub backButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backButton.Click
        ' The form closes first and then the search form matching callPoint is shown. A callPoint
        ' outside 1 to 4 just closes.
        Me.Close()
        Select Case callPoint
            Case 1
                topForm.go21()
            Case 2
                topForm.go22()
            Case 3
                topForm.go23()
            Case 4
                topForm.go24()
        End Select
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
        ' The form closes before the main menu is shown, just as Back closes before going to a
        ' search form.
        topForm.showMainMenuForm()
    End Sub
End Class
