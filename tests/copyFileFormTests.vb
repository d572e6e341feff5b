Imports System.Reflection

''' <summary>
''' copyFileForm, opened by seeExternalForm's Copy button for the selected files.
''' </summary>
Public Class copyFileFormTests

    ''' <summary>
    ''' Turns a path inside the library folder (IxnonorFiles under Home) into a full path, so tests
    ''' can compare it with the full paths the forms list.
    ''' </summary>
    Private Function path(ByVal name As String) As String
        Return IO.Path.Combine(Home, "IxnonorFiles", name)
    End Function

    ''' <summary>seeExternalForm lists ext/a.txt, ext/b.txt and ext/c.txt; a user selects the first two with the mouse.</summary>
    Private Function screen() As seeExternalForm
        ' The three contents differ ("alpha", "beta", "gamma"), so reading a copied file shows
        ' which source it came from.
        AddFile("ext/a.txt", "alpha")
        AddFile("ext/b.txt", "beta")
        AddFile("ext/c.txt", "gamma")
        ' The target folder must exist before the folder dialog opens, because ChooseFolder walks
        ' the dialog's tree down to it by name.
        IO.Directory.CreateDirectory(path("copies"))
        StartProgram()
        Login("IXNONOR", "ixnonor")
        ' The full paths are put into externalSelection before go02 opens seeExternalForm, which
        ' then lists them in currentFiles in this order.
        externalSelection.Items.AddRange({path("ext/a.txt"), path("ext/b.txt"), path("ext/c.txt")})
        Forms.topForm.go02()
        Dim f As seeExternalForm = Forms.seeExternalForm
        f.currentFiles.SelectedIndex = 0
        f.currentFiles.SetSelected(1, True)
        ' Setting the selection in code raises no mouse event, so OnMouseUp is invoked through
        ' reflection with a left-button release at (5, 5), as a user's mouse would send after
        ' selecting a.txt and b.txt.
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.currentFiles, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Return f
    End Function

    ''' <summary>
    ''' Opens copyFileForm with the screen's Copy button and runs steps on it; True means the steps
    ''' themselves closed the dialog.
    ''' </summary>
    Private Function use(ByVal f As seeExternalForm, ByVal steps As Action(Of copyFileForm)) As Boolean
        Return UseDialog(f.copyButton, steps)
    End Function

    <Fact>
    Public Sub SelectedFilesAreCopiedToTheChosenFolder()
        RunUI(Sub()
            Dim f As seeExternalForm = screen()
            ' An older a.txt already lies in the target, so reading "alpha" afterwards proves it
            ' was overwritten.
            IO.File.WriteAllText(path("copies/a.txt"), "old")
            Assert.True(use(f, Sub(d)
                Assert.Equal({path("ext/a.txt"), path("ext/b.txt")}, d.sourceFileList.Items.Cast(Of String))
                Assert.Equal(IO.Directory.GetLogicalDrives(), d.driveCombo.Items.Cast(Of String))
                Assert.Equal("", d.targetPathText.Text)
                ' The folder-dialog handler must be registered before browseFolderButton opens
                ' that dialog, or nothing would answer it.
                chooseFolder(path("copies"))
                d.browseFolderButton.PerformClick()
                Assert.Equal(path("copies"), d.targetPathText.Text)
                d.copyButton.PerformClick()
            End Sub))
            Assert.Equal("Copy Finished.", Messages.Last())
            Assert.Equal("alpha|beta", IO.File.ReadAllText(path("copies/a.txt")) & "|" & IO.File.ReadAllText(path("copies/b.txt")))
        End Sub)
    End Sub

    <Fact>
    Public Sub CopyIsRefusedWithoutFilesOrDestinationAndCountsMissingFiles()
        RunUI(Sub()
            Dim f As seeExternalForm = screen()
            ' b.txt is removed after it was listed, so the copy meets one missing source and
            ' counts it as invalid.
            IO.File.Delete(path("ext/b.txt"))
            Assert.True(use(f, Sub(d)
                d.copyButton.PerformClick()
                Assert.Equal("Destination not selected.", Messages.Last())
                chooseFolder(path("copies"))
                d.browseFolderButton.PerformClick()
                ' With exitCheck cleared the dialog stays open after copying, which the Visible
                ' check confirms; exitButton then closes it so use returns True.
                d.exitCheck.Checked = False
                d.copyButton.PerformClick()
                Assert.EndsWith("Number of invalid source files / destination = 1" & vbCrLf & "(invalids are due to file not found or security requirements or system lock)", Messages.Last())
                Assert.True(d.Visible)
                d.exitButton.PerformClick()
            End Sub))
            Assert.Equal({"a.txt"}, IO.Directory.GetFiles(path("copies")).Select(Function(p) IO.Path.GetFileName(p)))
            ' With nothing selected the Copy button only reports "No file Names Selected." and
            ' opens no dialog, so it is clicked directly rather than through use.
            f.currentFiles.ClearSelected()
            f.copyButton.PerformClick()
            Assert.Equal("No file Names Selected.", Messages.Last())
            f.currentFiles.SelectedIndex = 2
            ' Only the third file is selected, so the dialog lists just c.txt; the result is
            ' ignored because UseDialog closes the dialog if the steps leave it open.
            use(f, Sub(d) Assert.Equal({path("ext/c.txt")}, d.sourceFileList.Items.Cast(Of String)))
        End Sub)
    End Sub

    <Fact>
    Public Sub WithoutOverwriteTheUserIsAskedBeforeAFileIsReplaced()
        RunUI(Sub()
            Dim f As seeExternalForm = screen()
            IO.File.WriteAllText(path("copies/a.txt"), "old")
            Assert.True(use(f, Sub(d)
                chooseFolder(path("copies"))
                d.browseFolderButton.PerformClick()
                d.overwriteCheck.Checked = False
                ' The queued No answers the replace prompt, so a.txt is skipped while b.txt is
                ' still copied.
                Answers.Enqueue(MsgBoxResult.No)
                d.copyButton.PerformClick()
            End Sub))
            ' The replace prompt comes just before "Copy Finished."; it joins folder and name with
            ' a backslash even though the library path uses "/".
            Assert.Equal("Replace the file " & path("copies") & "\a.txt?", Messages(Messages.Count - 2))
            Assert.Equal("Copy Finished.", Messages.Last())
            Assert.Equal("old|beta", IO.File.ReadAllText(path("copies/a.txt")) & "|" & IO.File.ReadAllText(path("copies/b.txt")))
        End Sub)
    End Sub
End Class
