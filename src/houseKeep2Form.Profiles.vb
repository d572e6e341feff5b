' Event handlers for a settings form that read and write user and system settings through the
' shared OleDb connection con. The colours of the tboxes text boxes are edited here, saved to
' tProfile as a comma list of ARGB integers together with combo values and a word list, and can be
' restored from the tProfile row with userId 0. System options and the ixnonor directory go to row
' 1 of tParams. Changing the directory either rewrites the stored file names in tIndex or checks
' that they still resolve before accepting the change, and saving the system settings after a
' directory change ends the application. Each handler that uses On Error shows the form name,
' method name and error text in a message box.
Imports System.Data.OleDb
Imports System.IO
Partial Public Class houseKeep2Form
  Inherits System.Windows.Forms.Form

  Private Sub changeColorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changeColorButton.Click
    On Error GoTo err1
    ' selectedColorIndex is below zero when no colour box is chosen, so no tboxes entry is read or
    ' changed.
    If selectedColorIndex < 0 Then
      MsgBox("Please select a color above.")
      Exit Sub
    End If
    Dim K As Integer = selectedColorIndex
    Dim c As Color
    c = tboxes(K).BackColor
    Dim cArg As Int32 = c.ToArgb()
    ColorDialog1.Color = Color.FromArgb(cArg)
    ' If the dialog is cancelled, cArg keeps the box's current colour, so the assignment below
    ' leaves the box unchanged.
    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      c = ColorDialog1.Color
      cArg = c.ToArgb()
    End If
    tboxes(K).BackColor = Color.FromArgb(cArg)
    Exit Sub
err1:
888:
    MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
  End Sub

  Private Sub restoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles restoreButton.Click
    Dim da As New OleDbDataAdapter
    On Error GoTo Err1
    ' The row with userId 0 holds the colours that this button restores.
    da.SelectCommand = New OleDbCommand("SELECT * FROM tProfile where userId = 0", con)
    Dim pd As OleDbDataReader
    pd = da.SelectCommand.ExecuteReader
    If pd.HasRows = False Then Exit Sub
    pd.Read()
    ' The colors column is a comma list of ARGB integers, and entry j is applied to tboxes item j.
    ' For example, "-1,-65536" makes box 0 white and box 1 red.
    Dim v() As String = Split(pd.Item("colors"), ",")
    Dim j As Integer
    For j = 0 To UBound(v)
      tboxes.Item(j).BackColor = Color.FromArgb(Val(v(j)))
    Next
    pd.Close()
    pd = Nothing
    da.Dispose()
    Exit Sub

Err1:
888:
    MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)

  End Sub

  Private Sub saveColorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveColorButton.Click
    Dim da As New OleDbDataAdapter
    On Error GoTo Err1
    'we should not change the id, keep the id and update only the value part
    Dim updProfile As New OleDbCommand("Update tProfile set colors=?, abstractN=?,  params=?,  freewords=?  where userId = ?", con)
    da.SelectCommand = New OleDbCommand("select * from tProfile where userId = ?", con)
    da.SelectCommand.Parameters.AddWithValue("userId", userId)
    Dim prCheck As OleDbDataReader
    prCheck = da.SelectCommand.ExecuteReader
    prCheck.Read()
    Dim myString As String
    Dim j As Integer
    Dim xColor As Color
    ' Box 0 starts the list, and boxes 1 to UBound(ixnonorColors) follow, so the stored count
    ' follows ixnonorColors and not tboxes.
    xColor = tboxes.Item(0).BackColor
    myString = xColor.ToArgb()
    For j = 1 To UBound(ixnonorColors)
      xColor = (tboxes.Item(j).BackColor)
      myString = myString & "," & xColor.ToArgb()
    Next
    updProfile.Parameters.AddWithValue("colors", myString)
    ' next is places in them order of the combo boxes in the main form.
    updProfile.Parameters.AddWithValue("abstractN", abstractNCombo.Text)
    ' Only the first four fields of params are replaced. Any fields from index 4 onward are read
    ' back from the stored row and written out unchanged.
    Dim myParams() As String = Split(prCheck.Item("params"), ",")
    prCheck.Close()
    myParams(0) = displayCombo.SelectedIndex
    myParams(1) = fileNameCombo.SelectedIndex
    myParams(2) = maxCombo.Text   ' count
    myParams(3) = maxCombo2.Text ' count2
    myString = myParams(0) & "," & myParams(1) & "," & myParams(2) & "," & myParams(3)
    For j = 4 To UBound(myParams)
      myString = myString & "," & myParams(j)
    Next
    updProfile.Parameters.AddWithValue("params", myString)
    ' update freewords, the restricted words arraylist -- record separator
    Dim maxi As Integer
    maxi = freeWords.Items.Count
    ' no more than 50 are stored
    If maxi > 50 Then maxi = 50
    myString = ""
    ' At most 50 words are joined, separated by Chr(30). For example, "a" and "b" give "a" &
    ' Chr(30) & "b", and an empty list stores an empty string.
    For j = 0 To maxi - 1
      If Len(myString) > 0 Then myString = myString & Chr(30)
      myString = myString & freeWords.Items(j)
    Next
    updProfile.Parameters.AddWithValue("freewords", myString)
    updProfile.Parameters.AddWithValue("userId", userId)
    updProfile.ExecuteNonQuery()
    updProfile.Dispose()
    MsgBox("User Profile Saved.")
    ' Called only after the update has run, so it reads the values just written.
    loginForm.loadProfile()
    da.Dispose()
    Exit Sub
Err1:
888:
    MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)

  End Sub

  Private Sub saveRestrictionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveRestrictionButton.Click
    Dim da As New OleDbDataAdapter
    On Error GoTo Err1
    ' System settings live in the single tParams row with id 1. The first two fields of
    ' databaseparams are replaced and the rest are kept.
    da.SelectCommand = New OleDbCommand("select * from tParams where id = 1", con)
    Dim prCheck As OleDbDataReader
    prCheck = da.SelectCommand.ExecuteReader
    prCheck.Read()
    Dim updProfile As New OleDbCommand("update tParams set databaseparams=?, virtualIxnonorDir=? where id = 1", con)
    Dim myParams() As String = Split(prCheck.Item("databaseparams"), ",")
    prCheck.Close()
    myParams(0) = myComputerCombo.SelectedIndex
    myParams(1) = explorerCombo.SelectedIndex
    Dim myString As String, lastVal As Integer
    myString = myParams(0)
    For lastVal = 1 To UBound(myParams)
      myString = myString & "," & myParams(lastVal)
    Next
    ' The @ names are ignored by OleDb, so the order databaseparams then virtualIxnonorDir must
    ' match the ? marks.
    updProfile.Parameters.AddWithValue("@databaseparams", myString)
    ' A directory that equals defaultIxnonorDir, ignoring case, is stored as the word Default
    ' rather than as the path.
    If UCase(ixnonorDirText.Text) = UCase(defaultIxnonorDir) Then
      'if running the default, store the default as such.
      updProfile.Parameters.AddWithValue("@virtualIxnonorDir", "Default")
    Else
      updProfile.Parameters.AddWithValue("@virtualIxnonorDir", ixnonorDirText.Text)
    End If
    updProfile.ExecuteNonQuery()
    ' The module-level settings are updated only after the row has been written.
    mycomputerSearch = myComputerCombo.SelectedIndex
    explorerOff = explorerCombo.SelectedIndex
    MsgBox("System Profile Saved.")

    ' If the directory text differs from ixnonorFilesDir, the application clears watchString,
    ' closes this form and ends with End. In that case loginForm.loadProfile below is not reached.
    If changeButton.Enabled And UCase(ixnonorDirText.Text) <> UCase(ixnonorFilesDir) Then
      ' change directory has been recorded only
      MsgBox("Ixnonor File Directory Changed. System will end. You need to login again")
      'module global, force the login instruction, force clean shutdown
      watchString = ""
      Me.Close()
      End
    End If
    loginForm.loadProfile()
    da.Dispose()
    Exit Sub
Err1:
888:
    MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)

  End Sub

  Private Sub changeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changeButton.Click
    Dim da As New OleDbDataAdapter
    Dim forcedChange As Boolean = False
    Dim cntYes As Integer = 0
    Dim cntNo As Integer = 0
    Dim dr As OleDbDataReader
    Dim lastDoc As Integer
    On Error GoTo Err1
    ' A nonzero value means tIndex already has records. A change then needs confirmation and one
    ' of the two accepted words in passwordText, compared trimmed and case-insensitive.
    lastDoc = search.getMaxDocId()
    Dim response As Integer
    If lastDoc <> 0 Then
      response = MsgBox("Index records not empty. To safeguard your work, change will be accepted if after change, at least 90% of records are valid" & vbCrLf & "Proceed ONLY if are moving the Ixnonor Files Directory. Password required. Continue? ", vbYesNo)
      If response = vbNo Then Exit Sub
      If UCase(Trim(passwordText.Text)) <> "SURE" And UCase(Trim(passwordText.Text)) <> "VERYSURE" Then
        MsgBox("Incorrect Password, Password is sure")
        Exit Sub
      End If
    End If
    FolderBrowserDialog1.SelectedPath = Application.StartupPath
    If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
    Dim myNewDir As String = FolderBrowserDialog1.SelectedPath
    If Len(myNewDir) = 0 Then Exit Sub
    ' With the stronger word, no check is done. The path just gets a trailing backslash and goes
    ' straight to the final section.
    If UCase(Trim(passwordText.Text)) = "VERYSURE" Then
      ' user knows that the content is correct to that new mount.
      If Mid(myNewDir, Len(myNewDir), 1) <> "\" Then myNewDir = myNewDir & "\"
      MsgBox("Changed forced. Change Accepted without validation.")
    Else
      ' user thinks that are the same thing
      If Mid(myNewDir, Len(myNewDir), 1) <> "\" Then myNewDir = myNewDir & "\"
      ' Separators are normalised to backslashes and case is ignored. After the trailing backslash
      ' is added, "C:\Ix" and "c:\ix\" count as the same directory.
      If UCase(Replace(myNewDir, IO.Path.DirectorySeparatorChar, "\")) = UCase(Replace(ixnonorFilesDir, IO.Path.DirectorySeparatorChar, "\")) Then
        MsgBox("New Directory same as Existing. No change needed.")
        Exit Sub
      End If
      ' A position of 1 means the current directory starts with the new one, so the new directory
      ' is a parent of the current one.
      If InStr(UCase(Replace(ixnonorFilesDir, IO.Path.DirectorySeparatorChar, "\")), UCase(Replace(myNewDir, IO.Path.DirectorySeparatorChar, "\"))) = 1 Then
        ' still working -- moving to a new directory
        response = MsgBox("Change to Parent Directory of existing one. Change accepted. " & vbCrLf & "System needs to Save now and then close down. You will need to lock in again. Proceed?", vbYesNo)
        If response = vbNo Then Exit Sub
        ixnonorDirText.Text = myNewDir
        'new dir

        myNewDir = Replace(Replace(ixnonorFilesDir, IO.Path.DirectorySeparatorChar, "\"), Replace(myNewDir, IO.Path.DirectorySeparatorChar, "\"), "", 1)
        'relative path 

        messageLabel.Visible = True
        messageLabel.Text = "..updating ... "
        Application.DoEvents()
        'interim message

        If lastDoc < 8000 Then
          da.SelectCommand = New OleDbCommand("select * from tIndex where docId >= 0 ", con)
          Dim ds As DataSet = New DataSet
          da.Fill(ds, "tIndex")
          ' The command builder produces the update command that da.Update uses to write the
          ' edited fileFullName values.
          Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)
          For Each r As DataRow In ds.Tables("tIndex").Rows
            r.Item("fileFullName") = myNewDir & r.Item("fileFullName")
          Next
          da.Update(ds, "tIndex")


        Else
          'get packages of one thousand
          Dim i As Integer
          ' Large indexes are updated in windows of 1000 docIds. With lastDoc 8500, i takes the
          ' values 1, 1001, up to 8001, covering 1 to 9000 in nine batches.
          For i = 1 To lastDoc Step 1000
            da.SelectCommand = New OleDbCommand("select * from tIndex where docId >= ? and docId <= ?", con)
            da.SelectCommand.Parameters.AddWithValue("docIdFrom", i)
            da.SelectCommand.Parameters.AddWithValue("docIdTo", i + 999)
            Dim ds As DataSet = New DataSet
            da.Fill(ds, "tIndex")
            Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)
            For Each r As DataRow In ds.Tables("tIndex").Rows
              r.Item("fileFullName") = myNewDir & r.Item("fileFullName")
            Next
            da.Update(ds, "tIndex")
          Next
          messageLabel.Text = "..updating ... " & i
          Application.DoEvents()

        End If
        ' updated successfully. -- we assume

        saveRestrictionButton_Click(sender, e)
        'this changes the parameters. good when there was no subdirectory. 
        'now if was with subdirectory, it will force the change becuase position of subdirectory is not constant when single directory
        Exit Sub
      Else
        ' An empty index has nothing to check, so the change is accepted without counting.
        If lastDoc <> 0 Then

          messageLabel.Visible = True
          messageLabel.Text = "checking validity .."
          Application.DoEvents()
          ' let validate the info with the currrent change
          da.SelectCommand = New OleDbCommand("select * from tIndex where docId >= 0 ", con)
          dr = da.SelectCommand.ExecuteReader
          'To avoid false conclusion about changes not correct that are correct
          'just move say and +- 10% 
          While dr.Read()
            ' Stored names are relative to the ixnonor folder, so each one is checked under the new
            ' folder.
            If Not My.Computer.FileSystem.FileExists(myNewDir & dr.Item("fileFullName")) Then
              cntNo = cntNo + 1
            Else
              cntYes = cntYes + 1
            End If
            If (cntNo + cntYes) Mod 1000 = 0 Then
              ''refresh screen every 1000 recors
              messageLabel.Text = "checking validity .. " & cntNo + cntYes
              Application.DoEvents()

            End If
          End While
          dr.Close()
          Dim percentage As Single
          ' For example, 950 found and 50 missing gives 95, which is accepted. If tIndex returns
          ' no rows, 0/0 gives NaN, which fails the 90 test, so the change is rejected.
          percentage = 100.0 * (cntYes / (cntYes + cntNo))
          If percentage >= 90 Then
            MsgBox("Change accepted. Click Save Later. " & vbCrLf & "Validity Percentage of file Names after changed: " & Math.Round(percentage, 2))
          Else
            MsgBox("Change Not accepted." & vbCrLf & "Validity Percentage of file Names after changed: " & Math.Round(percentage, 2))
            messageLabel.Text = ""
            Exit Sub
          End If

        End If
      End If

    End If
666:
    messageLabel.Text = ""
    ' Only the text box changes here. The new directory is stored when the system-save button is
    ' used.
    ixnonorDirText.Text = myNewDir
    If UCase(myNewDir) = UCase(defaultIxnonorDir) Then
      messageText.Text = "Default Ixnonor File directory."
    Else
      messageText.Text = ""
    End If

    da.Dispose()
    Exit Sub
Err1:
888:
    MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
  End Sub

  Private Sub resetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resetButton.Click
    ' Only the displayed directory is reset. Nothing is written until the system settings are
    ' saved.
    ixnonorDirText.Text = defaultIxnonorDir
    messageText.Text = "Default Ixnonor File Directory."

  End Sub

  Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click

    Me.Close()
    ' The main menu is shown after this form is closed.
    topForm.showMainMenuForm()

  End Sub

  Private Sub saveExtensionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveExtensionButton.Click
    saveExt()
  End Sub

End Class
