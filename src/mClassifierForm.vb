''' <summary>
''' Lets the user edit the list of classifiers: rename them, change their type, add new ones,
''' reorder them by dragging, remove them, and raise the maximum number allowed. All edits are made
''' on temTables, a working copy of the global tables collection, and only set listchanged. Slot 0
''' of that copy is never shown, so list position k always maps to temTables item k+1. Saving writes
''' each item to the tableNames table through OleDb and converts tIndex column values when a type
''' changes. It then deletes the removals queued in tobeDeleted and reloads everything from the
''' database.
''' </summary>
Public Class mClassifierForm

#Region "Global Variables"
    ''' <summary>
    ''' Working copy of the global tables collection, in display order; item 0 is kept but never
    ''' displayed or edited.
    ''' </summary>
    Dim temTables As ListBox
    ''' <summary>
    ''' temTables index of the item last loaded by the Edit button; enterEditButton_Click writes to
    ''' this index, not to the current selection.
    ''' </summary>
    Dim editTarget As Integer
    ''' <summary>
    ''' temTables index where a drag started (list index + 1), so 0 means nothing was selected at
    ''' mouse-down.
    ''' </summary>
    Dim source As Integer
    Dim destination As Integer
    ''' <summary>
    ''' True while there are edits in temTables that have not been saved; checkCloseOK asks for
    ''' confirmation when it is set.
    ''' </summary>
    Dim listchanged As Boolean = False
    ''' <summary>
    ''' Set once a save has run in this session; FormClosing uses it to decide whether the zoom must
    ''' be reset.
    ''' </summary>
    Dim modified As Boolean = False
    ''' <summary>
    ''' Saved classifiers removed from the list, held until the next save, when deleteClassifiers
    ''' removes them from the database.
    ''' </summary>
    Dim tobeDeleted As New List(Of ClassData.tableType)

#End Region

    Private Sub mClassifierForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saved classifiers change the display layout, so a zoomed view is forced back to size 1
        ' and the zoom menu items are set to match that size.
        If modified And currentZoomSize > 1 Then
            MsgBox("Classifier modifed and zoomed, the system needs to be unzoomed to reset the display position of classifiers")
            currentZoomSize = 1
            reSizeObject.resizeForm(Me)
            topForm.X12ToolStripMenuItem.Enabled = True
            topForm.X15ToolStripMenuItem.Enabled = True
            topForm.X10ToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub mClassifierForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errorHandler
        ' previousZoomSize is forced to 1, so the form is resized whenever the current zoom is
        ' anything other than 1.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)
        Dim classifierHeader As String = "Classifier Name"
        ' Pads with dots to fixed columns: "Classifier Name" (15 chars) gets 40 dots to reach 55,
        ' then "[Type]" makes 61, so the second pad adds nothing before "[Display Order]".
        If Len(classifierHeader) < 55 Then classifierHeader = classifierHeader & StrDup(55 - Len(classifierHeader), ".")
        classifierHeader = classifierHeader & "[Type]"
        If Len(classifierHeader) < 61 Then classifierHeader = classifierHeader & StrDup(61 - Len(classifierHeader), ".")
        classifierHeader = classifierHeader & "[Display Order]"
        classifierListHeader.Text = classifierHeader
        ' temTables must exist before loadClassifiers fills it.
        temTables = New ListBox
        loadClassifiers()
        ' Index 0 of both type combos is the "no type" choice; the add and edit handlers reject
        ' any index below 1.
        typeEditCombo.SelectedIndex = 0
        typeCombo.SelectedIndex = 0
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        classifierList.BackColor = Color.FromArgb(ixnonorColors(5))
        Panel1.BackColor = Color.FromArgb(ixnonorColors(6))
        ToolTip1.ShowAlways = True

        ToolTip1.AutoPopDelay = 10000
        ToolTip1.SetToolTip(editValueButton, "Edit the selected Classifier Name.")
        ToolTip1.SetToolTip(enterEditButton, "Enter the edited Classifier Name.")
        ToolTip1.SetToolTip(addValueButton, "Add new Classifier.")
        ToolTip1.SetToolTip(saveButton, "Save Classifier.")
        ToolTip1.SetToolTip(removeSavedButton, "Remove Classifier.")

        ToolTip1.SetToolTip(expandButton, "Default maximum is 10 classifiers. You can increase by 5 at a time.")
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub loadClassifiers()
        On Error GoTo errorHandler
        ' Clears and refills from tables, so any unsaved edit in temTables is discarded; this runs
        ' on load and again after a save.
        temTables.Items.Clear()
        Dim i As Integer
        For i = 0 To tables.Count - 1
            temTables.Items.Add(tables(i))
        Next
        updateValueList()
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub updateValueList()
        Dim i As Integer
        On Error GoTo errorHandler
        classifierList.Items.Clear()
        ' Starts at 1 to skip slot 0, and renumbers each order to its list position (item i gets
        ' order i-1). As a result, drags and removals only need to move items and never need to
        ' fix orders.
        For i = 1 To temTables.Items.Count - 1
            table = temTables.Items(i)
            table.setTableOrder(i - 1)
            classifierList.Items.Add(table.getDisplay)
        Next
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub editValueButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editValueButton.Click
        On Error GoTo errorHandler
        If classifierList.SelectedIndex < 0 Then
            MsgBox("No classifier selected")
            Exit Sub
        End If
        Dim ind As Integer = classifierList.SelectedIndex
        ' Maps the list selection to temTables by adding 1; if that index is out of range,
        ' editTarget keeps its old value.
        If classifierList.SelectedIndex + 1 < (temTables.Items.Count) Then
            ind = classifierList.SelectedIndex + 1
            table = temTables.Items(ind)
            editedValue.Text = table.getTableLabel
            typeEditCombo.SelectedIndex = table.getTableType()
            editTarget = ind
        End If
        enterEditButton.Enabled = True
        typeEditCombo.Enabled = True
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub enterEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enterEditButton.Click
        On Error GoTo errorHandler
        ' The edited label is trimmed and must be 1 to 40 characters long with a type chosen;
        ' otherwise nothing changes.
        editedValue.Text = Trim(editedValue.Text)
        If Len(editedValue.Text) = 0 Then
            MsgBox("No value entered")
            Exit Sub
        End If
        If Len(editedValue.Text) > 40 Then
            MsgBox("Max. Length is 40 characters")
            Exit Sub
        End If
        If typeEditCombo.SelectedIndex < 1 Then
            MsgBox("Please select Classifier Type.")
            Exit Sub
        End If
        If classifierList.SelectedIndex < 0 Then
            MsgBox("No classifier selected.")
            Exit Sub
        End If
        Dim i As Integer
        Dim found As Boolean = False
        ' Compares case-insensitively against every other item, so "Sales" and "SALES" count as
        ' duplicates. The target item itself counts as unchanged only when both its label and its
        ' type match.
        For i = 1 To temTables.Items.Count - 1
            table = temTables.Items(i)
            If editTarget <> i Then
                table = temTables.Items(i)
                If UCase(table.getTableLabel) = UCase(editedValue.Text) Then
                    MsgBox("Table Name already existed.")
                    found = True
                    editedValue.Text = ""
                    enterEditButton.Enabled = False
                    typeEditCombo.Enabled = False
                    Exit Sub
                End If
            Else
                If (UCase(table.getTableLabel) = UCase(editedValue.Text)) And temTables.Items(editTarget).gettableType = typeEditCombo.SelectedIndex Then
                    MsgBox("No change detected")
                    editedValue.Text = ""
                    enterEditButton.Enabled = False
                    typeEditCombo.Enabled = False
                    found = True
                    Exit Sub
                End If
            End If
        Next
        ' Only the working copy changes here; the database is written on save, where the label,
        ' order and type are updated by tableName.
        temTables.Items(editTarget).settableLabel(editedValue.Text)
        temTables.Items(editTarget).settableType(typeEditCombo.SelectedIndex)
        updateValueList()
        editedValue.Text = ""
        enterEditButton.Enabled = False
        typeEditCombo.Enabled = False
        listchanged = True
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub


    Private Sub addValueButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addValueButton.Click
        On Error GoTo errorHandler
        ' The limit check uses maxTable + 1 because slot 0 of temTables does not count as a
        ' classifier; with maxTable 10, adding stops at 11 items.
        If temTables.Items.Count = maxTable + 1 Then
            MsgBox("Reached Maximum number of classifiers = " & maxTable)
            Exit Sub
        End If
        newValue.Text = Trim(newValue.Text)
        If Len(newValue.Text) = 0 Then
            MsgBox("No New Classifier value entered.")
            Exit Sub
        End If
        If Len(newValue.Text) > 40 Then
            MsgBox("Max. length is 40 characters.")
            Exit Sub
        End If
        ' An empty display list means loading did not happen, so adding is refused rather than
        ' starting from nothing.
        If classifierList.Items.Count = 0 Then
            MsgBox("Original Classifiers not loaded.")
            Exit Sub
        End If
        If typeCombo.SelectedIndex < 1 Then
            MsgBox("Please select Classifier Type.")
            Exit Sub
        End If
        Dim i As Integer
        Dim found As Boolean = False
        ' Duplicate labels are rejected case-insensitively, in the same way as in the edit
        ' handler.
        For i = 1 To temTables.Items.Count - 1
            If UCase(temTables.Items(i).gettableLabel) = UCase(newValue.Text) Then
                MsgBox("Table Name already existed.")
                found = True
                newValue.Text = ""
                Exit Sub
            End If
        Next
        ' The name "new" marks an unsaved item. saveFromTemTable inserts such items and
        ' removeSavedButton_Click drops them without queuing a delete. The order given here is
        ' replaced by updateValueList in any case.
        table = New ClassData.tableType("new", newValue.Text, temTables.Items.Count - 1, 0, typeCombo.SelectedIndex)
        temTables.Items.Add(table)
        updateValueList()
        newValue.Text = ""
        typeCombo.SelectedIndex = 0
        listchanged = True
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub


    Private Sub valueList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles classifierList.MouseDown
        ' Records the drag start when the mouse is pressed; the list has already moved its
        ' selection to the clicked row by then.
        source = classifierList.SelectedIndex + 1
    End Sub

    Private Sub valueList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles classifierList.MouseUp
        On Error GoTo errorHandler
        ' Needs at least two rows and a valid start; a release on the same row ends up in the
        ' equal-index branch and does nothing.
        If classifierList.Items.Count < 2 Then Exit Sub
        If source < 1 Then
            Exit Sub
        End If
        destination = classifierList.SelectedIndex + 1
        Dim i As Integer
        Dim ns As ClassData.tableType = temTables.Items(source)
        ' Moves the dragged item and shifts the ones between. For example, dragging from 2 to 4
        ' copies item 3 into 2 and item 4 into 3, then puts the dragged item at 4; updateValueList
        ' then renumbers the orders.
        If source < destination Then
            For i = source To destination - 1
                temTables.Items(i) = temTables.Items(i + 1)
            Next
            temTables.Items(destination) = ns
        ElseIf source > destination Then
            For i = source To destination + 1 Step -1
                temTables.Items(i) = temTables.Items(i - 1)
            Next
            temTables.Items(destination) = ns
        Else
            Exit Sub
        End If
        updateValueList()
        listchanged = True
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
        ' A count above maxTable + 1 means more classifiers are listed than there are slots, so
        ' the save is refused.
        If temTables.Items.Count > maxTable + 1 Then
            MsgBox("Exceeded Maximum number of classifiers of: " & maxTable)
            Exit Sub
        End If
        saveFromTemTable()
        ' The same reset also runs inside saveFromTemTable after a successful save.
        currentSelection.Items.Clear()
        originalSizesLoaded = False
        modified = True
    End Sub

    Private Sub saveFromTemTable()
        Dim i As Integer
        Dim daCheck As New OleDb.OleDbDataAdapter
        Dim selected As Integer
        Dim fieldName As String = ""
        Dim changeType As Integer
        Dim changeLog As String = ""

        Dim saveChanges As Boolean = False
        Dim reader As OleDb.OleDbDataReader
        Dim ds As DataSet
        Dim dr As DataRow
        Dim c As OleDb.OleDbCommand
        Dim sqst As String
        Dim newIndex As Integer
        Dim eIds As New List(Of Integer)
        On Error GoTo errorHandler
        eIds.Clear()
        ' Finds gaps in the used tableIds so new classifiers reuse them. For example, ids 1,2,4,7
        ' leave eIds = [3,5,6] and selected = 7, so the next ids are 3, 5, 6 and then 8.
        daCheck.SelectCommand = New OleDb.OleDbCommand("select tableId from tableNames order by tableId ", con)
        reader = daCheck.SelectCommand.ExecuteReader()
        Dim c2 As Integer = 1
        While reader.Read
            While reader.Item(0) > c2
                eIds.Add(c2)
                c2 = c2 + 1
            End While
            c2 = c2 + 1
            selected = reader.Item(0)

        End While
        reader.Close()
        reader = Nothing
        daCheck.SelectCommand.Dispose()
        ' Each working item is looked up by its tableName. A found row is updated with the label,
        ' order and type; a label change is logged, and any order change sets saveChanges.
        For i = 1 To temTables.Items.Count - 1
            table = temTables.Items(i)
            ds = New DataSet()
            daCheck.SelectCommand = New OleDb.OleDbCommand("select * from tableNames where tableName=?", con)
            daCheck.SelectCommand.Parameters.AddWithValue("@tableName", table.ToString)
            daCheck.Fill(ds, "tableNames")
            If ds.Tables("tableNames").Rows.Count > 0 Then
                dr = ds.Tables("tableNames").Rows(0)
                changeType = dr("tableType")
                fieldName = dr("fieldName")
                If dr("tableLabel") <> table.getTableLabel Then

                    changeLog = changeLog & "Classfier Label changed from: " & dr("tableLabel") & " To: " & table.getTableLabel & vbCrLf
                End If
                If dr("tableOrder") <> table.getTableOrder Then
                    saveChanges = True
                End If
                ' Only the label and name go in as parameters; the order and type are integers
                ' joined directly into the SQL text.
                sqst = "update tableNames set tableLabel= ?, tableOrder=" & table.getTableOrder & ", tableType=" & table.getTableType & " where tableName=?"
                c = New OleDb.OleDbCommand(sqst, con)
                c.Parameters.AddWithValue("@tableLabel", table.getTableLabel)
                c.Parameters.AddWithValue("@tableName", table.ToString)
                c.ExecuteNonQuery()
                c.Dispose()
                c = Nothing
            Else
            End If
            ds.Dispose()
            daCheck.SelectCommand.Dispose()

            ' Items named "new" are inserted as row newIndex with name "table"+n and tIndex column
            ' "index"+n. The value table "table"+n already exists from expandTables.
            If table.ToString = "new" Then
                saveChanges = True
                If eIds.Count > 0 Then
                    newIndex = eIds(0)
                    eIds.RemoveAt(0)
                Else
                    selected = selected + 1
                    newIndex = selected
                End If
                sqst = "insert into tableNames values (" & newIndex & ", 'table" & newIndex & "', ?, " & table.getTableOrder & ",0 , 'index" & newIndex & "', " & table.getTableType & " )"
                c = New OleDb.OleDbCommand(sqst, con)
                c.Parameters.AddWithValue("@tableLabel", table.getTableLabel)
                c.ExecuteNonQuery()
                c.Dispose()
                c = Nothing
                ' Type 2 columns hold comma-wrapped lists, so the column default and every
                ' existing row are set to ",0,".
                If table.getTableType = 2 Then
                    c = New OleDb.OleDbCommand("Alter table tIndex alter column index" & newIndex & " set default "",0,""", con)
                    c.ExecuteNonQuery()
                    c.Dispose()
                    c = Nothing
                    c = New OleDb.OleDbCommand("update tIndex set index" & newIndex & "= ',0,' ", con)
                    c.ExecuteNonQuery()
                    c.Dispose()
                    c = Nothing
                End If
                ' Clears values left from any earlier classifier in this slot: rows with indexId
                ' above 1 are deleted, and indexOrder is reset to match indexId.
                c = New OleDb.OleDbCommand("Delete from table" & newIndex & " where indexId > 1 ", con)
                c.ExecuteNonQuery()
                c.Dispose()
                c = Nothing
                c = New OleDb.OleDbCommand("Update table" & newIndex & " set indexOrder=indexId ", con)
                c.ExecuteNonQuery()
                c.Dispose()
                c = Nothing
                changeLog = changeLog & "New Classifier: " & table.getTableLabel & " added." & vbCrLf

            Else
                ' changeType comes from the stored row, so a type change converts the existing
                ' tIndex values to the new type's format.
                If changeType <> table.getTableType Then
                    changeLog = changeLog & "Classfier: " & table.getTableLabel & " Type Changed From: " & changeType & " To: " & table.getTableType & vbCrLf
                    ' Going from 1 or 3 to 2: the default becomes ",0,". Type 1 values are
                    ' wrapped, so "5" becomes ",5,", while type 3 values are reset to ",0,".
                    If (changeType = 1 Or changeType = 3) And table.getTableType = 2 Then
                        c = New OleDb.OleDbCommand("Alter table tIndex alter column " & fieldName & " set default "",0,""", con)
                        c.ExecuteNonQuery()
                        c.Dispose()
                        c = Nothing
                        If changeType = 1 Then
                            sqst = "',' +" & fieldName & " + ','"
                            c = New OleDb.OleDbCommand("update tIndex set " & fieldName & "=" & sqst, con)
                        Else
                            c = New OleDb.OleDbCommand("update tIndex set " & fieldName & "= ',0,' ", con)
                        End If
                        c.ExecuteNonQuery()
                    Else
                        ' Going from 2 to 1 or 3: the default becomes 0. For type 1, each row
                        ' keeps the first list element; Split(",5,8,", ",") gives "", "5", "8",
                        ' "", so element 1 is "5". For type 3, every row is reset to "0".
                        If changeType = 2 And (table.getTableType = 1 Or table.getTableType = 3) Then
                            c = New OleDb.OleDbCommand("Alter table tIndex alter column " & fieldName & " set default 0 ", con)
                            c.ExecuteNonQuery()
                            c.Dispose()
                            c = Nothing
                            If table.getTableType = 1 Then
                                daCheck.SelectCommand = New OleDb.OleDbCommand("select docId, " & fieldName & " from tIndex where docId >= 0", con)
                                ds = New DataSet
                                daCheck.Fill(ds, "tIndex")
                                ' The command builder generates the update command from the select
                                ' above, so daCheck.Update can write the changed rows back; this
                                ' needs docId in the select.
                                Dim cb As New OleDb.OleDbCommandBuilder(daCheck)
                                For Each dr In ds.Tables("tIndex").Rows
                                    dr(fieldName) = Split(dr(fieldName), ",")(1)
                                Next
                                daCheck.Update(ds, "tIndex")
                                ds.AcceptChanges()
                                ds.Dispose()
                                daCheck.SelectCommand.Dispose()
                            Else
                                c = New OleDb.OleDbCommand("update tIndex set " & fieldName & "= '0' ", con)
                                c.ExecuteNonQuery()
                            End If
                        Else
                            ' Any other type change, such as 1 to 3, resets every row with docId
                            ' above 0 to the empty value of the new type.
                            daCheck.SelectCommand = New OleDb.OleDbCommand("select docId, " & fieldName & " from tIndex where docId > 0", con)
                            ds = New DataSet
                            daCheck.Fill(ds, "tIndex")
                            Dim cb As New OleDb.OleDbCommandBuilder(daCheck)
                            For Each dr In ds.Tables("tIndex").Rows
                                If table.getTableType = 2 Then
                                    dr(fieldName) = ",0,"
                                Else
                                    dr(fieldName) = "0"
                                End If
                            Next
                            daCheck.Update(ds, "tIndex")
                            ds.AcceptChanges()
                            ds.Dispose()
                            daCheck.SelectCommand.Dispose()
                        End If

                    End If
                    saveChanges = True
                End If
            End If
        Next
        ' Queued deletions run after all updates and inserts. Any error they raise falls into this
        ' method's error handler.
        deleteClassifiers()
        If Len(changeLog) > 0 Then logEvent(changeLog, 0)
        MsgBox("Changes Saved ..")
        ds = Nothing
        ' Reloads the global tables and then the working copy, so the list shows the saved state
        ' with real table names in place of "new".
        mainMenuForm.loadTables()
        loadClassifiers()
        daCheck.Dispose()
        currentSelection.Items.Clear()
        originalSizesLoaded = False
        modified = True
        listchanged = False
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Exit Sub
errorHandler:
        ' The same handler catches database errors from every step above, including those
        ' re-raised by deleteClassifiers; steps before the failing one stay applied.
        Dim errorMessage As String = "Classfiers may be locked by Microsoft/OS. Try Logout and logBack in. Sorry."
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description & errorMessage)
    End Sub

    Private Sub removeSavedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeSavedButton.Click
        On Error GoTo errorHandler
        ' At least one classifier must remain, and a row must be selected.
        If classifierList.Items.Count = 1 Then
            MsgBox("At least 1 classifier needed in System.")
            Exit Sub
        End If
        If classifierList.SelectedIndex < 0 Then
            MsgBox("No classifier selected.")
            Exit Sub

        End If
        Dim pw As String
        ' The typed confirmation word is trimmed and compared without regard to case.
        pw = Trim(passwordText.Text)
        If UCase(pw) <> "SURE" Then
            MsgBox("Password Incorrect. Password is: sure")
            Exit Sub
        End If

        ' Unsaved items exist only in temTables, so they are dropped without confirmation; saved
        ' ones need a Yes and are queued for deletion at the next save.
        If temTables.Items(classifierList.SelectedIndex + 1).ToString = "new" Then
        Else
            Dim selected As Integer = MsgBox("This step is irreversible and changes will be saved. Proceed?", MsgBoxStyle.YesNo)
            ' MsgBox returns 7 for No.
            If selected = 7 Then Exit Sub
            tobeDeleted.Add(temTables.Items(classifierList.SelectedIndex + 1))
        End If
        Dim index As Integer = classifierList.SelectedIndex + 1
        temTables.Items.RemoveAt(index)
        Dim i As Integer
        ' Renumbers the remaining items so the display orders stay contiguous from 0.
        For i = 1 To temTables.Items.Count - 1
            temTables.Items(i).settableOrder(i - 1)
        Next
        updateValueList()
        listchanged = True
        Exit Sub
errorHandler:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub deleteClassifiers()
        Dim changeLog As String = ""
        On Error GoTo errorHandler
        Dim i As Integer
        Dim fieldName, indexName, tableLabel As String
        ' Always takes item 0 and then removes it, so the loop still processes each queued entry
        ' once.
        For i = 0 To tobeDeleted.Count - 1
            fieldName = tobeDeleted(0).getTableName
            ' The tIndex column name is the table name with its first "table" replaced by "index",
            ' case-insensitively; for example, "table3" becomes "index3".
            indexName = Replace(fieldName, "table", "index", 1, 1, CompareMethod.Text)
            tableLabel = tobeDeleted(0).getTableLabel

            Dim c As OleDb.OleDbCommand = New OleDb.OleDbCommand("Delete from tableNames where tableName = ?", con)
            c.Parameters.AddWithValue("@tableName", fieldName)
            c.ExecuteNonQuery()
            c.Dispose()
            ' Clears the classifier's values in the same way as a new insert, and resets every
            ' document's entry to '0', so the freed slot can be reused later.
            c = New OleDb.OleDbCommand("Delete from " & fieldName & " where indexId > 1 ", con)
            c.ExecuteNonQuery()
            c.Dispose()
            c = New OleDb.OleDbCommand("Update tIndex set " & indexName & " = '0' where docId >= 0", con)
            c.ExecuteNonQuery()
            c.Dispose()
            changeLog = changeLog & "Classifier:" & tableLabel & " removed." & vbCrLf
            tobeDeleted.RemoveAt(0)
        Next
        If Len(changeLog) > 0 Then logEvent(changeLog, 0)
        tobeDeleted.Clear()

        Exit Sub
errorHandler:
        Dim errorMessage As String = "Classfiers may be locked by Microsoft/OS. Try Logout and logBack in. Sorry."
        ' The error is re-raised rather than shown, so saveFromTemTable reports it and does not
        ' show "Changes Saved".
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub expandTables() Handles expandButton.Click
        On Error GoTo errorHandler
        ' maxTable is capped at 100, and expanding is only allowed once every slot is used:
        ' tables.Count - 1 is the number in use because slot 0 does not count.
        If maxTable >= 100 Then
            MsgBox("The maximum number of classifiers allowed is 100. No more expansion.")
            Exit Sub
        End If

        If maxTable > tables.Count - 1 Then
            MsgBox("The maximum number of classifiers is now: " & maxTable & ". You have used " & tables.Count - 1 & _
                   "." & vbCrLf & "There is no need to expand the maximum yet." & vbCrLf & _
                   "Make sure you have 'saved changes'.")
            Exit Sub
        End If

        Dim selected As Integer = MsgBox("The system will close after expanded. " & _
                                         "You will need to login again." & vbCrLf & "Are you sure adding 5 more classifiers?", _
                                         MsgBoxStyle.YesNo)
        If selected = 7 Then Exit Sub
        Dim i As Integer
        Dim changeLog As String
        Dim newId As Integer
        Dim c As OleDb.OleDbCommand
        changeLog = ""
        ' Each new id n gets a tIndex column index n with default 0, a value table n copied from
        ' tableBlank, and a primary key on indexID; existing documents are then set to '0'. For
        ' example, maxTable 10 creates ids 11 to 15.
        For i = maxTable + 1 To maxTable + 5
            GC.Collect()
            GC.WaitForPendingFinalizers()
            newId = i
            c = New OleDb.OleDbCommand("AlTER TABLE tIndex ADD column index" & newId & " varchar(255) Default 0", con)
            c.ExecuteNonQuery()
            c.Dispose()
            c = New OleDb.OleDbCommand("select * into table" & newId & " from tableBlank", con)
            c.ExecuteNonQuery()
            c.Dispose()
            GC.Collect()
            GC.WaitForPendingFinalizers()
            c = New OleDb.OleDbCommand("ALTER table table" & newId & " ADD PRIMARY KEY (indexID) ", con)
            c.ExecuteNonQuery()
            c.Dispose()
            c = New OleDb.OleDbCommand("update tIndex set index" & newId & "='0'  where docId >= 0", con)
            c.ExecuteNonQuery()
            c.Dispose()
        Next
        ' The new limit is stored in tParams. The program then ends with End because the global
        ' maxTable and the structure loaded at login are now out of date.
        c = New OleDb.OleDbCommand("Update tParams set maxTable = " & maxTable + 5 & " where Id =1", con)
        c.ExecuteNonQuery()
        logEvent("Max. number of classifiers expanded by 5.", 0)
        MsgBox("Classifiers added. Program will end after structural change." & vbCrLf & "Please login again later.")
        Me.Close()
        End
        Exit Sub

errorHandler:
        ' Tables and columns created before the failing step remain, and maxTable is not updated.
        changeLog = "The system may be locked by Microsoft/OS. Try Exit and logBack in. Sorry."
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description _
                                & vbCrLf & changeLog)
    End Sub

    ''' <summary>
    ''' Returns False only when there are unsaved edits and the user answers No; callers close the
    ''' form only when it returns True.
    ''' </summary>
    Public Function checkCloseOK() As Boolean
        If listchanged Then
            Dim reply As Integer = MsgBox("Changes in Classifiers not yet saved. Proceed to exit? ", MsgBoxStyle.YesNo)
            If reply = vbNo Then Return False
        End If
        Return True
    End Function
    Private Sub backButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backButton.Click

        If Not checkCloseOK() Then
            Exit Sub
        Else
        End If
        Me.Close()
        ' The main menu is shown only after this form has closed.
        topForm.showMainMenuForm()
    End Sub


End Class
