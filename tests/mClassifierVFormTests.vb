''' <summary>Maintain > Maintain Classifier Values (mClassifierVForm).</summary>
Public Class mClassifierVFormTests

    ''' <summary>Logs in (after indexing the files) with classifier 1 of the given type, and opens the screen.</summary>
    Private Function open(ByVal type As Integer, ParamArray files() As String) As mClassifierVForm
        ' The type is set on every tableNames row before start, so the first classifier, Category,
        ' loads with that type.
        For Each f As String In files
            AddFile(f, "text of " & f)
        Next
        Db("update tableNames set tableType = " & type)
        StartProgram()
        Login("IXNONOR", "ixnonor")
        If files.Length > 0 Then UpdateIxnonor()
        ' go43 opens Maintain Classifier Values.
        Forms.topForm.go43()
        Return Forms.mClassifierVForm
    End Function

    Private Function load(ByVal f As mClassifierVForm) As mClassifierVForm
        ' Index 1 is the first classifier; pressing edit without a choice is refused, as the first
        ' test shows.
        f.tableCombo.SelectedIndex = 1
        f.editButton.PerformClick()
        Return f
    End Function

    Private Sub add(ByVal f As mClassifierVForm, ParamArray values() As String)
        For Each v As String In values
            f.newValue.Text = v
            f.addValueButton.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Selects the value and removes it with the correct password.
    ''' </summary>
    Private Sub remove(ByVal f As mClassifierVForm, ByVal index As Integer)
        f.valueList.SelectedIndex = index
        f.passwordText.Text = "sure"
        f.removeSavedButton.PerformClick()
    End Sub

    Private Function values() As String
        ' Each row reads id:name:order, in id order, joined by spaces.
        Return Db("select indexId || ':' || indexName || ':' || indexOrder from table1 order by indexId").Replace(vbLf, " ")
    End Function

    <Fact>
    Public Sub ChosenClassifierShowsItsValues()
        RunUI(Sub()
                  Dim f As mClassifierVForm = open(1)
                  f.editButton.PerformClick()
                  Assert.Equal("Please select a classifier", Messages.Last())
                  load(f)
                  ' A new classifier has two base values: id 0 "Not Classified" and id 1.
                  Assert.Equal(2, f.valueList.Items.Count)
                  Assert.StartsWith("Not Classified....", f.valueList.Items(0).ToString())
                  Assert.EndsWith("[1]", f.valueList.Items(1).ToString())
                  Assert.StartsWith("Classifier: Category", f.Label4.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub NumericClassifierHasNoValues()
        RunUI(Sub()
                  load(open(3))
                  ' Type 3 is numeric, so loading shows no values and reports why.
                  Assert.Equal("For numeric classifiers, there are no values to be edited.", Messages.Last())
              End Sub)
    End Sub

    <Fact>
    Public Sub AddedEditedAndOrderedValuesAreSaved()
        RunUI(Sub()
                  Dim f As mClassifierVForm = load(open(1))
                  ' Zebra, apple and Mango take ids 2, 3 and 4. After the save the list is empty,
                  ' so it is loaded again.
                  add(f, "Zebra", "apple", "Mango")
                  f.saveButton.PerformClick()
                  load(f)
                  ' Place 4 is Mango, renamed Melon; place 0, a base value, may be renamed, here
                  ' to None.
                  f.valueList.SelectedIndex = 4
                  f.editValueButton.PerformClick()
                  f.editedValue.Text = "Melon"
                  f.enterEditButton.PerformClick()
                  f.valueList.SelectedIndex = 0
                  f.editValueButton.PerformClick()
                  f.editedValue.Text = "None"
                  f.enterEditButton.PerformClick()
                  ' Ordering by system sets display order alphabetically without regard to case
                  ' (None 0, Others 1, apple 2, Melon 3, Zebra 4) and keeps the ids.
                  f.orderButton.PerformClick()
                  Assert.Equal("Display Order by System Finished", Messages.Last())
                  f.saveButton.PerformClick()
                  Assert.Equal("... Changes Saved ...", Messages.Last())
                  Assert.Equal("0:None:0 1:Others:1 2:Zebra:4 3:apple:2 4:Melon:3", values())
                  ' The values array follows display order, so entry 2 is apple.
                  Assert.Equal("apple", tableValues(1).values(2).indexName)
                  Assert.Equal(0, f.valueList.Items.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub EditAddAndRemoveRefuseBadInput()
        RunUI(Sub()
                  Dim f As mClassifierVForm = load(open(1))
                  ' "others" matches Others regardless of case; 36 characters exceed the 35 limit.
                  add(f, "others")
                  Assert.Equal("Value already existed.", Messages.Last())
                  add(f, New String("x"c, 36))
                  Assert.Equal("max Length is 35 characters.", Messages.Last())
                  f.valueList.SelectedIndex = 0
                  f.editValueButton.PerformClick()
                  ' Editing Not Classified to "OTHERS" is refused for the same reason as the
                  ' duplicate add.
                  f.editedValue.Text = "OTHERS"
                  f.enterEditButton.PerformClick()
                  Assert.Equal("Value already existed.", Messages.Last())
                  f.valueList.SelectedIndex = 1
                  f.passwordText.Text = "x"
                  f.removeSavedButton.PerformClick()
                  Assert.Equal("Password Incorrect. Password is: sure", Messages.Last())
                  ' Ids 0 and 1 are base values and cannot be removed even with the right
                  ' password.
                  remove(f, 1)
                  Assert.Equal("System defined base 2 values can only be edited, not be removed. Sorry.", Messages.Last())
                  Assert.Equal(2, f.valueList.Items.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub DragReordersValues()
        RunUI(Sub()
                  Dim f As mClassifierVForm = load(open(1))
                  add(f, "Red")
                  ' Red goes from place 2 to 0, so the orders become Red 0, Not Classified 1,
                  ' Others 2.
                  mClassifierFormTests.drag(f.valueList, 2, 0)
                  f.saveButton.PerformClick()
                  Assert.Equal("0:Not Classified:1 1:Others:2 2:Red:0", values())
              End Sub)
    End Sub

    <Fact>
    Public Sub RemovedSingleValueResetsDocumentsOnSave()
        RunUI(Sub()
                  Dim f As mClassifierVForm = load(open(1, "sub/a.txt", "sub/b.txt"))
                  add(f, "Red", "Blue")
                  f.saveButton.PerformClick()
                  ' a.txt gets Blue (id 3) and b.txt gets Red (id 2).
                  Db("update tIndex set index1 = '3' where fileName = 'a.txt'; update tIndex set index1 = '2' where fileName = 'b.txt'")
                  load(f)
                  ' Removing place 3 (Blue) shortens the list, but the table keeps id 3 until
                  ' save.
                  remove(f, 3)
                  Assert.Equal(3, f.valueList.Items.Count)
                  Assert.Equal("0 1 2 3", Db("select group_concat(indexId, ' ') from table1"))
                  f.saveButton.PerformClick()
                  Assert.Equal("0:Not Classified:0 1:Others:1 2:Red:2", values())
                  ' On save, a.txt, which held the removed Blue, is reset to 0, and b.txt keeps 2.
                  Assert.Equal("0|2", Db("select index1 from tIndex order by fileName").Replace(vbLf, "|"))
              End Sub)
    End Sub

    ''' <summary>A multi-value list keeps its commas (",3," / ",0,"), so the classifier search still finds it.</summary>
    <Fact>
    Public Sub RemovedMultiValueKeepsListsSearchable()
        RunUI(Sub()
                  Dim f As mClassifierVForm = load(open(2, "sub/a.txt", "sub/b.txt"))
                  add(f, "Red", "Blue")
                  f.saveButton.PerformClick()
                  ' a.txt holds Red and Blue, and b.txt holds Red alone.
                  Db("update tIndex set index1 = ',2,3,' where fileName = 'a.txt'; update tIndex set index1 = ',2,' where fileName = 'b.txt'")
                  load(f)
                  remove(f, 2)
                  f.saveButton.PerformClick()
                  ' Removing Red (id 2) leaves a.txt ",3,"; b.txt's list becomes empty and is
                  ' reset to ",0,".
                  Assert.Equal(",3,|,0,", Db("select index1 from tIndex order by fileName").Replace(vbLf, "|"))
                  Forms.topForm.go22()
                  Dim s As searchCForm = Forms.searchCForm
                  CType(s.classifyPanel.Controls("CheckBoxA1"), CheckBox).Checked = True
                  Dim list As ListBox = s.classifyPanel.Controls("Value1")
                  list.ClearSelected()
                  ' Item 2 of the search screen's value list is Blue now that Red is gone, so
                  ' searching for it finds a.txt alone.
                  list.SetSelected(2, True)
                  s.searchButton.PerformClick()
                  Assert.Equal("a.txt", String.Join(";", currentSelection.Items.Cast(Of ClassData.fileClassFileName).Select(Function(d) d.getFileName())))
              End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksAboutUnsavedValues()
        RunUI(Sub()
                  Dim f As mClassifierVForm = load(open(1))
                  add(f, "Red")
                  ' No keeps the screen open; Yes leaves without saving, so table1 still holds
                  ' only the base ids 0 and 1.
                  Answers.Enqueue(MsgBoxResult.No)
                  f.backButton.PerformClick()
                  Assert.Equal("Changes in Classifier Values not yet saved. Proceed to exit? ", Messages.Last())
                  Assert.Equal("mClassifierVForm", Forms.topForm.currentForm.Name)
                  Answers.Enqueue(MsgBoxResult.Yes)
                  f.backButton.PerformClick()
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
                  Assert.Equal("0 1", Db("select group_concat(indexId, ' ') from table1"))
              End Sub)
    End Sub
End Class
