''' <summary>
''' aboutForm through Help > About Ixnonor: the licence shown, Register's refusals, the enquiry page
''' and Exit. Register opens the vendor page only for the system's own
''' key, which the evaluation copy refuses first.
''' </summary>
Public Class AboutFormTests

    <Fact>
    Public Sub AboutShowsTheLicenceRegistersOnlyTheSystemsKeyAndOpensTheEnquiryPage()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Dim shown As New List(Of String)
                  Dim page As String = Nothing
                  OnDialog("aboutForm") = Sub(f)
                                              Dim a As aboutForm = f
                                              shown.AddRange({a.licenseNumber.Text, a.clientText.Text})
                                              ' Posted, so Register's message boxes are answered in the dialog's loop.
                                              a.BeginInvoke(New MethodInvoker(Sub()
                                                                                  For Each key As String In {" ", "ixnonor-9999-9999-9999 ", "ABCD-EFGH-IJKL-MNOP"}
                                                                                      a.licenseText.Text = key
                                                                                      a.RegisterButton.PerformClick()
                                                                                  Next
                                                                                  page = Opened(Sub() a.enquiryButton.PerformClick())
                                                                                  a.exitButton.PerformClick()
                                                                              End Sub))
                                          End Sub
                  Forms.topForm.AboutIxnonorToolStripMenuItem.PerformClick()
                  Assert.Equal({" (Evaluation)", "Evaluation"}, shown)
                  Assert.Equal({"Please enter license on the right.", "Evaluation copy does not need to register.", "License entered does not match that of system."}, Messages.Skip(1))
                  Assert.Equal("http://www.vendor.example/ixnonor", page)
              End Sub)
    End Sub
End Class
