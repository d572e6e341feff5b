Imports System.Reflection

''' <summary>
''' helpForm through Help > Help on this Screen and Help > User Manual; every test closes it with
''' its Exit button. Under Mono the WebBrowser shows nothing, so the
''' tests check the page the form is asked to show: its file beside the program and its title.
''' </summary>
Public Class HelpFormTests

    ''' <summary>
    ''' Puts the help pages and the PDF guide beside the test host, from the copies the build ships
    ''' beside the program, runs the body and removes them again.
    ''' </summary>
    Friend Shared Sub RunWithHelp(ByVal body As Action)
        ' The pages are taken from the build output folder and copied under Home, which is where
        ' Title and the file checks in these tests look for them.
        Dim built As String = AppDomain.CurrentDomain.BaseDirectory
        IO.Directory.CreateDirectory(IO.Path.Combine(Home, "help"))
        ' Only *.htm pages are copied; overwrite is True so a copy left from an earlier run does
        ' not make File.Copy throw.
        For Each page As String In IO.Directory.GetFiles(IO.Path.Combine(built, "help"), "*.htm")
            IO.File.Copy(page, IO.Path.Combine(Home, "help", IO.Path.GetFileName(page)), True)
        Next
        IO.File.Copy(IO.Path.Combine(built, "Ixnonor-UserGuide.pdf"), IO.Path.Combine(Home, "Ixnonor-UserGuide.pdf"), True)
        ' Finally removes the copies even when an assertion in the body fails, so the next test
        ' starts without them.
        Try
            RunUI(body)
        Finally
            IO.Directory.Delete(IO.Path.Combine(Home, "help"), True)
            IO.File.Delete(IO.Path.Combine(Home, "Ixnonor-UserGuide.pdf"))
        End Try
    End Sub

    ''' <summary>The title of the page file helpForm is asked to show (the file must exist).</summary>
    Private Shared Function Shown(ByVal f As Form) As String
        ' The page is read from the private fields webPages and currentPage, because under Mono
        ' the WebBrowser shows nothing; if either field were renamed, GetField would return
        ' Nothing and GetValue would throw.
        Dim pages As String() = GetType(helpForm).GetField("webPages", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        Dim current As Integer = GetType(helpForm).GetField("currentPage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        ' The page file must exist under Home/help, or ReadAllText in Title throws.
        Return Title(pages(current))
    End Function

    Private Shared Function Title(ByVal page As String) As String
        Dim html As String = IO.File.ReadAllText(IO.Path.Combine(Home, "help", page))
        ' The lazy match takes the first title only, and a page with no title gives an empty
        ' string; HtmlDecode turns entities such as &amp; into "&", so titles like "Copy Files &
        ' Update Ixnonor" compare as written.
        Return Net.WebUtility.HtmlDecode(Text.RegularExpressions.Regex.Match(html, "<title>(.*?)</title>").Groups(1).Value)
    End Function

    <Fact>
    Public Sub HelpOnEveryScreenShowsThatScreensPage()
        RunWithHelp(Sub()
                        StartProgram()
                        Login("IXNONOR", "ixnonor")
                        Dim titles As New List(Of String)
                        ' Each screen tuple gives its menu item (Item1), its form name (Item2) and
                        ' the title of its help page (Item3).
                        For Each s In TopFormTests.Screens()
                            s.Item1.PerformClick()
                            ' The handler is set on each pass before the help click; it reads the
                            ' page and closes the form with Exit, so the click at 125 returns
                            ' before the next screen opens.
                            OnDialog("helpForm") = Sub(f)
                                                       titles.Add(Shown(f))
                                                       CType(f, helpForm).exitButton.PerformClick()
                                                   End Sub
                            Forms.topForm.HelpThisToolStripMenuItem.PerformClick()
                        Next
                        ' The titles are compared in screen order, so every screen must open
                        ' exactly one help dialog.
                        Assert.Equal(TopFormTests.Screens().Select(Function(s) s.Item3), titles)
                        ' Only the one message StartProgram already gives is present, so no screen
                        ' or help page raised a message box.
                        Assert.Equal(1, Messages.Count)
                    End Sub)
    End Sub

    <Fact>
    Public Sub UserManualBrowsesTheTreeAndPages()
        RunWithHelp(Sub()
                        StartProgram()
                        Login("IXNONOR", "ixnonor")
                        Dim titles As New List(Of String)
                        Dim panelOnIndexTab As Boolean = True
                        OnDialog("helpForm") = Sub(f)
                                                   Dim h As helpForm = f
                                                   titles.Add(Shown(h))
                                                   ' The second child of the fifth top node is the
                                                   ' Classification page; setting SelectedNode alone is
                                                   ' expected to change the page.
                                                   h.TreeView1.SelectedNode = h.TreeView1.Nodes(4).Nodes(1)
                                                   titles.Add(Shown(h))
                                                   ' From Classification, Next moves to Abstract.
                                                   h.nextButton.PerformClick()
                                                   titles.Add(Shown(h))
                                                   ' Two steps back from Abstract land on "Copy Files &
                                                   ' Update Ixnonor", so these pages do not stand in
                                                   ' tree order.
                                                   h.previousButton.PerformClick()
                                                   h.previousButton.PerformClick()
                                                   titles.Add(Shown(h))
                                                   h.bottomButton.PerformClick()
                                                   ' Next on the last page stays there, so the page
                                                   ' shown is still the last one, Miscellaneous.
                                                   h.nextButton.PerformClick()
                                                   titles.Add(Shown(h))
                                                   h.topButton.PerformClick()
                                                   ' Previous on the first page stays there, which
                                                   ' gives Overview again.
                                                   h.previousButton.PerformClick()
                                                   titles.Add(Shown(h))
                                                   ' Panel1 is read after switching to the index tab
                                                   ' and before Exit closes the form; the test expects
                                                   ' it to be hidden there.
                                                   h.TabControl1.SelectedIndex = 1
                                                   panelOnIndexTab = h.Panel1.Visible
                                                   h.exitButton.PerformClick()
                                               End Sub
                        Forms.topForm.UserManualToolStripMenuItem.PerformClick()
                        Assert.Equal({"Overview", "Classification", "Abstract", "Copy Files & Update Ixnonor", "Miscellaneous", "Overview"}, titles)
                        Assert.False(panelOnIndexTab)
                        Assert.Equal(1, Messages.Count)
                    End Sub)
    End Sub

    <Fact>
    Public Sub KeywordIndexFindsTheKeywordAndItsPages()
        RunWithHelp(Sub()
                        ' The keyword is added to the top database before start, so the index tab
                        ' lists it; its pages are comma-separated file names.
                        LoginFormTests.TopDb("insert into tHelpManual (keyword, pages) values ('Password', '0-2.htm,4-4.htm')")
                        StartProgram()
                        Login("IXNONOR", "ixnonor")
                        Dim found As New List(Of String)
                        Dim keywords As Integer
                        OnDialog("helpForm") = Sub(f)
                                                   Dim h As helpForm = f
                                                   h.TabControl1.SelectedIndex = 1
                                                   keywords = h.keywordList.Items.Count
                                                   ' "classi" should select Classification, whose
                                                   ' single page leaves the related-pages combo hidden;
                                                   ' "pass" selects Password, whose two pages show the
                                                   ' combo.
                                                   For Each typed As String In {"classi", "pass"}
                                                       h.keyword.Text = typed
                                                       ' The combo items carry no .htm, so it is added to
                                                       ' find each page file and read its title.
                                                       found.Add(h.keywordList.SelectedItem.ToString() & ":" & h.relatedPagesCombo.Visible & ":" &
                                                                 String.Join(",", h.relatedPagesCombo.Items.Cast(Of String).Select(Function(p) Title(p & ".htm"))))
                                                   Next
                                                   h.exitButton.PerformClick()
                                               End Sub
                        Forms.topForm.UserManualToolStripMenuItem.PerformClick()
                        Assert.Equal({"Classification:False:Classification", "Password:True:Getting Started,Users"}, found)
                        ' The keyword list holds one item for each row of tHelpManual.
                        Assert.Equal(CInt(LoginFormTests.TopDb("select count(*) from tHelpManual")), keywords)
                        ' Every page the index names ships with the program.
                        For Each pages As String In LoginFormTests.TopDb("select pages from tHelpManual").Split(ChrW(10))
                            ' p is passed as the message, so a failure names the missing page.
                            Assert.All(pages.Split(","c), Sub(p) Assert.True(IO.File.Exists(IO.Path.Combine(Home, "help", p)), p))
                        Next
                        Assert.Equal(1, Messages.Count)
                    End Sub)
    End Sub
End Class
