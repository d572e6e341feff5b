''' <summary>The read-only view of a file's name, classification and abstract, opened from the
''' trouble-shoot screen's lists.</summary>
Public Class viewAbstractFormTests

    <Fact>
    Public Sub ShowsNameClassifierValuesAndAbstractAndCloses()
        RunUI(Sub()
                  AddFile("a.txt", "zebra")
                  ' Adds a second classifier labelled Dept, with values Finance (2) and Legal (3).
                  Db("insert into tableNames (tableId, tableName, tableLabel, tableOrder, suppress, fieldName, tableType) values (2, 'table2', 'Dept', 1, 0, 'index2', 2); " &
                     "insert into table2 (indexId, indexName, indexOrder) values (2, 'Finance', 2), (3, 'Legal', 3)")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  UpdateIxnonor()
                  ' index2 holds both values as a comma-wrapped list.
                  Db("update tIndex set index1 = '1', index2 = ',2,3,'")
                  ' Deleting the file makes it show up in the trouble screen's invalid list, from
                  ' which the view is opened.
                  IO.File.Delete(IO.Path.Combine(Home, "IxnonorFiles", "a.txt"))
                  Forms.topForm.go41()
                  Forms.editTroubleForm.findInValidButton.PerformClick()
                  Forms.editTroubleForm.invalidFiles.SelectedIndex = 0
                  Dim shown As String() = Nothing
                  ' The handler reads the three boxes and presses Exit while the view is still
                  ' open. The boxes are captured before that, and the view is hidden afterward.
                  OnDialog("viewAbstractForm") = Sub(d)
                                                     Dim v As viewAbstractForm = CType(d, viewAbstractForm)
                                                     shown = {v.fileNameText.Text, v.classifierText.Text, v.abstractText.Text}
                                                     v.exitButton.PerformClick()
                                                 End Sub
                  Forms.editTroubleForm.viewInValidButton.PerformClick()
                  ' A multi-value classifier shows its values only, not "Not Classified" for its ends.
                  Assert.Equal({"a.txt", "Category: ..........Others" & vbCrLf & "Dept: " & StrDup(14, ".") & "Finance" & vbNewLine & StrDup(20, ".") & "Legal" & vbCrLf, "a.txt" & vbCrLf & "zebra"}, shown)
                  Assert.False(Forms.viewAbstractForm.Visible)
              End Sub)
    End Sub
End Class
