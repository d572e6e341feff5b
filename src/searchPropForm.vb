Option Explicit On
Imports System.Data.OleDb

''' <summary>
''' Searches the whole index by docId or by words in the file content. Found files gather in
''' candFiles (fileClassFileName objects) until Accept hands them to currentSelection.
''' </summary>
Public Class searchPropForm
    ''' <summary>
    ''' Adds indexed files to candFiles in two ways: by a list of docIds, or by reading every
    ''' unsuppressed tIndex row and matching words against each file's extracted text. Both searches
    ''' skip files that includeFile rejects, files missing under ixnonorFilesDir and files already
    ''' listed, and both stop at maxRecord2. da and dr are shared by the two search handlers; on the
    ''' normal path each handler closes every reader it opens. abort is set by Cancel, read by the
    ''' content loop and cleared by fixButtons(1). Accept passes the list to
    ''' search.updateCurrentSelection and moves on through topForm.go25, with seeCurrentForm's call
    ''' point set to 3.
    ''' </summary>
    Dim abort As Boolean = False
    Dim da As New OleDbDataAdapter
    Dim dr As OleDbDataReader

    Private Sub searchPropForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        idPanel.BackColor = Color.FromArgb(ixnonorColors(1))
        contentPanel.BackColor = Color.FromArgb(ixnonorColors(1))
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(idText, "IDs as shown by the 'Display ID & ...' formats, e.g. 3,7,12")
        ToolTip1.SetToolTip(idSearchButton, "Add the files with these IDs to the list.")
        ToolTip1.SetToolTip(contentSearchButton, "Search the content of every indexed file.")
        ToolTip1.SetToolTip(andCheck, "Checked: all words must be in the file. Unchecked: any word.")
        ToolTip1.SetToolTip(previousButton, "Get previous used search words.")
        ToolTip1.SetToolTip(clearfButton, "Clear the search words.")
        ToolTip1.SetToolTip(cancelSearchButton, "Stop the search.")
        ToolTip1.SetToolTip(numButton, "Get number of files in the list.")
        ToolTip1.SetToolTip(clearButton, "Clear the list.")
        ToolTip1.SetToolTip(removeButton, "Remove selected files from the list.")
        ToolTip1.SetToolTip(accumulateCheck, "Checked: add to the Current Selection. Unchecked: replace it.")
        ToolTip1.SetToolTip(acceptFilesButton, "Put the listed files into the Current Selection and view them.")
        ToolTip1.SetToolTip(exitButton, "Go to the Main Menu.")
        maxIdLabel.Text = "Highest ID: " & search.getMaxDocId
        ' A value not in the list leaves no item selected.
        maxCombo.SelectedIndex = maxCombo.FindStringExact(maxRecord2)
    End Sub

    Private Sub maxCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles maxCombo.SelectedIndexChanged
        maxRecord2 = maxCombo.Text
    End Sub

    ''' <summary>
    ''' Every id is checked before any lookup: digits only, from 1 to the highest docId.
    ''' </summary>
    Private Sub idSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idSearchButton.Click
        Dim ids() As String
        Dim maxId As Long
        Dim message As String = ""
        Dim countI, countB, countS, countE, countN As Integer
        On Error GoTo 888

        ' Spaces are removed and the text is split on commas. "3,,7" gives the ids "3", "" and
        ' "7", and the empty one is skipped here and in the lookup loop.
        idText.Text = Replace(idText.Text, " ", "")
        ids = Split(idText.Text, ",")
        ' A box holding only commas or spaces counts as empty.
        If Len(Replace(idText.Text, ",", "")) = 0 Then
            MsgBox("Please enter a document ID.")
            Exit Sub
        End If
        maxId = search.getMaxDocId
        maxIdLabel.Text = "Highest ID: " & maxId
        For i = 0 To UBound(ids)
            ' Like "*[!0-9]*" is true when any character is not a digit, so "12a" and "-3" are
            ' refused. An empty id has no characters and passes.
            If ids(i) Like "*[!0-9]*" Then
                MsgBox("ID is not a number: " & ids(i))
                Exit Sub
            End If
            ' Example with a highest docId of 40: "0" and "41" are refused, and "40" passes.
            If Len(ids(i)) > 0 And (Val(ids(i)) < 1 Or Val(ids(i)) > maxId) Then
                MsgBox("ID " & ids(i) & " out of range (1 - " & maxId & ").")
                Exit Sub
            End If
        Next

        For i = 0 To UBound(ids)
            If Len(ids(i)) = 0 Then Continue For
            ' The limit is tested before each lookup, so ids past it are neither looked up nor
            ' counted.
            If candFiles.Items.Count >= maxRecord2 Then
                message = "Max. number of " & maxRecord2 & " reached." & vbCrLf
                Exit For
            End If
            ' OleDb parameters are positional: the value fills the ?, and the name given is not
            ' used for matching.
            da.SelectCommand = New OleDbCommand("select * from tIndex where docId = ?", con)
            da.SelectCommand.Parameters.AddWithValue("@docId", CLng(ids(i)))
            dr = da.SelectCommand.ExecuteReader()
            ' Each id lands in the first matching case only: not in tIndex, suppressed, rejected
            ' by includeFile, file missing on disk, or added. An id already in the list matches
            ' none of these counts and is passed over silently.
            If Not dr.Read() Then
                countN = countN + 1
            ElseIf dr("suppress") = 1 Then
                countB = countB + 1
            ElseIf Not includeFile(dr("fileFullName")) Then
                countS = countS + 1
            ElseIf Not My.Computer.FileSystem.FileExists(ixnonorFilesDir & dr("fileFullName")) Then
                countE = countE + 1
            ElseIf candFiles.FindStringExact(dr("fileFullName")) < 0 Then
                candFiles.Items.Add(New ClassData.fileClassFileName(dr))
                countI = countI + 1
            End If
            ' The reader is closed inside the loop because the next id opens a new one on the
            ' shared dr.
            dr.Close()
            dr = Nothing
            da.SelectCommand.Dispose()
        Next
        MsgBox(message & "Number of Additional File(s) found=" & countI & " Suppressed=" & countB & " Out of scope=" & countS & " Invalid indices=" & countE & " Not in index=" & countN)
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Reads every unsuppressed tIndex row and keeps the files whose text holds all (And) or any
    ''' (Or) of the words; case-insensitive substring match as in SearchwithinForm.
    ''' </summary>
    Private Sub contentSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contentSearchButton.Click
        Dim words() As String
        Dim retrievedText As String
        Dim foundAnd, foundAnyWord As Boolean
        Dim message As String = ""
        Dim countI, countS, countE As Integer
        Dim i As Integer = 0
        Dim updateIxnonorClass As ClassUpdateIxnonor = Nothing
        On Error GoTo 888

        ' Same normalisation as in searchMyComputerForm: line breaks become spaces, runs of spaces
        ' are collapsed until none are left, and then each word is checked for at least 3
        ' characters.
        contentText.Text = Trim(Replace(contentText.Text, vbCrLf, " "))
        Do While InStr(contentText.Text, "  ") > 0
            contentText.Text = Replace(contentText.Text, "  ", " ")
        Loop
        If Len(contentText.Text) = 0 Then
            MsgBox("Please enter search words.")
            Exit Sub
        End If
        words = Split(UCase(contentText.Text), " ")
        For j = 0 To UBound(words)
            If Len(words(j)) < 3 Then
                MsgBox("At least 3 characters in each search word required.")
                Exit Sub
            End If
        Next

        updateIxnonorClass = New ClassUpdateIxnonor
        fixButtons(0)
        ' The query excludes suppressed rows, so, unlike in the ID search, they are never counted.
        da.SelectCommand = New OleDbCommand("select * from tIndex where suppress = 0", con)
        dr = da.SelectCommand.ExecuteReader()
        Do While dr.Read()
            ' Cancel and the limit are tested before each row is handled. A Cancel click is only
            ' seen after the DoEvents call that runs every 10 rows.
            If abort Then
                message = "Search discontinued." & vbCrLf
                Exit Do
            End If
            If candFiles.Items.Count >= maxRecord2 Then
                message = "Max. number of " & maxRecord2 & " reached." & vbCrLf
                Exit Do
            End If
            If Not includeFile(dr("fileFullName")) Then
                countS = countS + 1
                GoTo nextRec
            End If
            If Not My.Computer.FileSystem.FileExists(ixnonorFilesDir & dr("fileFullName")) Then
                countE = countE + 1
                GoTo nextRec
            End If
            ' Already listed files are skipped before the slow text extraction and are not
            ' counted.
            If candFiles.FindStringExact(dr("fileFullName")) >= 0 Then GoTo nextRec

            retrievedText = UCase(updateIxnonorClass.getText(dr("docId"), dr("fileFullName"), search.getFileType(dr("fileFullName")), 0))
            foundAnd = True
            foundAnyWord = False
            For j = 0 To UBound(words)
                If InStr(retrievedText, words(j)) > 0 Then
                    foundAnyWord = True
                Else
                    foundAnd = False
                End If
            Next
            ' And binds tighter than Or, so this reads (ticked And all found) Or (unticked And any
            ' found). Example: words ALPHA and BETA, text holding only ALPHA: foundAnd is False
            ' and foundAnyWord True, so the file is added only with andCheck unticked.
            If andCheck.Checked And foundAnd Or Not andCheck.Checked And foundAnyWord Then
                candFiles.Items.Add(New ClassData.fileClassFileName(dr))
                countI = countI + 1
            End If
nextRec:
            ' Text extraction is slow, so the label and Cancel are served every 10 files.
            i = i + 1
            ' i counts every row reached, skipped or not, so the label shows the rows read so far
            ' next to the number added.
            If i Mod 10 = 0 Then
                messageLabel.Text = "Searching files ... " & i & " found ... " & countI
                Application.DoEvents()
            End If
        Loop
        ' Exit Do for Cancel or the limit also lands here, so the reader is closed on those paths
        ' too.
        dr.Close()
        dr = Nothing
        da.SelectCommand.Dispose()

        ' The words are kept for previousButton unless the search was cancelled.
        If Not abort And freeWords.FindStringExact(contentText.Text) < 0 Then
            freeWords.Items.Add(contentText.Text)
        End If
        fixButtons(1)
        updateIxnonorClass = Nothing
        MsgBox(message & "Number of Additional File(s) found=" & countI & " Out of scope=" & countS & " Invalid indices=" & countE)
        Exit Sub
888:
        fixButtons(1)
        updateIxnonorClass = Nothing
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub previousButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles previousButton.Click
        freeWordsForm.setTextBox(contentText)
        freeWordsForm.ShowDialog()
        freeWordsForm.Close()
    End Sub

    Private Sub clearfButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearfButton.Click
        contentText.Text = ""
    End Sub

    Private Sub cancelSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelSearchButton.Click
        abort = True
    End Sub

    Private Sub numButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numButton.Click
        MsgBox("Number of files in List: " & candFiles.Items.Count)
    End Sub

    ''' <summary>
    ''' candFiles is not parallel to currentSelection, so clearDoc/removeDoc are not used here.
    ''' </summary>
    Private Sub clearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearButton.Click
        candFiles.Items.Clear()
        messageLabel.Text = ""
    End Sub

    Private Sub removeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeButton.Click
        If candFiles.SelectedItems.Count < 1 Then
            MsgBox("No File selected.")
            Exit Sub
        End If
        Do While candFiles.SelectedItems.Count > 0
            ' Removing from the highest selected index down keeps the lower indices valid. With 1,
            ' 4 and 6 selected, 6 goes first, then 4, then 1.
            candFiles.Items.RemoveAt(candFiles.SelectedIndices(candFiles.SelectedIndices.Count - 1))
        Loop
        messageLabel.Text = ""
    End Sub

    Private Sub candFiles_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles candFiles.KeyUp
        ' Routed to the click handler so that moving through the list with the keyboard updates
        ' the label too.
        candFiles_Click(sender, e)
    End Sub

    Private Sub candFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles candFiles.Click
        If candFiles.SelectedIndex < 0 Then Exit Sub
        doc = candFiles.SelectedItem
        ' Only the last 50 characters of the path are shown, so a long path keeps its file name in
        ' view.
        messageLabel.Text = "ID: " & doc.getDocId & "  " & Microsoft.VisualBasic.Right(doc.getFileFullName, 50)
        messageLabel.Visible = True
    End Sub

    Private Sub fixButtons(ByVal mode As Integer)
        If mode = 0 Then
            For i = 0 To Me.Controls.Count - 1
                Me.Controls(i).Enabled = False
            Next
            messageLabel.Visible = True
            messageLabel.Enabled = True
            messageLabel.Text = "Searching ..."
            suppressMenu()
            cancelSearchButton.Enabled = True
            ' DoEvents lets the disabled controls and the Searching label paint before the long
            ' loop begins.
            Application.DoEvents()
        Else
            For i = 0 To Me.Controls.Count - 1
                Me.Controls(i).Enabled = True
            Next
            messageLabel.Text = ""
            unSuppressMenu()
            ' abort is cleared here, and Cancel is disabled after the loop re-enabled it, so the
            ' next search starts without a pending stop.
            abort = False
            cancelSearchButton.Enabled = False
        End If
    End Sub

    Private Sub acceptFilesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles acceptFilesButton.Click
        If candFiles.Items.Count = 0 Then
            MsgBox("No files in the list.")
            Exit Sub
        End If
        ' accumulateCheck decides whether these files are added to the Current Selection or
        ' replace it.
        search.updateCurrentSelection(accumulateCheck, candFiles)
        ' Call point 3 is set before this form closes and go25 opens the next screen.
        seeCurrentForm.setCallPoint(3)
        Me.Close()
        topForm.go25()
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
        topForm.showMainMenuForm()
    End Sub
End Class
