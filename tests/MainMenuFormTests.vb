''' <summary>mainMenuForm: shown after login with the classifiers loaded, its buttons, its rights.</summary>
Public Class MainMenuFormTests

    <Fact>
    Public Sub LoginShowsMainMenuWithClassifiersAndValuesInOrder()
        RunUI(Sub()
                  ' Table 1 now has order 1 and table2 order 0, so Region is listed before
                  ' Category.
                  Db("update tableNames set tableOrder = 1 where tableId = 1")
                  Db("insert into tableNames (tableId, tableName, tableLabel, tableOrder, suppress, fieldName, tableType) values (2, 'table2', 'Region', 0, 0, 'index2', 2)")
                  ' North has indexOrder 3 and South 2.
                  Db("insert into table2 (indexId, indexName, indexOrder) values (2, 'North', 3), (3, 'South', 2)")
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  Assert.Equal("mainMenuForm", Forms.topForm.currentForm.Name)
                  Assert.True(Forms.mainMenuForm.Visible)
                  Assert.True(tableLoaded)
                  ' Entry 0 of tables is skipped.
                  Assert.Equal({"Region", "Category"}, tables.Skip(1).Select(Function(t) t.getTableLabel()))
                  Assert.Equal({"table2", "index2"}, {tableValues(1).getTableName(), tableValues(1).getFieldName()})
                  ' The values are expected to start with Not Classified and Others, then follow
                  ' indexOrder, so South (2) comes before North (3).
                  Assert.Equal({"Not Classified", "Others", "South", "North"}, tableValues(1).values.Select(Function(v) v.indexName))
              End Sub)
    End Sub

    <Fact>
    Public Sub EveryButtonOpensItsScreenThroughTopForm()
        RunUI(Sub()
                  StartProgram()
                  Login("IXNONOR", "ixnonor")
                  ' The buttons are listed in the same order as TopFormTests.Screens(), so index i
                  ' pairs each button with its screen.
                  Dim buttons As String() = {"searchMyComputerButton", "viewSelectedButton", "generalSearchButton", "classifierSearchButton", "contentSearchButton",
                                             "nestedSearchButton", "viewSearchedButton", "updateIxnonorButton", "classificationButton", "abstractButton", "keywordsButton",
                                             "candKeywordsButton", "troubleShootButton", "classifiersButton", "classifierValuesButton", "usersButton", "directoriesButton",
                                             "houseKeep1Button", "houseKeep2Button"}
                  Dim screens = TopFormTests.Screens()
                  For i As Integer = 0 To buttons.Length - 1
                      ' Find searches nested controls, because the buttons sit inside panels; the
                      ' first match is used.
                      CType(Forms.mainMenuForm.Controls.Find(buttons(i), True)(0), Button).PerformClick()
                      Assert.Equal(screens(i).Item2, Forms.topForm.currentForm.Name)
                      ' While a screen is shown, its own menu item is disabled.
                      Assert.False(screens(i).Item1.Enabled, buttons(i))
                      ' The mm menu item returns to the main menu before the next button is
                      ' clicked.
                      Forms.topForm.mmToolStripMenuItem.PerformClick()
                  Next
                  ' Only the message from start is present, so no screen raised a message box.
                  Assert.Equal(1, Messages.Count)
              End Sub)
    End Sub

    ''' <summary>Type 1 neither maintains users nor directories, type 2 neither indexes nor maintains;
    ''' a type 0 login after them gets everything back (menu and main menu).</summary>
    <Fact>
    Public Sub RightsFollowTheUserType()
        RunUI(Sub()
                  Db("insert into tUser (userId, loginId, passwordx, userType) values (2, 'ADMIN1', 'one', 1), (3, 'USER2', 'two', 2)")
                  ' Each user is given a tProfile row as well.
                  Db("insert into tProfile (userId) values (2), (3)")
                  Dim t As topForm = Forms.topForm
                  ' The order is: index menu, maintain menu, users menu, directories menu, index
                  ' panel, maintain panel, users button, directories button.
                  Dim rights = Function() String.Join(",", New Boolean() {t.indexDocsToolStripMenuItem.Enabled, t.MaintainItem.Enabled, t.MaintainUsersToolStripMenuItem.Enabled,
                                                            t.SpecifyDirectoriesToolStripMenuItem.Enabled, Forms.mainMenuForm.indexPanel.Enabled,
                                                            Forms.mainMenuForm.maintainPanel.Enabled, Forms.mainMenuForm.usersButton.Enabled,
                                                            Forms.mainMenuForm.directoriesButton.Enabled})
                  StartProgram()
                  Login("ADMIN1", "one")
                  ' Type 1 is expected to keep indexing and maintenance but lose users and
                  ' directories in both the menu and the main menu.
                  Assert.Equal("True,True,False,False,True,True,False,False", rights())
                  t.HomeToolStripMenuItem.PerformClick()
                  Login("USER2", "two")
                  ' Type 2 loses indexing and maintenance, yet its users and directories menu
                  ' items stay enabled while the main menu buttons do not.
                  Assert.Equal("False,False,True,True,False,False,False,False", rights())
                  t.HomeToolStripMenuItem.PerformClick()
                  ' A type 1 login is made again right before the type 0 login, so the check at
                  ' 550 shows that rights taken away are given back.
                  Login("ADMIN1", "one")
                  t.HomeToolStripMenuItem.PerformClick()
                  Login("IXNONOR", "ixnonor")
                  Assert.Equal("True,True,True,True,True,True,True,True", rights())
              End Sub)
    End Sub
End Class
