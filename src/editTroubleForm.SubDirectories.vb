' Walks a directory tree depth-first, adding each existing subdirectory path with a trailing
' backslash to a list box and showing progress in a label.
Partial Public Class editTroubleForm
    Inherits System.Windows.Forms.Form

    'subdirectoryList verzeichnisliste der unterverzeichnisse Error 000001
    Public Sub getSubDirectories(ByVal dirName As String, ByRef subDirList As ListBox, ByVal messageLabel As Label)
        ' Any error, such as an unreadable folder, ends only this call with a message box; the
        ' caller's loop carries on.
        On Error GoTo 888
        If (Not dirName Is Nothing) Then
            If (abort) Then
                Exit Sub
            End If
            Dim dirs() As String = IO.Directory.GetDirectories(dirName)

            messageLabel.Text = "Getting subdirectory: " & dirName
            ' Lets pending UI events run so the label repaints during long scans.
            Application.DoEvents()
            For Each d As String In dirs
                If IO.Directory.Exists(d) Then
                    ' dirName ends with "\"; Mono joins it and the folder name with "/".
                    d = dirName & IO.Path.GetFileName(d)
                    ' Keeps the trailing backslash so the recursive join gives C:\a\b\c\, not
                    ' C:\a\bc.
                    If Not (Mid(d, Len(d)) = "\") Then d += "\"

                    subDirList.Items.Add(d)
                    getSubDirectories(d, subDirList, messageLabel)
                End If
            Next
        End If
        Exit Sub
888: MsgBox("Module1:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub


End Class
