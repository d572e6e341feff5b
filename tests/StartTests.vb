''' <summary>
''' Checks the program's start and login by running each scenario inside RunUI. Each scenario calls
''' StartProgram before Login, then reads topForm.currentForm, the evaluation and userType globals
''' and the Messages list. A correct login moves to mainMenuForm with userType 0 and the maintenance
''' menu and panel enabled, while a wrong or empty password leaves its own refusal as the last
''' message. QuitWithoutPendingMoves is shared and has no Fact attribute, so it runs only when
''' QuitEndsTheProgram passes its qualified name to RunEnding, whose returned text must open with
''' the evaluation notice.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsLoginAsEvaluationCopy()
        RunUI(Sub()
                  StartProgram()
                  Assert.Equal("loginForm", Forms.topForm.currentForm.Name)
                  Assert.StartsWith("Evaluation copy.", Messages(0))
                  Assert.True(evaluation)
              End Sub)
    End Sub

    <Fact>
    Public Sub LoginReachesMainMenuWithRights()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
                  Assert.Equal(0, userType)
                  Assert.True(Forms.topForm.MaintainUsersToolStripMenuItem.Enabled)
                  Assert.True(Forms.mainMenuForm.maintainPanel.Enabled)
                  Assert.Equal("Category", tables(1).getTableLabel())
              End Sub)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "wrong")
                  Assert.Equal("Invalid login information", Messages.Last())
                  Assert.Equal("loginForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub

    <Fact>
    Public Sub EmptyFieldIsRefused()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "")
                  Assert.Equal("Insufficent Login Information.", Messages.Last())
              End Sub)
    End Sub

    Public Shared Sub QuitWithoutPendingMoves()
        StartProgram()
        Login("IXNONOR", "ixnonor")
        Forms.topForm.QuitToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub QuitEndsTheProgram()
        Assert.StartsWith("Evaluation copy.", RunEnding("StartTests.QuitWithoutPendingMoves"))
    End Sub
End Class
