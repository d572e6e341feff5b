''' <summary>
''' freeWordsForm, the earlier free words, opened by the general search's Previous button.
''' </summary>
Public Class freeWordsFormTests

    ''' <summary>Logs in with the words kept in the profile (oldest first) and opens the general search.</summary>
    Private Function screen(ByVal ParamArray words() As String) As SearchGenForm
        ' The SQL literals are joined with || char(30) ||, so the profile holds the words oldest
        ' first, separated by ChrW(30). For example ("b","A","c") becomes 'b' || char(30) || 'A'
        ' || char(30) || 'c'. This runs before StartProgram so that login loads the words.
        Db("update tProfile set freeWords = '" & String.Join("' || char(30) || '", words) & "' where userId = 1")
        StartProgram()
        Login("IXNONOR", "ixnonor")
        Forms.topForm.go21()
        Return Forms.SearchGenForm
    End Function

    Private Function use(ByVal f As SearchGenForm, ByVal steps As Action(Of freeWordsForm)) As Boolean
        ' Every dialog here is opened through the general search's previousButton.
        Return UseDialog(f.previousButton, steps)
    End Function

    Private Function shown(ByVal d As freeWordsForm) As String
        ' Gives the dialog's list as comma-joined text, in its shown order.
        Return String.Join(",", d.freeWordsList.Items.Cast(Of String))
    End Function

    <Fact>
    Public Sub EarlierSearchWordsArePickedIntoTheFreeText()
        RunUI(Sub()
            AddFile("zebra.txt", "stripes")
            ' The profile starts with "lion", and searching "zebra" adds a newer word, so the list
            ' shows zebra,lion, newest first.
            Dim f As SearchGenForm = screen("lion")
            UpdateIxnonor()
            Forms.topForm.go21()
            f = Forms.SearchGenForm
            f.freeKeyText.Text = "zebra"
            Answers.Enqueue(MsgBoxResult.Yes)
            f.searchButton.PerformClick()
            Forms.topForm.go21()
            f = Forms.SearchGenForm
            Assert.True(use(f, Sub(d)
                Assert.Equal("zebra,lion", shown(d))
                ' Selecting lion and pressing exit puts it into the empty free text.
                d.freeWordsList.SelectedIndex = 1
                d.exitButton.PerformClick()
            End Sub))
            Assert.Equal("lion", f.freeKeyText.Text)
            Assert.True(use(f, Sub(d)
                ' Lion is already in the text, so it is refused. Zebra is then appended after a
                ' space, giving "lion zebra".
                d.freeWordsList.SelectedIndex = 1
                d.exitButton.PerformClick()
                Assert.Equal("Selected word Already in.", Messages.Last())
                d.freeWordsList.SelectedIndex = 0
                d.exitButton.PerformClick()
            End Sub))
            Assert.Equal("lion zebra", f.freeKeyText.Text)
            f.freeKeyText.Text = ""
            ' Answering No to "continue?" keeps the dialog open, and quit closes it without
            ' touching the text, even with a word selected.
            Answers.Enqueue(MsgBoxResult.No)
            Assert.True(use(f, Sub(d)
                d.exitButton.PerformClick()
                Assert.Equal("No item selected. Continue? ", Messages.Last())
                Assert.True(d.Visible)
                d.freeWordsList.SelectedIndex = 0
                d.quit.PerformClick()
            End Sub))
            Assert.Equal("", f.freeKeyText.Text)
            f.freeKeyText.Text = "lion"
            ' Answering Yes closes the dialog and leaves the typed text as it was.
            Answers.Enqueue(MsgBoxResult.Yes)
            Assert.True(use(f, Sub(d) d.exitButton.PerformClick()))
            Assert.Equal("No item selected. Continue? ", Messages.Last())
            Assert.Equal("lion", f.freeKeyText.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub SortRemoveAndClearChangeTheEarlierWords()
        RunUI(Sub()
            Dim f As SearchGenForm = screen("b", "A", "c")
            use(f, Sub(d)
                ' The profile order b,A,c is shown reversed, newest first, and sort then orders
                ' the words without regard to case.
                Assert.Equal("c,A,b", shown(d))
                d.sortButton.PerformClick()
                Assert.Equal("Sorted ...", Messages.Last())
                Assert.Equal("A,b,c", shown(d))
                d.freeWordsList.SelectedIndex = 1
                ' Removing b drops it from the dialog list and from the global freeWords, which
                ' keeps its own newest-first order c,A.
                d.removeButton.PerformClick()
                Assert.Equal("A,c", shown(d))
                Assert.Equal({"c", "A"}, freeWords.Items.Cast(Of String))
                ' No word is selected after the removal, so a second remove only reports that.
                d.removeButton.PerformClick()
                Assert.Equal("No words selected.", Messages.Last())
                d.clearButton.PerformClick()
                Assert.Equal(0, d.freeWordsList.Items.Count + freeWords.Items.Count)
                ' With both lists emptied, sort has nothing to do.
                d.sortButton.PerformClick()
                Assert.Equal("No sorting necessary.", Messages.Last())
            End Sub)
        End Sub)
    End Sub

    <Fact>
    Public Sub WordsAreSavedInTheProfileAndRetrieved()
        RunUI(Sub()
            Dim f As SearchGenForm = screen("b", "A", "c")
            use(f, Sub(d)
                d.freeWordsList.SelectedIndex = 0
                ' Index 0 is the newest word c, so saving writes the rest oldest first: b, then A.
                d.removeButton.PerformClick()
                d.saveButton.PerformClick()
                Assert.Equal("Search Words Saved.", Messages.Last())
                Assert.Equal("b" & ChrW(30) & "A", Db("select freeWords from tProfile where userId = 1"))
                d.clearButton.PerformClick()
                d.retrieveButton.PerformClick()
                Assert.Equal("Number of additional saved search words retrieved=2", Messages.Last())
                Assert.Equal("A,b", shown(d))
                ' A second retrieve adds no words that are already listed, so it reports 0.
                d.retrieveButton.PerformClick()
                Assert.Equal("Number of additional saved search words retrieved=0", Messages.Last())
            End Sub)
        End Sub)
    End Sub
End Class
