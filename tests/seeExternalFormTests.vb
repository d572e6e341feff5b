Imports System.Reflection

''' <summary>
''' View External Selection (seeExternalForm); its retrieve and save are in
''' folderExternalFormTests, its copy in copyFileFormTests, Back in searchMyComputerFormTests.
''' </summary>
Public Class seeExternalFormTests

    ''' <summary>
    ''' Full path of a test file in the ext folder under the program's files folder.
    ''' </summary>
    Private Function path(ByVal name As String) As String
        Return IO.Path.Combine(Home, "IxnonorFiles", "ext", name)
    End Function

    ''' <summary>The external selection holds the files named (made in ext/), then the screen is opened from the menu.</summary>
    Private Function screen(ByVal ParamArray names() As String) As seeExternalForm
        StartProgram()
        Login("IXNONOR", "ixnonor")
        For Each n As String In names
            ' A file is written only if it is missing, so existing contents stay and a name may be
            ' reused.
            If Not IO.File.Exists(path(n)) Then AddFile("ext/" & n, "text of " & n)
            externalSelection.Items.Add(path(n))
        Next
        ' Opening the view takes the paths out of externalSelection.
        ' ListIsShownAndHandedBackOnExit checks that it is empty afterward.
        Forms.topForm.ViewCurrentOrRetriveSelectionToolStripMenuItem.PerformClick()
        Return Forms.seeExternalForm
    End Function

    Private Function names(ByVal f As seeExternalForm) As String
        ' Reduces each full path to its file name and joins the names with commas, so asserts can
        ' stay short.
        Return String.Join(",", f.currentFiles.Items.Cast(Of String).Select(Function(p) IO.Path.GetFileName(p)))
    End Function

    ''' <summary>A mouse click on item i of the list.</summary>
    Private Sub click(ByVal f As seeExternalForm, ByVal i As Integer)
        ' The list allows several selections. Clearing it first leaves item i as the only selected
        ' row when the mouse-up handler reads the selection.
        f.currentFiles.ClearSelected()
        f.currentFiles.SelectedIndex = i
        ' OnMouseUp is Protected, so reflection calls it. This raises MouseUp as a real click
        ' would, which setting SelectedIndex alone does not.
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.currentFiles, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>A mouse click on a check box.</summary>
    Private Sub tick(ByVal box As CheckBox)
        ' CheckBox.OnClick both flips Checked (AutoCheck) and raises Click. Setting Checked
        ' directly would skip the Click handlers.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ListIsShownAndHandedBackOnExit()
        RunUI(Sub()
            Dim f As seeExternalForm = screen("a.txt", "b.txt")
            Assert.Equal("a.txt,b.txt", names(f))
            Assert.Equal(0, externalSelection.Items.Count)
            Assert.False(f.backButton.Visible)
            f.exitButton.PerformClick()
            Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
            ' Exit hands back the same full paths, in the same order, to externalSelection.
            ' Reopening with go02 shows them again.
            Assert.Equal({path("a.txt"), path("b.txt")}, externalSelection.Items.Cast(Of String))
            Forms.topForm.go02()
            Assert.Equal("a.txt,b.txt", names(Forms.seeExternalForm))
        End Sub)
    End Sub

    <Fact>
    Public Sub ListIsCountedSortedRemovedAndCleared()
        RunUI(Sub()
            Dim f As seeExternalForm = screen("c.txt", "a.txt", "d.txt", "b.txt")
            f.numButton.PerformClick()
            Assert.Equal("Number of files in List: 4", Messages.Last())
            f.sortButton.PerformClick()
            Assert.Equal("Sorted ... ", Messages.Last())
            Assert.Equal("a.txt,b.txt,c.txt,d.txt", names(f))
            ' After the sort, index 1 is b.txt. Then a.txt and c.txt are selected together (0 and
            ' 2), which leaves only what was c.txt.
            f.currentFiles.SelectedIndex = 1
            f.removeButton.PerformClick()
            f.currentFiles.SelectedIndex = 0
            f.currentFiles.SetSelected(2, True)
            f.removeButton.PerformClick()
            Assert.Equal("c.txt", names(f))
            f.clearButton.PerformClick()
            Assert.Equal(0, f.currentFiles.Items.Count)
        End Sub)
    End Sub

    <Fact>
    Public Sub ViewAndAutoLaunchHandTheRealPathToTheOpener()
        RunUI(Sub()
            Dim f As seeExternalForm = screen("a.txt", "b b.doc")
            f.viewButton.PerformClick()
            Assert.Equal("No file selected. ", Messages.Last())
            f.currentFiles.SelectedIndex = 0
            f.currentFiles.SetSelected(1, True)
            f.viewButton.PerformClick()
            Assert.Equal("Please Select 1 file only.", Messages.Last())
            f.currentFiles.ClearSelected()
            f.currentFiles.SelectedIndex = 1
            ' The name with a space checks that the whole path, not a split piece, reaches the
            ' opener.
            Assert.Equal(path("b b.doc"), opened(AddressOf f.viewButton.PerformClick))
            ' With autoAll ticked, a single click launches even a .txt file.
            tick(f.autoAll)
            Assert.Equal(path("a.txt"), opened(Sub() click(f, 0)))
            ' Ticking autoOthers clears autoAll. After that, b b.doc still launches, but a.txt,
            ' which has its own tab, opens nothing ("").
            tick(f.autoOthers)
            Assert.False(f.autoAll.Checked)
            Assert.Equal(path("b b.doc"), opened(Sub() click(f, 1)))
            ' Tab 5 is where a .doc lands, since no tab shows its type.
            Assert.Equal(5, f.TabControl1.SelectedIndex)
            Assert.Equal("", opened(Sub() click(f, 0)))
            Assert.DoesNotContain(Messages, Function(m) m.StartsWith("ClassSearch"))
        End Sub)
    End Sub

    <Fact>
    Public Sub ClickShowsTheFileInTheTabOfItsType()
        RunUI(Sub()
            AddFile("ext/c.rtf", "{\rtf1\ansi Rich text}")
            IO.Directory.CreateDirectory(path(""))
            Using picture As New Drawing.Bitmap(3, 2)
                picture.Save(path("d.png"), Drawing.Imaging.ImageFormat.Png)
            End Using
            AddFile("ext/e.xml", "<r><i><n>1</n></i><i><n>2</n></i></r>")
            ' With the database's fileType for xml changed to 99, e.xml is shown as a table. Its
            ' two i elements become the two rows in DataGridView1.
            Db("update tExtension set fileType = 99 where extension = 'xml'")
            Dim f As seeExternalForm = screen("a.txt", "b.doc", "c.rtf", "d.png", "e.xml")
            click(f, 0)
            Assert.Equal(1, f.TabControl1.SelectedIndex)
            Assert.Equal("text of a.txt", f.txtTextBox.Text)
            Assert.EndsWith(IO.Path.Combine("ext", "a.txt"), f.messageLabel.Text)
            ' Showing the rtf file also empties txtTextBox, so old text does not linger in the
            ' other tab.
            click(f, 2)
            Assert.Equal(0, f.TabControl1.SelectedIndex)
            Assert.Equal("Rich text", f.rtfBox.Text.Trim())
            Assert.Equal("", f.txtTextBox.Text)
            click(f, 3)
            Assert.Equal(2, f.TabControl1.SelectedIndex)
            Assert.Equal(New Drawing.Size(3, 2), f.PictureBox1.Image.Size)
            ' Entry 4 of imageComboBox sets the picture to Zoom.
            f.imageComboBox.SelectedIndex = 4
            Assert.Equal(PictureBoxSizeMode.Zoom, f.PictureBox1.SizeMode)
            click(f, 4)
            Assert.Equal(4, f.TabControl1.SelectedIndex)
            Assert.Equal(2, DirectCast(f.DataGridView1.DataSource, DataTable).Rows.Count)
            click(f, 1)
            Assert.Equal(5, f.TabControl1.SelectedIndex)
            Assert.False(f.PictureBox1.Visible)
            Assert.True(f.exitButton.Enabled And Forms.topForm.sSearchToolStripMenuItem.Enabled)
            ' displayCheck turns display-only on. autoAll is disabled, and a click updates
            ' messageLabel while the tab stays at 5.
            tick(f.displayCheck)
            Assert.False(f.autoAll.Enabled)
            click(f, 0)
            Assert.EndsWith(IO.Path.Combine("ext", "a.txt"), f.messageLabel.Text)
            Assert.Equal(5, f.TabControl1.SelectedIndex)
            IO.File.Delete(path("a.txt"))
            ' Clicking a file that no longer exists gives the message and drops that entry from
            ' the list.
            click(f, 0)
            Assert.Equal("File not found.  It may have been moved.", Messages.Last())
            Assert.Equal("b.doc,c.rtf,d.png,e.xml", names(f))
        End Sub)
    End Sub

    ''' <summary>Jobs the printing system (CUPS) holds, done or not.</summary>
    Private Function printJobs() As Integer
        ' "-W all -o" makes lpstat list completed jobs as well as pending ones. A job that
        ' finishes at once still raises the count by one.
        Dim p As Process = Process.Start(New ProcessStartInfo("lpstat", "-W all -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Counts one job per non-empty output line. ReadToEnd runs before WaitForExit, so a full
        ' output buffer cannot stall the wait.
        printJobs = p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        p.WaitForExit()
    End Function

    <Fact>
    Public Sub PrintSendsTheFileNamesToThePrinter()
        RunUI(Sub()
            Dim f As seeExternalForm = screen()
            f.printButton.PerformClick()
            Assert.Equal("No file Name in List to be printed.", Messages.Last())
            f.currentFiles.Items.Add(path("a.txt"))
            Dim before As Integer = printJobs()
            ' The handler is set before the click. It presses OK on the dialog that the print
            ' opens.
            OnDialog("") = Sub(d) d.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            f.printButton.PerformClick()
            Assert.DoesNotContain(Messages, Function(m) m.Contains("Printing does not work"))
            Assert.Equal(before + 1, printJobs())
            Assert.Equal(path("a.txt") & vbCrLf, f.virtualText.Text)
            ' This adds 150 more names, for 151 in total. virtualText must end with the last name
            ' but lose a.txt, so only the tail of a long list reaches it.
            f.currentFiles.Items.AddRange(Enumerable.Range(1, 150).Select(Function(i) path(i & ".txt")).ToArray())
            OnDialog("") = Sub(d) d.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            f.printButton.PerformClick()
            Assert.EndsWith(vbCrLf & path("150.txt") & vbCrLf, f.virtualText.Text)
            Assert.DoesNotContain(path("a.txt"), f.virtualText.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub GoOpensAFileDialogInTheFilesFolder()
        RunUI(Sub()
            Dim f As seeExternalForm = screen("a.txt", "b.txt")
            f.goButton.PerformClick()
            Assert.Equal("One and only 1 file Name need to be Selected.", Messages.Last())
            f.currentFiles.SelectedIndex = 1
            Dim shown As String = Nothing
            ' The handler records the dialog's title, start folder and file name, then closes the
            ' dialog so the click returns.
            OnDialog("") = Sub(d)
                shown = d.Text & ":" & f.OpenFileDialog1.InitialDirectory & ":" & f.OpenFileDialog1.FileName
                d.Close()
            End Sub
            f.goButton.PerformClick()
            Assert.Equal("Open:" & path("") & ":b.txt", shown)

            ' Once the selected file is deleted, Go gives a message instead of opening a dialog.
            IO.File.Delete(path("b.txt"))
            f.goButton.PerformClick()
            Assert.Equal("File name is invalid", Messages.Last())
        End Sub)
    End Sub
End Class
