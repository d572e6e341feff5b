''' <summary>
''' topForm's jobs (the start is StartTests.StartShowsLoginAsEvaluationCopy; About, Update License
''' and Help are AboutFormTests, EnterLicenseFormTests and HelpFormTests). Quit ends the program (End), so it runs in a child
''' process once the moves are applied; StartTests.QuitEndsTheProgram quits with none.
''' </summary>
Public Class TopFormTests

    ''' <summary>Each screen's menu item, the screen's Name and the title of its help page.</summary>
    Friend Shared Function Screens() As Tuple(Of ToolStripMenuItem, String, String)()
        ' Reads every menu item from Forms.topForm at call time, so it can only be called after
        ' StartProgram has created topForm. Item2 is the Name that topForm.currentForm must carry
        ' once Item1 is clicked. The list ends on the main menu item, so a walk through it
        ' finishes on mainMenuForm, where login left the program.
        Dim t As topForm = Forms.topForm
        Return {Tuple.Create(t.SearchMyComputerToolStripMenuItem, "searchMyComputerForm", "MyComputerSearch"),
                Tuple.Create(t.ViewCurrentOrRetriveSelectionToolStripMenuItem, "seeExternalForm", "View Selected Files"),
                Tuple.Create(t.IXNONORGeneralSearchToolStripMenuItem, "SearchGenForm", "General Search"),
                Tuple.Create(t.SearchByCToolStripMenuItem, "searchCForm", "Classifier Search"),
                Tuple.Create(t.SearchByIdToolStripMenuItem, "searchPropForm", "Content/ID Search"),
                Tuple.Create(t.nestedSearchToolStripMenuItem, "SearchwithinForm", "Nested Search"),
                Tuple.Create(t.ViewIXNONORSelectionToolStripMenuItem, "seeCurrentForm", "View Searched Files"),
                Tuple.Create(t.editNamesToolStripMenuItem, "editNamesForm", "Copy Files & Update Ixnonor"),
                Tuple.Create(t.EditClassificationToolStripMenuItem, "editClassifyDocForm", "Classification"),
                Tuple.Create(t.editAbstractToolStripMenuItem, "editAbstractForm", "Abstract"),
                Tuple.Create(t.editKeywordsToolStripMenuItem, "mKeywordForm", "Keywords"),
                Tuple.Create(t.editCandidateKWToolStripMenuItem, "mCandKeywordForm", "Candidate Keywords"),
                Tuple.Create(t.TroubleShootToolStripMenuItem, "editTroubleForm", "Trouble Shoot"),
                Tuple.Create(t.MaintainClassifiersToolStripMenuItem, "mClassifierForm", "Classifiers"),
                Tuple.Create(t.MaintainClassifierValuesToolStripMenuItem, "mClassifierVForm", "Classifier Values"),
                Tuple.Create(t.MaintainUsersToolStripMenuItem, "mUserForm", "Users"),
                Tuple.Create(t.SpecifyDirectoriesToolStripMenuItem, "editDirectoryForm", "Specify SubDirectory"),
                Tuple.Create(t.HouseKeeping1ToolStripMenuItem, "houseKeep1Form", "HouseKeeping 1"),
                Tuple.Create(t.HouseKeeping2ToolStripMenuItem, "houseKeep2Form", "HouseKeeping 2"),
                Tuple.Create(t.mmToolStripMenuItem, "mainMenuForm", "Getting Started")}
    End Function

    <Fact>
    Public Sub HomeLogsOutAndLocksTheMenu()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Dim t As topForm = Forms.topForm
                  ' Adding a keyword without saving leaves mKeywordForm with an unsaved change, so
                  ' the Home click below has to ask before leaving.
                  t.editKeywordsToolStripMenuItem.PerformClick()
                  Forms.mKeywordForm.newKeyword.Text = "alpha"
                  Forms.mKeywordForm.addButton.PerformClick()
                  ' The answer is queued before the click that raises the question; No keeps
                  ' mKeywordForm current, as the next two asserts check.
                  Answers.Enqueue(MsgBoxResult.No)
                  t.HomeToolStripMenuItem.PerformClick()
                  Assert.Equal("Changes in Keywords not yet saved. Proceed to exit? ", Messages.Last())
                  Assert.Equal("mKeywordForm", t.currentForm.Name)
                  ' Yes is queued so the SearchByC click can leave the keyword screen while its
                  ' change is still unsaved.
                  Answers.Enqueue(MsgBoxResult.Yes)
                  t.SearchByCToolStripMenuItem.PerformClick()
                  ' Kept so that, after Home, the test can show the screen that was current was
                  ' disposed and not merely replaced as currentForm.
                  Dim screen As Form = t.currentForm
                  t.HomeToolStripMenuItem.PerformClick()
                  Assert.Equal("loginForm", t.currentForm.Name)
                  Assert.True(screen.IsDisposed)
                  ' After logout each of these navigation items is disabled while Quit stays
                  ' enabled; the item Name is the failure message, so a failing item is named.
                  For Each item As ToolStripMenuItem In {t.HomeToolStripMenuItem, t.mmToolStripMenuItem, t.gsToolStripMenuItem, t.sSearchToolStripMenuItem,
                                                         t.indexDocsToolStripMenuItem, t.MaintainItem, t.ZoomToolStripMenuItem, t.HelpToolStripMenuItem}
                      Assert.False(item.Enabled, item.Name)
                  Next
                  Assert.True(t.QuitToolStripMenuItem.Enabled)
                  Login("IXNONOR", "ixnonor")
                  Assert.Equal("mainMenuForm", t.currentForm.Name)
              End Sub)
    End Sub

    <Fact>
    Public Sub MenuOpensEveryScreenAndEditingScreensAskFirst()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Dim t As topForm = Forms.topForm
                  ' Each click starts from the screen the previous click opened. The screen being
                  ' left must be disposed, and the clicked item stays disabled while its own
                  ' screen is current.
                  For Each s In Screens()
                      Dim left As Form = t.currentForm
                      s.Item1.PerformClick()
                      Assert.Equal(s.Item2, t.currentForm.Name)
                      Assert.True(left.IsDisposed, left.Name)
                      Assert.False(s.Item1.Enabled, s.Item1.Name)
                  Next
                  ' The start, the login and the whole tour together record a single message, so
                  ' no screen may show a box when it is opened or left without changes.
                  Assert.Equal(1, Messages.Count)
                  ' An unsaved keyword: No keeps the screen, Yes leaves it.
                  t.editKeywordsToolStripMenuItem.PerformClick()
                  Forms.mKeywordForm.newKeyword.Text = "alpha"
                  Forms.mKeywordForm.addButton.PerformClick()
                  ' No is queued before the main menu click so that the click's unsaved-changes
                  ' prompt finds it; refusing keeps the keyword screen and leaves the main menu
                  ' item enabled.
                  Answers.Enqueue(MsgBoxResult.No)
                  t.mmToolStripMenuItem.PerformClick()
                  Assert.Equal("Changes in Keywords not yet saved. Proceed to exit? ", Messages.Last())
                  Assert.Equal("mKeywordForm", t.currentForm.Name)
                  Assert.True(t.mmToolStripMenuItem.Enabled)
                  Answers.Enqueue(MsgBoxResult.Yes)
                  t.mmToolStripMenuItem.PerformClick()
                  Assert.Equal("mainMenuForm", t.currentForm.Name)
                  Assert.True(t.editKeywordsToolStripMenuItem.Enabled)
              End Sub)
    End Sub

    ''' <summary>
    ''' The first zoom records every form type (recordOriginalSizes creates each one); every screen
    ''' and the help and licence dialogs then open at the zoom without an error box.
    ''' </summary>
    <Fact>
    Public Sub ZoomResizesTheCurrentScreen()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Dim t As topForm = Forms.topForm
                  ' The widths of the main menu form and of one of its buttons are taken before
                  ' any zoom, as the base that each later factor multiplies.
                  Dim menu As Form = t.currentForm
                  Dim width As Integer = menu.Width, buttonWidth As Integer = Forms.mainMenuForm.generalSearchButton.Width
                  Try
                      t.X15ToolStripMenuItem.PerformClick()
                      ' For example, a 1000 pixel menu becomes CInt(1000 * 1.5) = 1500, and the
                      ' button scales by the same factor, so the zoom reaches controls as well as
                      ' the form.
                      Assert.Equal(CInt(width * 1.5), menu.Width)
                      Assert.Equal(CInt(buttonWidth * 1.5), Forms.mainMenuForm.generalSearchButton.Width)
                      Assert.False(t.X15ToolStripMenuItem.Enabled)
                      ' 1.2 applies to the unzoomed width, not to the 1.5 result: a 1000 pixel
                      ' menu is expected at 1200, not 1800.
                      t.X12ToolStripMenuItem.PerformClick()
                      Assert.Equal(CInt(width * 1.2F), menu.Width)
                      ' Each screen's expected width comes from the size recorded in
                      ' reSizeObject.originalSizes; First throws if no entry has that formName,
                      ' which fails the test.
                      Dim zoomed = Function(name As String) CInt(reSizeObject.originalSizes.First(Function(o) o.formName = name).width * 1.2F)
                      For Each s In Screens()
                          s.Item1.PerformClick()
                          Assert.Equal(zoomed(s.Item2), t.currentForm.Width)
                      Next
                      Dim dialogWidths As New List(Of Integer)
                      ' Each handler records the dialog's width and closes the dialog, so the help
                      ' and licence clicks below return control to the test.
                      For Each d As String In {"helpForm", "enterLicenseForm"}
                          OnDialog(d) = Sub(f)
                                            dialogWidths.Add(f.Width)
                                            f.Close()
                                        End Sub
                      Next
                      t.UserManualToolStripMenuItem.PerformClick()
                      t.UpdateLicenseToolStripMenuItem.PerformClick()
                      Assert.Equal({zoomed("helpForm"), zoomed("enterLicenseForm")}, dialogWidths)
                      ' The Screens loop ended on mainMenuForm, so returning to 1.0 must restore
                      ' its exact starting width and enable both other factors again.
                      t.X10ToolStripMenuItem.PerformClick()
                      Assert.Equal(width, t.currentForm.Width)
                      Assert.True(t.X15ToolStripMenuItem.Enabled And t.X12ToolStripMenuItem.Enabled)
                      Assert.Equal(1, Messages.Count)
                  Finally
                      ' The reset runs even when an assert fails, so currentZoomSize is not left
                      ' at a zoomed value for the tests that follow.
                      If currentZoomSize <> 1 Then t.X10ToolStripMenuItem.PerformClick()
                  End Try
              End Sub)
    End Sub

    ''' <summary>
    ''' Shared and without Fact, so it runs only through RunEnding in
    ''' QuitIsRefusedUntilFileMovesAreApplied; UpdateIxnonor runs before Quit, so the quit is not
    ''' refused.
    ''' </summary>
    Public Shared Sub QuitAfterUpdate()
        StartProgram()
        Login("IXNONOR", "ixnonor")
        AddFile("new.txt", "x")
        ' Waits until watchString names the new file, so that the file movement is registered
        ' before the next step.
        LoginFormTests.WaitFor(Function() watchString.Contains("new.txt"))
        UpdateIxnonor()
        Forms.topForm.QuitToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub QuitIsRefusedUntilFileMovesAreApplied()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  AddFile("new.txt", "x")
                  LoginFormTests.WaitFor(Function() watchString.Contains("new.txt"))
                  ' A quit with an unapplied file movement must show the refusal and leave topForm
                  ' undisposed.
                  Forms.topForm.QuitToolStripMenuItem.PerformClick()
                  Assert.Equal("There have been some file movements in the Ixnonor File Directory, please click 'Update Ixnonor' before you quit", Messages.Last())
                  Assert.False(Forms.topForm.IsDisposed)
              End Sub)
        ' The permitted quit runs in the helper scenario after RunUI has returned; its output must
        ' show the update message and no refusal.
        Dim ending As String = RunEnding("TopFormTests.QuitAfterUpdate")
        Assert.Contains("File movement update finished.", ending)
        Assert.DoesNotContain("before you quit", ending)
    End Sub

    <Fact>
    Public Sub UserGuideOpensThePdfBesideTheProgram()
        HelpFormTests.RunWithHelp(Sub()
                                      StartProgram()
                                      Login("IXNONOR", "ixnonor")
                                      ' Opened gives back the path that the menu click opened. The
                                      ' path must be the PDF in Home, and the file must begin with
                                      ' %PDF, the header every PDF file starts with.
                                      Dim guide As String = Opened(Sub() Forms.topForm.OpenUserManaulpdfToolStripMenuItem.PerformClick())
                                      Assert.Equal(IO.Path.Combine(Home, "Ixnonor-UserGuide.pdf"), guide)
                                      Assert.StartsWith("%PDF", IO.File.ReadAllText(guide))
                                      Assert.Equal(1, Messages.Count)
                                  End Sub)
    End Sub
End Class
