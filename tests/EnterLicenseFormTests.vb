''' <summary>
''' enterLicenseForm through Help > Update License. The key scheme is not in the sources, so
''' the check accepts no key and Ixnonor stays the evaluation copy.
''' </summary>
Public Class EnterLicenseFormTests

    ''' <summary>
    ''' Types each key with OK in the licence dialog, then leaves it with Exit. Posted to the dialog,
    ''' so the message boxes OK shows run in the dialog's loop, where the harness answers them.
    ''' </summary>
    Friend Shared Sub TryKeys(ByVal f As Form, ByVal ParamArray keys As String())
        Dim d As enterLicenseForm = f
        d.BeginInvoke(New MethodInvoker(Sub()
                                            For Each key As String In keys
                                                d.licenseText.Text = key
                                                d.clientText.Text = "Someone"
                                                d.okButton.PerformClick()
                                            Next
                                            d.exitButton.PerformClick()
                                        End Sub))
    End Sub

    <Fact>
    Public Sub UpdateLicenseRefusesEveryKeyAndKeepsTheStoredOne()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Dim status As String = Nothing
                  OnDialog("enterLicenseForm") = Sub(f)
                                                     status = CType(f, enterLicenseForm).statusLabel.Text
                                                     TryKeys(f, "", "ixnonor-9999-9999-9999", "ABCD-EFGH-IJKL-MNOP")
                                                 End Sub
                  Forms.topForm.UpdateLicenseToolStripMenuItem.PerformClick()
                  Assert.Equal("Evaluation copy", status)
                  Assert.Equal({"Please enter the license key.", "This is the evaluation key. Ixnonor stays the evaluation copy.",
                                "Invalid License: the key cannot be verified. Ixnonor stays the evaluation copy."}, Messages.Skip(1))
                  Assert.Equal("IXNONOR-9999-9999-9999|Evaluation", LoginFormTests.TopDb("select license, clientName from tLicense"))
                  Assert.Equal("IXNONOR-9999-9999-9999", license)
                  Assert.True(evaluation)
                  Assert.False(Forms.enterLicenseForm.checkLicense("IXNONOR-9999-9999-9999"))
                  Assert.False(Forms.enterLicenseForm.checkLicense("ABCD-EFGH-IJKL-MNOP"))
              End Sub)
    End Sub
End Class
