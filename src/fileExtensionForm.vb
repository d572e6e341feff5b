Imports System.Data.OleDb

''' <summary>
''' Asked by ClassSearch.getFileType for an extension missing from extensions. The caller reuses
''' the instance (ShowDialog, never Close), so setExtension prepares it on every call.
''' </summary>
Public Class fileExtensionForm
    Private da As New OleDbDataAdapter
    Private dr As OleDbDataReader

    Public Sub setExtension(ByVal extension As String)
        extensionText.Text = extension
        typeCombo.SelectedIndex = 0
        allCheck.Checked = False
    End Sub

    Private Sub fileExtensionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(addButton, "Add the extension with this file type to the extension list (as in HouseKeeping 2).")
        ToolTip1.SetToolTip(allCheck, "Treat every other unknown extension as this file type until you exit Ixnonor.")
        ToolTip1.SetToolTip(exitButton, "Leave the extension undefined; you will be asked again next time.")
    End Sub

    ''' <summary>
    ''' Combo index 1 to 4 gives file type 1, 99, 100, 200, as houseKeep2Form's extension editor.
    ''' An extension houseKeep2Form would refuse (not lower-case alphanumeric, over 20) is not
    ''' stored, but can still set the type for all unknown extensions.
    ''' </summary>
    Private Sub addButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addButton.Click
        On Error GoTo 888
        Dim ext As String = extensionText.Text
        If typeCombo.SelectedIndex < 1 Then
            MsgBox("No file type selected.")
            Exit Sub
        End If
        Dim extensionType As Integer = Choose(typeCombo.SelectedIndex, 1, 99, 100, 200)
        If Len(ext) > 20 Or Not IsAlphaNumeric(ext) Then
            If Not allCheck.Checked Then
                MsgBox("Only alphanumeric extensions of max length 20 can be added.")
                Exit Sub
            End If
        Else
            da.SelectCommand = New OleDbCommand("select extensionId from tExtension where " & _
                "extensionId > 3000 order by extensionId ", con)
            dr = da.SelectCommand.ExecuteReader
            Dim id As Integer = getNextId(dr, 3001)
            dr.Close()
            dr = Nothing
            Dim com As New OleDbCommand("insert into tExtension (extension,fileType, define, extensionId) values (?" & _
                                        " , " & extensionType & ", 1, " & id & ")", con)
            com.Parameters.AddWithValue("@extension", ext)
            com.ExecuteNonQuery()
            com.Dispose()
            extensions.Items.Add(New ClassData.fileExtension(ext, extensionType, 1, id))
        End If
        If allCheck.Checked Then defaultExt = extensionType
        Me.Close()
        Exit Sub
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub
End Class
