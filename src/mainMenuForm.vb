Imports System.Data.OleDb

''' <summary>
''' The screen every exit returns to: one button per topForm go-entry point, with the menu's user
''' rights. It also loads the classifier lists that every classifier screen reads.
''' </summary>
Public Class mainMenuForm

    ''' <summary>
    ''' Builds the main menu and the classifier lists that the other screens share. On Load the form
    ''' is rescaled when the zoom is not 1 and coloured from ixnonorColors. It also gets tooltips,
    ''' and its index and maintenance areas are enabled by userType. Load calls loadTables only
    ''' while tableLoaded is False; loadTables reads tableNames and then each classifier table it
    ''' names, over the open connection con, into the shared lists tables and tableValues. Every
    ''' button handler only forwards to one topForm go routine, which decides what screen comes
    ''' next.
    ''' </summary>
    Private Sub mainMenuForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo 888
        ' previousZoomSize is forced to 1 before the compare, so resizeForm runs on every load
        ' whenever currentZoomSize is not 1 (for example 1.25), and never at zoom 1.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)
        ' Index 0 is the form background here, as in the two search forms; the panels take further
        ' palette entries.
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        myComputerPanel.BackColor = Color.FromArgb(ixnonorColors(1))
        searchPanel.BackColor = Color.FromArgb(ixnonorColors(1))
        indexPanel.BackColor = Color.FromArgb(ixnonorColors(3))
        maintainPanel.BackColor = Color.FromArgb(ixnonorColors(5))
        ToolTip1.ShowAlways = True
        ' AutoPopDelay is in milliseconds, so each tip stays up for 10 seconds.
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(searchMyComputerButton, "Search the folders of this computer outside the index.")
        ToolTip1.SetToolTip(viewSelectedButton, "View the files selected from this computer.")
        ToolTip1.SetToolTip(viewSearchedButton, "View the files found in the index.")
        ToolTip1.SetToolTip(updateIxnonorButton, "Copy files into the Ixnonor File Directory and update the index.")
        ' A new login resets tableLoaded, so the lists follow the database logged into.
        If Not tableLoaded Then loadTables()
        ' The same rights as the menu (unSuppressMenu): type 2 users neither index nor maintain,
        ' type 1 users do not maintain users or directories.
        indexPanel.Enabled = userType < 2
        ' Worked out: userType 0 gets both panels and both buttons. Type 1 gets both panels but
        ' not Users or Directories. Type 2 gets neither panel, while the two buttons keep their
        ' own Enabled as True.
        maintainPanel.Enabled = userType < 2
        usersButton.Enabled = userType <> 1
        directoriesButton.Enabled = userType <> 1
        Exit Sub
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Fills tables and tableValues: item 0 of both is a placeholder, then one classifier per
    ''' tableNames row in tableOrder order, with its values in indexOrder order. It uses no
    ''' control, because it is also called on an instance that has never been shown.
    ''' </summary>
    Public Sub loadTables()
        ' The outer reader dr stays open while each classifier's reader drValues runs on the same
        ' connection, and the two are closed in reverse order.
        Dim da As New OleDbDataAdapter
        Dim dr, drValues As OleDbDataReader
        Dim n As Integer
        On Error GoTo 888
        ' Both lists are replaced, not appended to, so a reload after a new login drops the
        ' classifiers of the previous database.
        tables = New List(Of ClassData.tableType)
        tableValues = New List(Of ClassData.tableValue)
        ' With these placeholders, the first tableNames row becomes item 1 in both lists. Each row
        ' then adds one item to each list, so the two lists stay parallel.
        tables.Add(New ClassData.tableType("", "", -1, 0, 0))
        tableValues.Add(New ClassData.tableValue("", "", 0))
        da.SelectCommand = New OleDbCommand("select * from tableNames order by tableOrder", con)
        dr = da.SelectCommand.ExecuteReader()
        While dr.Read()
            table = New ClassData.tableType(dr("tableName"), dr("tableLabel"), dr("tableOrder"), dr("suppress"), dr("tableType"))
            tables.Add(table)
            tableValue = New ClassData.tableValue(dr("tableName"), dr("fieldName"), dr("tableType"))
            ' Each tableNames row names a table whose rows hold that classifier's values.
            drValues = New OleDbCommand("select * from " & dr("tableName") & " order by indexOrder", con).ExecuteReader()
            n = 0
            While drValues.Read()
                ' The values array grows by one before each row, so after three rows it holds
                ' elements 0 to 2; a table with no rows adds nothing here.
                ReDim Preserve tableValue.values(n)
                tableValue.values(n).indexId = drValues("indexId")
                tableValue.values(n).indexName = drValues("indexName")
                tableValue.values(n).indexOrder = drValues("indexOrder")
                tableValue.values(n).suppress = drValues("suppress")
                n += 1
            End While
            drValues.Close()
            tableValues.Add(tableValue)
        End While
        dr.Close()
        da.Dispose()
        ' Set only after every table is read. An error jumps to 888 with tableLoaded still False,
        ' so the next Load tries again, though the lists may then hold only the classifiers read
        ' before the error.
        tableLoaded = True
        Exit Sub
888:    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Each handler below only calls a topForm routine. The first digit of the number follows the
    ''' button's group: 0 for this computer's files, 2 for searching the index, 3 for updating it
    ''' and 4 for maintenance.
    ''' </summary>
    Private Sub searchMyComputerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchMyComputerButton.Click
        topForm.go01()
    End Sub
    Private Sub viewSelectedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewSelectedButton.Click
        topForm.go02()
    End Sub
    Private Sub generalSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles generalSearchButton.Click
        topForm.go21()
    End Sub
    Private Sub classifierSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles classifierSearchButton.Click
        topForm.go22()
    End Sub
    Private Sub contentSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contentSearchButton.Click
        topForm.go23()
    End Sub
    Private Sub nestedSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nestedSearchButton.Click
        topForm.go24()
    End Sub
    Private Sub viewSearchedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewSearchedButton.Click
        topForm.go25()
    End Sub
    Private Sub updateIxnonorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updateIxnonorButton.Click
        topForm.go31()
    End Sub
    Private Sub classificationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles classificationButton.Click
        topForm.go32()
    End Sub
    Private Sub abstractButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles abstractButton.Click
        topForm.go33()
    End Sub
    Private Sub keywordsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keywordsButton.Click
        topForm.go34()
    End Sub
    Private Sub candKeywordsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles candKeywordsButton.Click
        topForm.go35()
    End Sub
    Private Sub troubleShootButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles troubleShootButton.Click
        topForm.go41()
    End Sub
    Private Sub classifiersButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles classifiersButton.Click
        topForm.go42()
    End Sub
    Private Sub classifierValuesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles classifierValuesButton.Click
        topForm.go43()
    End Sub
    Private Sub usersButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles usersButton.Click
        topForm.go44()
    End Sub
    Private Sub directoriesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles directoriesButton.Click
        topForm.go45()
    End Sub
    Private Sub houseKeep1Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles houseKeep1Button.Click
        topForm.go46()
    End Sub
    Private Sub houseKeep2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles houseKeep2Button.Click
        topForm.go47()
    End Sub
End Class
