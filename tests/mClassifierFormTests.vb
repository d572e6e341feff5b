''' <summary>Maintain > Maintain Classifiers (mClassifierForm).</summary>
Public Class mClassifierFormTests

    ''' <summary>
    ''' Each file gets the text "text of " plus its path, and indexing runs only when files are
    ''' given. go42 opens Maintain Classifiers.
    ''' </summary>
    Private Shared Function open(ParamArray files() As String) As mClassifierForm
        For Each f As String In files
            AddFile(f, "text of " & f)
        Next
        StartProgram()
        Login("IXNONOR", "ixnonor")
        If files.Length > 0 Then UpdateIxnonor()
        Forms.topForm.go42()
        Return Forms.mClassifierForm
    End Function

    ''' <summary>
    ''' typeCombo index 0 is not a type ("Please select Classifier Type."), so real types start at
    ''' 1.
    ''' </summary>
    Private Shared Sub add(ByVal f As mClassifierForm, ByVal label As String, ByVal type As Integer)
        f.newValue.Text = label
        f.typeCombo.SelectedIndex = type
        f.addValueButton.PerformClick()
    End Sub

    ''' <summary>
    ''' The edit button loads the selected classifier into editedValue and typeEditCombo; the new
    ''' label and type are set, then entered.
    ''' </summary>
    Private Sub edit(ByVal f As mClassifierForm, ByVal index As Integer, ByVal label As String, ByVal type As Integer)
        f.classifierList.SelectedIndex = index
        f.editValueButton.PerformClick()
        f.editedValue.Text = label
        f.typeEditCombo.SelectedIndex = type
        f.enterEditButton.PerformClick()
    End Sub

    <Fact>
    Public Sub AddedClassifierIsSavedAndLoaded()
        RunUI(Sub()
                  Dim f As mClassifierForm = open()
                  add(f, "Colour", 2)
                  ' Category exists from the start, so one add makes two entries.
                  Assert.Equal(2, f.classifierList.Items.Count)
                  f.saveButton.PerformClick()
                  Assert.Equal("Changes Saved ..", Messages.Last())
                  ' The new classifier takes slot 2: table table2, field index2, and tableOrder 1
                  ' after Category's 0.
                  Assert.Equal("2|table2|Colour|1|index2|2", Db("select tableId, tableName, tableLabel, tableOrder, fieldName, tableType from tableNames where tableId = 2"))
                  ' Saving reloads tables and tableValues, so the new classifier already has its
                  ' two base values.
                  Assert.Equal("Colour", tables(2).getTableLabel())
                  Assert.Equal(2, tableValues(2).values.Length)
                  AddFile("sub/new.txt", "new")
                  UpdateIxnonor()
                  ' A file indexed after the save gets index2 ",0,". For type 2, values are stored
                  ' between commas, defaulting to value 0.
                  Assert.Equal(",0,", Db("select index2 from tIndex where fileName = 'new.txt'"))
              End Sub)
    End Sub

    <Fact>
    Public Sub AddAndEditRefuseBadInput()
        RunUI(Sub()
                  Dim f As mClassifierForm = open()
                  ' The checks are tried one at a time: empty label, label taken regardless of
                  ' case, no type chosen, then 41 characters against the 40 limit.
                  add(f, "", 1)
                  Assert.Equal("No New Classifier value entered.", Messages.Last())
                  add(f, "category", 1)
                  Assert.Equal("Table Name already existed.", Messages.Last())
                  add(f, "Size", 0)
                  Assert.Equal("Please select Classifier Type.", Messages.Last())
                  add(f, New String("x"c, 41), 1)
                  Assert.Equal("Max. length is 40 characters.", Messages.Last())
                  ' Index -1 means nothing is selected, so editing is refused.
                  f.classifierList.SelectedIndex = -1
                  f.editValueButton.PerformClick()
                  Assert.Equal("No classifier selected", Messages.Last())
                  ' "CATEGORY" with the same type counts as no change, so this comparison also
                  ' ignores case.
                  edit(f, 0, "CATEGORY", 1)
                  Assert.Equal("No change detected", Messages.Last())
                  ' The refused adds and edit left nothing unsaved, so closing is allowed.
                  Assert.True(f.checkCloseOK())
              End Sub)
    End Sub

    ''' <summary>The type change goes through the Access ALTER COLUMN ... SET DEFAULT and ',' + f + ','.</summary>
    <Fact>
    Public Sub TypeChangeConvertsStoredValuesAndDefault()
        RunUI(Sub()
                  Dim f As mClassifierForm = open("sub/a.txt", "sub/b.txt")
                  ' a.txt holds value 1 in the single-value form; b.txt keeps the default.
                  Db("update tIndex set index1 = '1' where fileName = 'a.txt'")
                  edit(f, 0, "Kinds", 2)
                  f.saveButton.PerformClick()
                  ' Changing to type 2 wraps every stored value in commas: '1' becomes ",1," and
                  ' the default '0' becomes ",0,".
                  Assert.Equal("a.txt|,1,|b.txt|,0,", Db("select fileName, index1 from tIndex order by fileName").Replace(vbLf, "|"))
                  Assert.Equal("Kinds|2", Db("select tableLabel, tableType from tableNames"))
                  AddFile("sub/c.txt", "c")
                  UpdateIxnonor()
                  ' The column default changes too, so a newly indexed file gets ",0,".
                  Assert.Equal(",0,", Db("select index1 from tIndex where fileName = 'c.txt'"))
                  ' c.txt is given two values, to show what turning back to a single value keeps.
                  Db("update tIndex set index1 = ',1,0,' where fileName = 'c.txt'")
                  ' The screen is opened again to work on the saved state.
                  Forms.topForm.go42()
                  f = Forms.mClassifierForm
                  edit(f, 0, "Kinds", 1)
                  f.saveButton.PerformClick()
                  ' Back at type 1, the commas are removed and only the first value is kept: a
                  ' ",1," gives 1, b ",0," gives 0, and c ",1,0," gives 1.
                  Assert.Equal("1|0|1", Db("select index1 from tIndex order by fileName").Replace(vbLf, "|"))
                  AddFile("sub/d.txt", "d")
                  UpdateIxnonor()
                  ' The column default returns to "0".
                  Assert.Equal("0", Db("select index1 from tIndex where fileName = 'd.txt'"))
              End Sub)
    End Sub

    <Fact>
    Public Sub DragReordersAndRenamedLabelIsSaved()
        RunUI(Sub()
                  Dim f As mClassifierForm = open()
                  add(f, "Colour", 1)
                  f.saveButton.PerformClick()
                  edit(f, 1, "Colours", 1)
                  ' Dragging Colours from place 1 onto place 0 puts it first.
                  drag(f.classifierList, 1, 0)
                  f.saveButton.PerformClick()
                  Assert.Equal("Colours|0|Category|1", Db("select tableLabel, tableOrder from tableNames order by tableOrder").Replace(vbLf, "|"))
                  ' tables(1) now gives Colours, so that collection follows the saved order, not
                  ' tableId.
                  Assert.Equal("Colours", tables(1).getTableLabel())
                  Dim listed As String = String.Join(",", f.classifierList.Items.Cast(Of Object))
                  f.classifierList.ClearSelected()
                  ' A drag starting below the items, with nothing selected, leaves the list order
                  ' unchanged.
                  drag(f.classifierList, -1, 1)
                  Assert.Equal(listed, String.Join(",", f.classifierList.Items.Cast(Of Object)))
              End Sub)
    End Sub

    <Fact>
    Public Sub RemoveNeedsPasswordAndIsDoneOnSave()
        RunUI(Sub()
                  Dim f As mClassifierForm = open("sub/a.txt")
                  f.classifierList.SelectedIndex = 0
                  f.passwordText.Text = "sure"
                  ' The only classifier cannot be removed, even with the right password.
                  f.removeSavedButton.PerformClick()
                  Assert.Equal("At least 1 classifier needed in System.", Messages.Last())
                  add(f, "Colour", 2)
                  f.saveButton.PerformClick()
                  ' Classifier 2 is given the values Red (1) and Blue (2), and every file is set
                  ' to ",2,".
                  Db("update table2 set indexName = 'Red' where indexId = 1; insert into table2 values (2, 'Blue', 2, 0); update tIndex set index2 = ',2,'")
                  f.classifierList.SelectedIndex = 1
                  f.passwordText.Text = "no"
                  f.removeSavedButton.PerformClick()
                  Assert.Equal("Password Incorrect. Password is: sure", Messages.Last())
                  ' "SURE" is accepted, so the password ignores case; the No answer keeps the
                  ' classifier.
                  f.passwordText.Text = "SURE"
                  Answers.Enqueue(MsgBoxResult.No)
                  f.removeSavedButton.PerformClick()
                  Assert.Equal(2, f.classifierList.Items.Count)
                  Answers.Enqueue(MsgBoxResult.Yes)
                  ' Yes removes it from the list only; the table still has two rows until save.
                  f.removeSavedButton.PerformClick()
                  Assert.Equal(1, f.classifierList.Items.Count)
                  Assert.Equal("2", Db("select count(*) from tableNames"))
                  f.saveButton.PerformClick()
                  Assert.Equal("1", Db("select count(*) from tableNames"))
                  ' After save, the files' index2 reads 0 and table2 keeps only ids 0 and 1.
                  Assert.Equal("0|0,1", Db("select index2 from tIndex") & "|" & Db("select group_concat(indexId) from table2"))
                  Assert.Equal(2, tables.Count)
                  ' A new type 2 classifier reuses slot 2 and resets every file to ",0,".
                  add(f, "Size", 2)
                  f.saveButton.PerformClick()
                  Assert.Equal(",0,", Db("select index2 from tIndex"))
              End Sub)
    End Sub

    ''' <summary>Raising the maximum ends the program (End): its refusals and the No answer run here, the Yes
    ''' answer in a child process (RaiseMaximum).</summary>
    <Fact>
    Public Sub MaximumStopsAddingAndIsRaisedOnlyWhenFull()
        RunUI(Sub()
                  Dim f As mClassifierForm = open()
                  ' Before the maximum is reached, expanding only reports the limit of 10 and the
                  ' number in use, 1.
                  f.expandButton.PerformClick()
                  Assert.StartsWith("The maximum number of classifiers is now: 10. You have used 1.", Messages.Last())
                  ' C2 to C10 bring the count to 10, so C11 is refused.
                  For i As Integer = 2 To 10
                      add(f, "C" & i, 1)
                  Next
                  add(f, "C11", 1)
                  Assert.Equal("Reached Maximum number of classifiers = 10", Messages.Last())
                  f.saveButton.PerformClick()
                  Assert.Equal("10", Db("select count(*) from tableNames"))
                  ' At the maximum, expanding asks first. No leaves maxTable at 10 and creates no
                  ' table11.
                  Answers.Enqueue(MsgBoxResult.No)
                  f.expandButton.PerformClick()
                  Assert.StartsWith("The system will close after expanded.", Messages.Last())
                  Assert.Equal("10", Db("select maxTable from tParams"))
                  Assert.Equal("", Db("select name from sqlite_master where name = 'table11'"))
              End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksAboutUnsavedChangesAndUnzoomsAfterSave()
        RunUI(Sub()
                  Dim f As mClassifierForm = open()
                  add(f, "Colour", 1)
                  ' No to the unsaved-changes question keeps the screen open.
                  Answers.Enqueue(MsgBoxResult.No)
                  f.backButton.PerformClick()
                  Assert.Equal("Changes in Classifiers not yet saved. Proceed to exit? ", Messages.Last())
                  Assert.Equal("mClassifierForm", Forms.topForm.currentForm.Name)
                  f.saveButton.PerformClick()
                  ' After a save with a zoom set from the menu, leaving reports the change and
                  ' resets currentZoomSize to 1.
                  Forms.topForm.X12ToolStripMenuItem.PerformClick()
                  f.backButton.PerformClick()
                  Assert.StartsWith("Classifier modifed and zoomed", Messages.Last())
                  Assert.Equal(1, currentZoomSize)
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
              End Sub)
    End Sub

    ''' <summary>Presses the mouse on item from (below the items for -1) and releases it on item onto, as a drag in the list does.</summary>
    Friend Shared Sub drag(ByVal list As ListBox, ByVal from As Integer, ByVal onto As Integer)
        ' The first entry presses the mouse on item from; the second releases it on item onto.
        For Each m In {New With {.name = "OnMouseDown", .item = from}, New With {.name = "OnMouseUp", .item = onto}}
            ' For -1, a 10 by 10 rectangle at the bottom of the client area is used, below the
            ' items as long as the list is taller than its items. The event point lies 5 pixels
            ' in, at the rectangle's vertical middle.
            Dim r As Drawing.Rectangle = If(m.item < 0, New Drawing.Rectangle(0, list.ClientSize.Height - 10, 10, 10), list.GetItemRectangle(m.item))
            ' The selection moves to onto before the release, as the mouse press on that item
            ' would have done.
            If m.name = "OnMouseUp" Then list.SelectedIndex = onto
            ' OnMouseDown and OnMouseUp are protected, so they are invoked by reflection with a
            ' left-button event.
            GetType(Control).GetMethod(m.name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + r.Height \ 2, 0)})
        Next
    End Sub

    ''' <summary>
    ''' Run in a child process: it fills the classifiers to 10, saves, and answers Yes to expanding,
    ''' which ends the program.
    ''' </summary>
    Public Shared Sub RaiseMaximum()
        Dim f As mClassifierForm = open("a.txt")
        For i As Integer = 2 To 10
            add(f, "C" & i, 1)
        Next
        f.saveButton.PerformClick()
        Answers.Enqueue(MsgBoxResult.Yes)
        f.expandButton.PerformClick()
    End Sub

    ''' <summary>Access-only statements go through the stand-in: ADD column, SELECT INTO, ADD PRIMARY KEY.</summary>
    <Fact>
    Public Sub RaisedMaximumAddsFiveSlotsAndEnds()
        ' RaiseMaximum's results are read from the child's database at ChildHome. maxTable goes
        ' from 10 to 15, table15 and the index15 column start with base value 0 "Not Classified",
        ' and table11 has indexId as primary key.
        RunEnding("mClassifierFormTests.RaiseMaximum")
        Assert.Equal("15", Db("select maxTable from tParams", ChildHome))
        Assert.Equal("0|0|Not Classified", Db("select t.index15, b.indexId, b.indexName from tIndex t, table15 b where b.indexId = 0", ChildHome))
        Assert.Equal("1", Db("select count(*) from pragma_table_info('table11') where pk = 1 and name = 'indexId'", ChildHome))
    End Sub
End Class
