''' <summary>The dialog that defines an extension indexing does not know (ClassSearch.getFileType).</summary>
Public Class fileExtensionFormTests

    ''' <summary>Answers every showing of the dialog with the type (combo index) and "for all"
    ''' choice; returns how often it was shown.</summary>
    Private Shared Function IndexAnswering(ByVal type As Integer, ByVal forAll As Boolean) As Integer
        Dim asked As Integer = 0
        defaultExt = 0   ' a fresh session; the test process keeps the globals of earlier tests
        Dim answer As Action(Of Form) = Nothing
        answer = Sub(d)
                     Dim x As fileExtensionForm = CType(d, fileExtensionForm)
                     asked += 1
                     x.typeCombo.SelectedIndex = type
                     x.allCheck.Checked = forAll
                     x.addButton.PerformClick()
                     OnDialog("fileExtensionForm") = answer
                 End Sub
        OnDialog("fileExtensionForm") = answer
        Try
            UpdateIxnonor()
        Finally
            OnDialog.Remove("fileExtensionForm")
            defaultExt = 0
        End Try
        Return asked
    End Function

    <Fact>
    Public Sub AddedExtensionIsKnownFromThenOn()
        RunUI(Sub()
                  AddFile("a.xyz", "zebra")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Assert.Equal(1, IndexAnswering(1, False))
                  Assert.Equal("xyz|1|1", Db("select extension, fileType, define from tExtension where extensionId > 3000"))
                  Assert.Equal(1, search.getFileType("b.xyz"))
                  Assert.Equal("a.xyz" & vbCrLf & "zebra", Db("select abstract from tIndex"))
              End Sub)
    End Sub

    <Fact>
    Public Sub ForAllUnknownExtensionsAsksOnlyOnce()
        RunUI(Sub()
                  AddFile("a.xyz", "zebra")
                  AddFile("b.qqq", "lion")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Assert.Equal(1, IndexAnswering(1, True))
                  Assert.Equal("2", Db("select count(*) from tIndex where abstract like '%zebra' or abstract like '%lion'"))
              End Sub)
    End Sub
End Class
