''' <summary>
''' The "+" button of a multi-value classifier shows its values here in a large list. The callers
''' reuse the instance (ShowDialog, never Close), so setListBox prepares it on every call.
''' </summary>
Public Class expandListForm
    ''' <summary>
    ''' Shows a copy of a classifier list's values and selection, and writes the user's selection
    ''' back to that list. setListBox must run before the dialog is shown, because it stores the
    ''' target in callList, which okButton_Click then updates. Exit leaves the target untouched.
    ''' </summary>
    Private callList As ListBox

    Public Sub setListBox(ByVal target As ListBox, ByVal title As String)
        On Error GoTo 888
        callList = target
        Me.Text = title
        titleLabel.Text = title
        valueList.Items.Clear()
        For i As Integer = 0 To target.Items.Count - 1
            valueList.Items.Add(target.Items(i))
            ' Items are added in the target's order, so index i means the same value in both
            ' lists.
            If target.GetSelected(i) Then valueList.SetSelected(i, True)
        Next
        Exit Sub
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub expandListForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)
        ' Unlike enterLicenseForm, this assumes a profile has already filled ixnonorColors.
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        titleLabel.BackColor = Color.FromArgb(ixnonorColors(7))
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(valueList, "Click a value to select or deselect it.")
        ToolTip1.SetToolTip(okButton, "Copy this selection to the classifier and exit.")
        ToolTip1.SetToolTip(exitButton, "Exit without changing the classifier's selection.")
    End Sub

    Private Sub okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okButton.Click
        On Error GoTo 888
        ' Clearing first lets values deselected here also become deselected on the classifier.
        callList.ClearSelected()
        For Each i As Integer In valueList.SelectedIndices
            ' valueList keeps the target's order, so each selected index maps straight back.
            callList.SetSelected(i, True)
        Next
        Me.Close()
        Exit Sub
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub
End Class
