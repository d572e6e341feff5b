' Shows the license tier and client name on the about dialog and lets the user open vendor web
' pages. On load, the license and client values held outside this class fill two labels, with the
' tier taken from the license key's first letter. The register button checks the typed key against
' the system license before passing a members URL carrying that key to search.viewExternalFile.
' Every handler except exit sends runtime errors to a message box naming the form, method and
' error.
Option Explicit On

Imports System.Reflection

Public Class aboutForm

    Private Sub aboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Renamed
        Dim ltype As String = UCase(Mid(license, 1, 1))
        Dim lnum As String
        ' The evaluation key is tested first because its first letter would otherwise place it in
        ' the Single User tier.
        If license = "IXNONOR-9999-9999-9999" Then
            lnum = " (Evaluation)"
        ElseIf Asc(ltype) < Asc("M") Then
            lnum = " (Single User)"
        ElseIf Asc(ltype) < Asc("Q") Then
            lnum = " (<= 20 Users)"
        ElseIf Asc(ltype) < Asc("U") Then
            lnum = " (<= 1000 Users)"
        Else
            lnum = " (> 1000 Users)"
        End If
        licenseNumber.Text = lnum
        clientText.Text = client

        Exit Sub
err_Renamed:
888:    MsgBox(Me.Name & ":" & MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub WelnoToButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo err_Renamed

        Dim siteoHome As Process
        siteoHome = Process.Start("http://www.vendor.example")
        Exit Sub
err_Renamed:
888:    MsgBox(Me.Name & ":" & MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    Private Sub RegisterButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterButton.Click
        Dim proc As Process
        On Error GoTo err_Renamed
        ' Writes the trimmed, uppercased key back into the box, so later checks and the URL use
        ' that form.
        licenseText.Text = UCase(Trim(licenseText.Text))
        If Len(licenseText.Text) = 0 Then
            MsgBox("Please enter license on the right.")
            Exit Sub
        End If
        If licenseText.Text = "IXNONOR-9999-9999-9999" Then
            MsgBox("Evaluation copy does not need to register.")
            Exit Sub
        End If
        If UCase(licenseText.Text) <> UCase(license) Then
            MsgBox("License entered does not match that of system.")
            Exit Sub
        End If
        search.viewExternalFile("http://www.vendor.example/ixnonor/members.php?license=" & licenseText.Text)
        Exit Sub
err_Renamed:
888:    MsgBox(Me.Name & ":" & MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    Private Sub enquiryButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enquiryButton.Click
        On Error GoTo err_Renamed

        Dim siteoHome As Process
        search.viewExternalFile("http://www.vendor.example/ixnonor")
        Exit Sub
err_Renamed:
888:    MsgBox(Me.Name & ":" & MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub
End Class
