' Copies a list of files into a folder the user picks. A caller fills the list through setSource,
' whose mode decides whether entries are full paths or names under ixnonorFilesDir. On load the
' drive box is filled, and browsing starts from the chosen drive. The copy button walks the list,
' copies each existing file under its last path token, and tallies failures for a closing message.
Imports System.IO
Public Class copyFileForm
    ''' <summary>
    ''' Set by setSource and read only in copyButton_Click; 1 means list entries are full paths.
    ''' </summary>
    Dim mode As Integer

    Sub setSource(ByRef sourceList As List(Of String), ByVal _mode As Integer)
        On Error GoTo err_
        mode = _mode

        ' Entries are stored as given, and the target box is reset so an earlier destination isn't
        ' reused.
        Me.sourceFileList.Items.Clear()
        Me.targetPathText.Text = ""
        For i = 0 To sourceList.Count - 1
            Me.sourceFileList.Items.Add(sourceList(i).ToString)
        Next

      Exit Sub
err_:
888:    MsgBox(Me.Name + ":" + System.Reflection.MethodBase.GetCurrentMethod.Name + "::" + Err.Description)
    End Sub

    Private Sub copyFileForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.pathLabel.Text += "   " + ixnonorFilesDir
        initDrive()
    End Sub

    Private Sub initDrive()
        On Error GoTo err_
        Dim index As Integer = 0
        Dim defaultIndex As Integer

        ' This replaces the GoTo handler above, so a failing step is skipped silently rather than
        ' reported.
        On Error Resume Next
        Me.driveCombo.Items.Clear()
        For Each drive As String In Directory.GetLogicalDrives()
            Me.driveCombo.Items.Add(drive)
            ' With drives A:\, C:\ and D:\ the default is 1; without C:\ it stays 0, the first
            ' drive.
            If drive = "C:\" Then defaultIndex = index
            index += 1
        Next
        Me.driveCombo.SelectedIndex = defaultIndex

        Exit Sub
err_:
888:    MsgBox(Me.Name + ":" + System.Reflection.MethodBase.GetCurrentMethod.Name + "::" + Err.Description)
    End Sub

    Private Sub browseFolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles browseFolderButton.Click
        Dim currDir As String = Me.driveCombo.Text
        Dim result As DialogResult
        ' The dialog opens at the selected drive's root, and cancelling keeps any earlier target.
        Me.FolderBrowserDialog1.SelectedPath = Me.driveCombo.Text
        result = Me.FolderBrowserDialog1.ShowDialog()
        If result = DialogResult.Cancel Then
            Exit Sub
        End If
        Me.targetPathText.Text = Me.FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub copyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyButton.Click
        Dim errmsg As String = ""
        Dim invalidcnt As Integer
        Dim target As String
        target = Me.targetPathText.Text
        If Len(target) = 0 Then
            MsgBox("Destination not selected.")
            Exit Sub
        End If

        Me.messageLabel.Visible = True
        Me.messageLabel.Text = "Copying ... "

        ' The backslash is written back into the text box, so "D:\out" becomes "D:\out\" and a
        ' later click adds nothing more.
        If Mid(Me.targetPathText.Text, Len(Me.targetPathText.Text), 1) <> "\" Then
            Me.targetPathText.Text = Me.targetPathText.Text + "\"
        End If
        For i = 0 To Me.sourceFileList.Items.Count - 1
            Try
                Dim sourcefile As String
                ' Mode 1 lists full paths; any other mode lists names relative to
                ' ixnonorFilesDir.
                If mode = 1 Then
                    sourcefile = Me.sourceFileList.Items.Item(i).ToString
                Else
                    sourcefile = ixnonorFilesDir + Me.sourceFileList.Items.Item(i).ToString
                End If
                ' The last token is the file name, e.g. "D:\docs\a.doc" or "/docs/a.doc" gives "a.doc".
                Dim tokens() As String = Split(Replace(sourcefile, "/", "\"), "\")
                Dim targetfile As String = Me.targetPathText.Text + tokens(UBound(tokens))

                If File.Exists(sourcefile) Then
                    ' When checked, existing targets are replaced without asking; otherwise the
                    ' shell's copy dialogs ask about conflicts, and a user cancel is ignored
                    ' rather than thrown.
                    If overwriteCheck.Checked Then
                        File.Copy(sourcefile, targetfile, True)
                    Else
                        My.Computer.FileSystem.CopyFile(sourcefile, targetfile, _
                                                        Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, _
                                                        Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                    End If
                Else
                    ' A missing source counts as invalid but adds no message line; exceptions
                    ' below add both.
                    invalidcnt = invalidcnt + 1
                End If

            Catch ex As Exception
                invalidcnt = invalidcnt + 1
                errmsg = errmsg + ex.Message + vbCrLf
                Continue For
            End Try
        Next
        ' The count and explanation are appended only when something failed.
        If invalidcnt > 0 Then errmsg = vbCrLf + errmsg + vbCrLf + " Number of invalid source files / destination = " + CStr(invalidcnt) + _
                                Chr(13) + Chr(10) + "(invalids are due to file not found or security requirements or system lock)"
        PauseProg(Me.messageLabel, "File(s) Copied", 1, 1)
        MsgBox("Copy Finished." + errmsg)

        If exitCheck.Checked Then Me.Close()
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub


End Class
