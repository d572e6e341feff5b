Imports System.Reflection

''' <summary>Index > Classification (editClassifyDocForm).</summary>
Public Class editClassifyDocFormTests

    ''' <summary>
    ''' Classifiers Category (type 1), Topics (type 2) and Pages (type 3); two indexed text files put
    ''' in the current selection (Edit Abstract's Get New); then Index > Classification.
    ''' </summary>
    Private Shared Function openClassification() As editClassifyDocForm
        ' These inserts give classifier values their ids: Report is 2 and Letter is 3 in table1;
        ' Water is 2, Ice is 3 and Rock is 4 in table2. The ids are what the index columns store.
        ' tableNames adds Topics (type 2) and Pages (type 3).
        Db("insert into table1 values (2, 'Report', 2, 0), (3, 'Letter', 3, 0); insert into table2 values (2, 'Water', 2, 0), (3, 'Ice', 3, 0), (4, 'Rock', 4, 0);" &
           "insert into tableNames values (2, 'table2', 'Topics', 1, 0, 'index2', 2), (3, 'table3', 'Pages', 2, 0, 'index3', 3)")
        AddFile("a.txt", "alpha")
        AddFile("b.txt", "beta")
        StartProgram()
        Login("IXNONOR", "ixnonor")
        UpdateIxnonor()
        ' Edit Abstract's Get New puts the indexed files into the current selection, which the
        ' classification screen lists.
        Forms.topForm.editAbstractToolStripMenuItem.PerformClick()
        Forms.editAbstractForm.getNewButton.PerformClick()
        Forms.topForm.EditClassificationToolStripMenuItem.PerformClick()
        ' Display 0 shows plain file names, so FindStringExact can match them.
        Forms.editClassifyDocForm.displayCombo.SelectedIndex = 0
        Return Forms.editClassifyDocForm
    End Function

    ''' <summary>A user's click: raises the control's Click (a check box also toggles).</summary>
    Private Shared Sub click(ByVal c As Control)
        ' OnClick is protected, so it is invoked through reflection. On a CheckBox it also toggles
        ' Checked, as a mouse click does.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Sub clickFile(ByVal f As editClassifyDocForm, ByVal name As String)
        f.currentFiles.ClearSelected()
        f.currentFiles.SelectedIndex = f.currentFiles.FindStringExact(name)
        click(f.currentFiles)
    End Sub

    ''' <summary>
    ''' Returns Object so that callers can reach SelectedIndex, Text and similar members by late
    ''' binding, whatever the control's type.
    ''' </summary>
    Private Shared Function ctl(ByVal panel As Panel, ByVal name As String) As Object
        Return panel.Controls(name)
    End Function

    Private Shared Sub pickValues(ByVal list As ListBox, ParamArray names() As String)
        list.ClearSelected()
        For Each n As String In names
            ' An unknown name gives -1, and SetSelected then throws, so the test fails instead of
            ' selecting nothing.
            list.SetSelected(list.FindStringExact(n), True)
        Next
    End Sub

    <Fact>
    Public Sub ClassifyStoresEachTypeAndSearchFindsIt()
        RunUI(Sub()
                  Dim f = openClassification()
                  clickFile(f, "a.txt")
                  click(ctl(f.classifyPanel, "CheckBoxA1"))
                  ctl(f.classifyPanel, "value1").SelectedIndex = 3  ' Letter, id 3
                  click(ctl(f.classifyPanel, "CheckBoxA2"))
                  pickValues(ctl(f.classifyPanel, "Value2"), "Water", "Rock")
                  click(ctl(f.classifyPanel, "CheckBoxA3"))
                  ctl(f.classifyPanel, "Value3").Text = " 12.5 "
                  f.saveClassButton.PerformClick()
                  Assert.Equal("Classification saved for 1 file(s).", Messages.Last())
                  ' Type 1 stores the single id; type 2 stores the picked ids wrapped in commas
                  ' (",2,4,"); type 3 stores the number with its spaces trimmed. The unclassified
                  ' b.txt keeps 0 everywhere, and vbLf becomes "," to join the rows.
                  Assert.Equal("a.txt|3|,2,4,|12.5|1,b.txt|0|0|0|0", Db("select fileName, index1, index2, index3, classifiedDate > 20000101000000 from tIndex order by fileName").Replace(vbLf, ","))
                  f.backButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
                  Forms.topForm.SearchByCToolStripMenuItem.PerformClick()
                  Dim s = Forms.searchCForm
                  s.displayCombo.SelectedIndex = 0
                  ' Each search starts clean with clear and reset, ticks one classifier, sets its
                  ' value and expects only a.txt to be found.
                  Dim search = Sub(i As Integer, setValue As Action(Of Object))
                                   s.clearFoundButton.PerformClick()
                                   s.resButton.PerformClick()
                                   click(ctl(s.classifyPanel, "CheckBoxA" & i))
                                   setValue(ctl(s.classifyPanel, If(i = 1, "value1", "Value" & i)))
                                   s.searchButton.PerformClick()
                                   Assert.Equal("a.txt", String.Join(",", s.currentFiles.Items.Cast(Of String)))
                               End Sub
                  search(1, Sub(c) c.SelectedIndex = 3)
                  search(2, Sub(c) pickValues(c, "Rock"))
                  search(3, Sub(c)
                                c.Text = "12"
                                ' For Pages, Value3 and Value23 form a range from 12 to 13, which
                                ' contains the stored 12.5.
                                ctl(s.classifyPanel, "Value23").Text = "13"
                            End Sub)
              End Sub)
    End Sub

    <Fact>
    Public Sub LoadingAFileShowsItsStoredValues()
        RunUI(Sub()
                  Dim f = openClassification()
                  ' The stored values are written straight to the table. Loading a.txt shows them
                  ' as names (Report, then Ice and Rock) and as the number 7, while b.txt's zeros
                  ' show as "Not Classified" and "0".
                  Db("update tIndex set index1 = '2', index2 = ',3,4,', index3 = '7' where fileName = 'a.txt'")
                  clickFile(f, "a.txt")
                  Assert.Equal("Report", ctl(f.classifyPanel, "value1").Text)
                  Assert.Equal("Ice,Rock", String.Join(",", CType(ctl(f.classifyPanel, "Value2"), ListBox).SelectedItems.Cast(Of String)))
                  Assert.Equal("7", ctl(f.classifyPanel, "Value3").Text)
                  clickFile(f, "b.txt")
                  Assert.Equal("Not Classified", ctl(f.classifyPanel, "value1").Text)
                  Assert.Equal("Not Classified", String.Join(",", CType(ctl(f.classifyPanel, "Value2"), ListBox).SelectedItems.Cast(Of String)))
                  Assert.Equal("0", ctl(f.classifyPanel, "Value3").Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub LeavingWithUnsavedChangesAsksFirst()
        RunUI(Sub()
                  Dim f = openClassification()
                  clickFile(f, "a.txt")
                  click(ctl(f.classifyPanel, "CheckBoxA3"))
                  ctl(f.classifyPanel, "Value3").Text = "5"
                  ' No at the exit prompt keeps the screen. No at the next-file prompt keeps a.txt
                  ' selected. Yes when leaving by the menu discards the change, so index3 stays 0.
                  Answers.Enqueue(MsgBoxResult.No)
                  f.exitButton.PerformClick()
                  Assert.Equal("Changes in Classification not yet saved. Proceed to exit? ", Messages.Last())
                  Assert.Equal("editClassifyDocForm", Forms.topForm.currentForm.Name)
                  Answers.Enqueue(MsgBoxResult.No)
                  clickFile(f, "b.txt")
                  Assert.Equal("Changes in Classification not yet saved. Proceed with next? ", Messages.Last())
                  Assert.Equal("a.txt", f.currentFiles.SelectedItem)
                  Answers.Enqueue(MsgBoxResult.Yes)
                  Forms.topForm.editKeywordsToolStripMenuItem.PerformClick()
                  Assert.Equal("mKeywordForm", Forms.topForm.currentForm.Name)
                  Assert.Equal("0", Db("select index3 from tIndex where fileName = 'a.txt'"))
              End Sub)
    End Sub

    <Fact>
    Public Sub SavingWithNothingTickedIsRefused()
        RunUI(Sub()
                  Dim f = openClassification()
                  ' Save needs a selected file first, then at least one ticked classifier; both
                  ' refusals leave every classifiedDate at 0.
                  f.saveClassButton.PerformClick()
                  Assert.Equal("No file selected.", Messages.Last())
                  clickFile(f, "a.txt")
                  f.saveClassButton.PerformClick()
                  Assert.Equal("No classifier ticked. Please tick the classifier(s) to be saved.", Messages.Last())
                  Assert.Equal("0", Db("select count(*) from tIndex where classifiedDate > 0"))
              End Sub)
    End Sub
End Class
