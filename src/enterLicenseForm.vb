Imports System.Data.OleDb

Public Class enterLicenseForm

    ''' <summary>
    ''' The key scheme is not part of these sources, so no key can be verified: every key is
    ''' refused, the evaluation key included, and Ixnonor stays the evaluation copy.
    ''' loginForm calls this without showing the form, so it does no UI or database work.
    ''' </summary>
    Public Function checkLicense(ByVal key As String) As Boolean
        Return False
    End Function

    Private Sub enterLicenseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)
        ' Shown from loginForm before any profile (and so ixnonorColors) is loaded.
        If ixnonorColors IsNot Nothing Then Me.BackColor = Color.FromArgb(ixnonorColors(0))
        licenseText.Text = ""
        clientText.Text = client
        If checkLicense(license) Then
            statusLabel.Text = "Licensed to: " & client
        Else
            statusLabel.Text = "Evaluation copy"
        End If
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(okButton, "Check the license key and save it.")
    End Sub

    Private Sub okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okButton.Click
        On Error GoTo 888
        Dim key As String = UCase(Trim(licenseText.Text))
        If Len(key) = 0 Then
            MsgBox("Please enter the license key.")
            Exit Sub
        End If
        If key = "IXNONOR-9999-9999-9999" Then
            MsgBox("This is the evaluation key. Ixnonor stays the evaluation copy.")
            Exit Sub
        End If
        If Not checkLicense(key) Then
            MsgBox("Invalid License: the key cannot be verified. Ixnonor stays the evaluation copy.")
            Exit Sub
        End If
        Dim com As New OleDbCommand("update tLicense set license = ?, clientName = ?", cnTop)
        com.Parameters.AddWithValue("@license", key)
        com.Parameters.AddWithValue("@clientName", Trim(clientText.Text))
        com.ExecuteNonQuery()
        com.Dispose()
        license = key
        client = Trim(clientText.Text)
        evaluation = False
        MsgBox("License saved.")
        Me.Close()
        Exit Sub
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' loginForm's invalid-license branch carries on after this dialog whatever happened in it,
    ''' so an unverified license falls back to the evaluation copy here.
    ''' </summary>
    Private Sub enterLicenseForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not checkLicense(license) Then evaluation = True
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub
End Class
