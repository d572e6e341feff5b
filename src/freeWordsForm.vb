Imports System.Data.OleDb

Public Class freeWordsForm

    Private callText As TextBox
    Private da As New OleDbDataAdapter
    Private dr As OleDbDataReader

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub setTextBox(ByRef tx As TextBox)
        ' Keeps a reference to the caller's text box, so the exit handler can append the chosen
        ' word to it directly.
        callText = tx
    End Sub

    Private Sub freeWordsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resetting the previous zoom to 1.0 means the form is resized only when the current zoom
        ' differs from 1.0.
        previousZoomSize = 1.0
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If
        loadFreeWords()
    End Sub

    Private Sub loadFreeWords()
        freeWordsList.Items.Clear()
        ' The list shows freeWords in reverse order: items A, B, C appear as C, B, A. Other
        ' handlers keep to this reversed relationship.
        For idx As Integer = freeWords.Items.Count - 1 To 0 Step -1
            freeWordsList.Items.Add(freeWords.Items(idx))
        Next
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        ' If nothing is selected and the user continues, SelectedItem is Nothing, which
        ' concatenates as an empty string. The text box stays unchanged and the form just closes.
        If freeWordsList.SelectedItems.Count = 0 Then
            If MsgBox("No item selected. Continue? ", MsgBoxStyle.YesNo) = vbNo Then
                Exit Sub
            End If

        End If
        If Len(callText.Text) > 0 AndAlso freeWordsList.SelectedItems.Count > 0 Then
            Dim aa As String = UCase(callText.Text)
            ' The check is a case-insensitive substring test, so selecting "cat" when the box
            ' holds "Concatenate" counts as already present.
            If InStr(aa, UCase(freeWordsList.SelectedItem)) > 0 Then
                MsgBox("Selected word Already in.")
                Exit Sub
            End If
            ' A separating space is added only when the box already has text, so an empty box gets
            ' the word with no leading space.
            callText.Text = callText.Text & " "
        End If
        callText.Text = callText.Text & freeWordsList.SelectedItem
        Me.Close()
    End Sub

    Private Sub sortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortButton.Click
        On Error GoTo 888
        If freeWords.Items.Count < 2 Then
            MsgBox("No sorting necessary.")
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' This nested exchange loop swaps whenever the earlier item compares lower, leaving
        ' freeWords in descending case-insensitive order. For example, b, A, c becomes c, b, A,
        ' and loadFreeWords then reverses it so the list reads A, b, c.
        For i As Integer = 0 To freeWords.Items.Count - 2
            For j As Integer = i + 1 To freeWords.Items.Count - 1
                If UCase(freeWords.Items(i).ToString) < UCase(freeWords.Items(j).ToString) Then
                    Dim a As String = freeWords.Items(i)
                    freeWords.Items(i) = freeWords.Items(j)
                    freeWords.Items(j) = a
                End If
            Next
        Next
        loadFreeWords()
        MsgBox("Sorted ...")
        Cursor = Cursors.Default
        Exit Sub
888:    Cursor = Cursors.Default
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub clearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearButton.Click
        freeWordsList.Items.Clear()
        freeWords.Items.Clear()

    End Sub

    Private Sub removeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeButton.Click
        If freeWordsList.SelectedItems.Count < 1 Then
            MsgBox("No words selected.")
            Exit Sub
        End If
        ' Always removing the last selected index keeps the other indices from shifting.
        Do While freeWordsList.SelectedItems.Count > 0
            freeWordsList.Items.RemoveAt(freeWordsList.SelectedIndices(freeWordsList.SelectedIndices.Count - 1))
        Loop
        ' Rebuilds freeWords from the remaining list items in reverse, restoring the reversed
        ' order that loadFreeWords relies on.
        freeWords.Items.Clear()
        For idx As Integer = freeWordsList.Items.Count - 1 To 0 Step -1
            freeWords.Items.Add(freeWordsList.Items(idx))
        Next

    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        On Error GoTo 888
        Dim aa As String = ""
        Dim ix As Integer = freeWords.Items.Count
        ' Only the first 50 entries of freeWords are saved; anything beyond that is dropped from
        ' the stored value.
        If ix > 50 Then
            ix = 50
        End If

        For idx As Integer = 0 To ix - 1
            ' Empty entries are skipped, and ChrW(30) goes only between kept words, so "a", "",
            ' "b" is stored as "a", ChrW(30), "b".
            If Len(freeWords.Items(idx).ToString) > 0 Then
                If Len(aa) > 0 Then
                    aa = aa & ChrW(30)
                End If
                aa = aa & freeWords.Items(idx)
            End If
        Next
        ' OleDb binds "?" placeholders by position, not by name, so the AddWithValue calls must
        ' stay in placeholder order.
        Dim cmd As New OleDbCommand("Update tProfile set freewords=? where userId = ?", con)
        cmd.Parameters.AddWithValue("@freewords", aa)
        cmd.Parameters.AddWithValue("@userId", userId)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        MsgBox("Search Words Saved.")
        Exit Sub
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)

    End Sub

    Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click
        On Error GoTo 888
        da.SelectCommand = New OleDbCommand("SELECT * FROM tProfile where userId = ?", con)
        da.SelectCommand.Parameters.AddWithValue("@userId", userId)
        dr = da.SelectCommand.ExecuteReader()
        ' When the user has no profile row, the handler returns silently without reporting a
        ' count.
        If Not dr.HasRows Then
            dr.Close()
            Exit Sub
        End If
        dr.Read()
        Dim ad As Integer
        If Len(dr("freeWords")) > 0 Then
            Dim aa() As String = Split(dr("freeWords"), ChrW(30))
            For ix As Integer = 0 To UBound(aa)
                ' FindStringExact ignores case, so a saved word differing from a listed one only
                ' in case is not added again.
                If freeWordsList.FindStringExact(aa(ix)) < 0 Then
                    ' Inserting at the list's top while appending to freeWords keeps the two in
                    ' reverse order of each other.
                    freeWordsList.Items.Insert(0, aa(ix))
                    freeWords.Items.Add(aa(ix))
                    ad += 1
                End If
            Next
        End If
        dr.Close()
        dr = Nothing
        da.SelectCommand.Dispose()
        MsgBox("Number of additional saved search words retrieved=" & ad)
        Exit Sub
888:    If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub quit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles quit.Click
        Me.Close()
    End Sub
End Class
