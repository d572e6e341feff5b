' Builds plain-text reports in reportText from the tIndex table over the shared connection con,
' shows, clears, saves and prints the log file, and keeps an in-memory file-extension list for
' later saving. The invalid-file, abstract and classification reports walk either a tIndex query
' or the items of currentSelection, and decode classification fields through the parallel tables
' and tableValues collections, passing coded values to search.getValue. Add, remove, edit and sort
' change only extensionList and deleteExtIdList; nothing reaches tExtension until saveExt runs,
' which then reloads extensions through updateExtChanges. Most handlers catch errors with On Error
' GoTo and show the form name, method name and error text in a message box.
Imports System.Data.OleDb

Partial Public Class houseKeep2Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the extensionId of each entry removed by removeExtButton_Click until saveExt deletes
    ''' those rows and empties the list.
    ''' </summary>
    Dim deleteExtIdList As ListBox

    ''' <summary>
    ''' Reports tIndex rows marked suppress=1 that still carry an updated abstract or a
    ''' classification date, printing the abstract and/or every classification field for each.
    ''' </summary>
    Private Sub invalidInfoButton_Click(ByVal sender As System.Object, ByVal e As _
            System.EventArgs) Handles invalidInfoButton.Click
        Dim list As String = ""
        Dim da As New OleDbDataAdapter
        On Error GoTo err
        list = "Date of print:" & Now()
        da.SelectCommand = New OleDbCommand("SELECT * FROM tIndex where suppress=1 and " & _
                                            "(abstractUpdated>0 or classifiedDate>0)", con)
        Dim dr As OleDbDataReader = da.SelectCommand.ExecuteReader()
        ' With no rows the message is appended and the While loop never runs, so the report holds
        ' just the print date and this line.
        If Not dr.HasRows Then
            list = list & vbCrLf & "No records of Invalid file Name with updated Classification/Abstract found."
        End If
        Dim classification As String
        Dim i As Integer
        Dim fieldname As String
        Dim selectValue As Integer
        Dim listName As String
        Dim doubleValue As Double
        While dr.Read()
            list = list & vbCrLf & "File Name: " & dr("fileFullName")
            If dr("abstractUpdated") > 0 Then
                list = list & vbCrLf & "Abstract:" & dr("abstract")
            End If
            If dr("classifiedDate") > 0 Then
                list = list & vbCrLf & "Classification:"
                classification = ""
                ' Index 0 is skipped; tables(i) and tableValues(i) describe the same field, so the
                ' two collections must stay aligned by index.
                For i = 1 To tableValues.Count - 1
                    classification = classification & vbCrLf & tables(i).getTableLabel() & ": "
                    fieldname = tableValues(i).getFieldName()
                    ' Type 1 fields store an integer code and type 2 fields store a list name,
                    ' both turned into display text by search.getValue; any other type is printed
                    ' as the stored number.
                    If tables(i).getTableType = 1 Then
                        selectValue = dr(fieldname)
                        classification = classification & search.getValue(1, fieldname, selectValue, "")
                    Else
                        If tables(i).getTableType = 2 Then
                            fieldname = tableValues(i).getFieldName()
                            listName = dr(fieldname)
                            classification = classification & search.getValue(2, fieldname, 0, listName)
                        Else
                            doubleValue = dr(fieldname)
                            classification = classification & doubleValue
                        End If

                    End If
                Next i
                list = list & classification
            End If
            list = list & vbCrLf
        End While
        ' The report is shown only after the whole loop finishes; an error jumps to err and leaves
        ' the previous reportText in place.
        reportText.Text = list
        dr.Close()
        dr = Nothing
        da.Dispose()
        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description())
    End Sub

    ''' <summary>
    ''' Shows the log file kept at database\&lt;subDirectory&gt;\IxnonorLogFile.txt under the
    ''' startup folder.
    ''' </summary>
    Private Sub seeLogButton_Click(ByVal sender As System.Object, ByVal e As _
        System.EventArgs) Handles seeLogButton.Click
        On Error GoTo err
        Dim fileName As String = Application.StartupPath & "\database\" & _
            subDirectory & "\" & "IxnonorLogFile.txt"

        Dim reply As Integer
        If Not System.IO.File.Exists(fileName) Then
            reply = MsgBox("LogFile may have been removed. Want to create a new one ? ", vbYesNo)
            If reply = vbYes Then
                ' After this call the file is opened regardless, so if it still does not exist the
                ' open raises an error that the err handler reports.
                logEvent("LogFile recreated.", 0)
            Else
                Exit Sub
            End If
        End If

        Dim docLogFile As System.IO.StreamReader
        Dim docLogText As String

        ' The whole file is read into memory at once and replaces whatever report was on screen.
        docLogFile = System.IO.File.OpenText(fileName)
        docLogText = docLogFile.ReadToEnd()
        docLogFile.Close()
        reportText.Text = docLogText
        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name _
            & "::" & Err.Description())
    End Sub

    Private Sub clearButton_Click(ByVal sender As System.Object, ByVal e As _
         System.EventArgs) Handles clearButton.Click
        On Error GoTo err
        Dim reply As Integer
        ' Any answer other than No goes ahead and clears the log.
        reply = MsgBox("Are you are to clear all Logged event records?", vbYesNo)
        If reply = vbNo Then Exit Sub
        reportText.Text = "Ixnonor Log File:"
        ' The same header text shown in reportText is passed to logEvent with 1 as its second
        ' argument, where seeLogButton_Click passes 0.
        logEvent("Ixnonor Log File:", 1)
        MsgBox("LogFile Cleared")
        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name _
            & "::" & Err.Description())
    End Sub

    ''' <summary>
    ''' Writes whatever is currently in reportText, whether a report or the log, to a file the user
    ''' picks, starting in the same database subfolder as the log.
    ''' </summary>
    Private Sub saveLogButton_Click(ByVal sender As System.Object, ByVal e As _
         System.EventArgs) Handles saveLogButton.Click
        On Error GoTo err
        Dim defaultDir As String
        defaultDir = Application.StartupPath & "\database\" & subDirectory
        SaveFileDialog1.InitialDirectory = defaultDir
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Filter = "Text files(*.txt)|*.txt|All files(*.*)|*.*"
        Dim s As DialogResult
        s = SaveFileDialog1.ShowDialog()
        Dim logStreamWriter As System.IO.StreamWriter
        If s = DialogResult.OK Then
            ' The False argument overwrites an existing file instead of appending; when the dialog
            ' is cancelled nothing is written.
            logStreamWriter = New System.IO.StreamWriter(SaveFileDialog1.FileName, False)
            logStreamWriter.Write(reportText.Text)
            logStreamWriter.Close()
            MsgBox("Saved.")
        End If
        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name _
            & "::" & Err.Description())
    End Sub

    ''' <summary>
    ''' Draws the whole text in one DrawString call at (10,10) and always ends the job after this
    ''' page, so text that doesn't fit the page is not printed.
    ''' </summary>
    Private Sub printText(ByVal sender As Object, ByVal av As _
        System.Drawing.Printing.PrintPageEventArgs)
        av.Graphics.DrawString(reportText.Text, New _
             Font("Time New Roman", 11, _
             FontStyle.Regular), Brushes.Black, 10, 10)

        av.HasMorePages = False
    End Sub

    Private Sub printButton_Click(ByVal sender As System.Object, ByVal e As _
         System.EventArgs) Handles printButton.Click
        ' Text that is empty or only spaces is refused before any print dialog opens.
        Dim refVal As Boolean = Len(Trim(reportText.Text)) = 0
        If refVal Then
            MsgBox("No text to be printed")
            Exit Sub
        End If

        Try
            Dim printDoc1 As New System.Drawing.Printing.PrintDocument()
            ' printText must be attached before Print so the PrintPage event has a handler that
            ' draws reportText.
            AddHandler printDoc1.PrintPage, AddressOf printText
            Dim printDialog1 As New PrintDialog()
            printDialog1.UseEXDialog = True
            refVal = printDialog1.ShowDialog() = DialogResult.OK
            If refVal = True Then
                ' The printer and options chosen in the dialog are copied onto the document;
                ' cancelling the dialog leaves without printing.
                printDoc1.PrinterSettings = printDialog1.PrinterSettings
                printDoc1.Print()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name _
                   & "::" & "Sorry, Printing does not work.")
        End Try
    End Sub

    ''' <summary>
    ''' Lists the stored abstract of each item in currentSelection, running one tIndex query per
    ''' item.
    ''' </summary>
    Private Sub absButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles absButton.Click
        Dim da As New OleDbDataAdapter
        On Error GoTo err
        ' The selection must hold between 1 and 5000 items; otherwise a message is shown and no
        ' report is built.
        If currentSelection.Items.Count = 0 Then
            MsgBox("No items in current selection.")
            Exit Sub
        Else
            If currentSelection.Items.Count > 5000 Then
                MsgBox("Max. of 5000 at a time.")
                Exit Sub
            End If
        End If
        Dim report As String
        report = "Abstract Summary: Print Time:" & Now() & vbCrLf
        Dim i As Integer
        Dim ixnonor As ClassData.fileClassFileName
        Dim dr As OleDbDataReader
        For i = 0 To currentSelection.Items.Count - 1
            ' Each selection item is a ClassData.fileClassFileName whose getDocId is concatenated
            ' into the query.
            ixnonor = currentSelection.Items(i)
            da.SelectCommand = New OleDbCommand("select * from tIndex where docId=" & _
                                            ixnonor.getDocId(), con)
            dr = da.SelectCommand.ExecuteReader()
            ' A docId with no tIndex row is skipped silently; the file name printed comes from the
            ' selection item, not from the database.
            If dr.HasRows Then
                dr.Read()
                report = report & vbCrLf & "File Name: " & ixnonor.getFileFullName() & vbCrLf
                report = report & dr("abstract") & vbCrLf

            End If
            dr.Close()
            dr = Nothing

        Next i
        reportText.Text = report
        da.Dispose()
        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description())

    End Sub

    ''' <summary>
    ''' Lists every classification field of each item in currentSelection, one tIndex query per
    ''' item, decoded the same way as the invalid-file report.
    ''' </summary>
    Private Sub classButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles classButton.Click
        Dim da As New OleDbDataAdapter
        On Error GoTo err
        If currentSelection.Items.Count = 0 Then
            MsgBox("No items in current selection.")
            Exit Sub
        Else
            If currentSelection.Items.Count > 5000 Then
                MsgBox("Max. of 5000 at a time.")
                Exit Sub
            End If
        End If
        Dim report As String
        report = "Classification Summary: Print Time:" & Now() & vbCrLf
        Dim i As Integer
        Dim ixnonor As ClassData.fileClassFileName
        Dim dr As OleDbDataReader
        Dim j As Integer
        Dim fieldname As String
        Dim listValue As String
        Dim selectValue As Integer

        For i = 0 To currentSelection.Items.Count - 1
            ixnonor = currentSelection.Items(i)
            da.SelectCommand = New OleDbCommand("select * from tIndex where docId=" & ixnonor.getDocId(), con)
            dr = da.SelectCommand.ExecuteReader()
            If dr.HasRows Then
                dr.Read()
                report = report & vbCrLf & "File Name: " & ixnonor.getFileFullName() & vbCrLf
                For j = 1 To tableValues.Count - 1
                    report = report & tables(j).getTableLabel() & ": "
                    fieldname = tableValues(j).getFieldName()
                    If tables(j).getTableType = 1 Then
                        ' Val converts the stored code to a number before lookup, so text that
                        ' isn't numeric gives 0.
                        selectValue = Val(dr(fieldname))
                        report = report & search.getValue(1, fieldname, selectValue, "") & vbCrLf
                    Else
                        If tables(j).getTableType = 2 Then
                            fieldname = tableValues(j).getFieldName()
                            listValue = dr(fieldname)
                            listValue = search.getValue(2, fieldname, 0, listValue)
                            report = report & listValue & vbCrLf
                        Else
                            ' Fields that are neither type 1 nor type 2 are printed as their raw
                            ' stored text.
                            listValue = dr(fieldname)
                            report = report & listValue & vbCrLf
                        End If
                    End If
                Next j
            End If
            dr.Close()
            dr = Nothing
            ' Each item's command is disposed inside the loop because a new one is created for the
            ' next item.
            da.SelectCommand.Dispose()
        Next
        reportText.Text = report
        da.Dispose()
        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description())
    End Sub


    Private Sub addExtButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles addExtButton.Click
        On Error GoTo err
        ' Lowercasing and trimming come before every check, so " DOC " is validated and stored as
        ' "doc".
        newExt.Text = LCase(newExt.Text)
        newExt.Text = Trim(newExt.Text)
        If Len(newExt.Text) = 0 Then
            MsgBox("No value entered.")
            Exit Sub
        End If
        If Len(newExt.Text) > 20 Then
            MsgBox("Max Length 20 only.")
            Exit Sub
        End If
        ' Only text of 1 to 20 characters that IsAlphaNumeric accepts gets past these checks.
        If Not IsAlphaNumeric(newExt.Text) Then
            MsgBox("AlphaNumeric only.")
            Exit Sub
        End If
        Dim i As Integer
        Dim ext As ClassData.fileExtension
        ' The duplicate test compares the cleaned text with each listed extension by plain string
        ' equality.
        For i = 0 To Me.extensionList.Items.Count - 1
            ext = Me.extensionList.Items(i)
            If ext.getExtension() = newExt.Text Then
                MsgBox("Value already entered.")
                Exit Sub
            End If
        Next
        ' Combo index 0 means nothing chosen; index 1 maps to file type 1, 2 to 99, 3 to 100, and
        ' any higher index to 200.
        If addExtCombo.SelectedIndex = 0 Then
            MsgBox("No file type selected.")
            Exit Sub
        Else
            Dim extensionType As Integer
            If (addExtCombo.SelectedIndex = 1) Then
                extensionType = 1
            Else
                If addExtCombo.SelectedIndex = 2 Then
                    extensionType = 99
                Else
                    If addExtCombo.SelectedIndex = 3 Then
                        extensionType = 100
                    Else
                        extensionType = 200
                    End If
                End If
            End If
            ' New entries get define 1 so they stay removable and editable, and extensionId -99 so
            ' saveExt inserts them instead of updating.
            Me.extensionList.Items.Add(New ClassData.fileExtension(newExt.Text, extensionType, 1, -99))
            newExt.Text = ""
            addExtCombo.SelectedIndex = 0
            MsgBox("Added at the end. ")
        End If
        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name & "::" & Err.Description())
    End Sub

    ''' <summary>
    ''' Takes the selected extension out of extensionList and queues its id for deletion in saveExt.
    ''' </summary>
    Private Sub removeExtButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles removeExtButton.Click
        Dim ext As ClassData.fileExtension
        On Error GoTo err
        If extensionList.SelectedIndex < 0 Then
            MsgBox("Please select from above.")
            Exit Sub
        End If
        ext = extensionList.SelectedItem
        ' Entries with define 0 are protected from removal.
        If ext.getDefine = 0 Then
            MsgBox("Sorry, System Defined Entry cannot be removed.")
            Exit Sub
        End If
        ' An entry added but not yet saved queues -99, which saveExt ignores because it deletes
        ' only ids above 0.
        deleteExtIdList.Items.Add(ext.getExtensionId)
        extensionList.Items.RemoveAt(extensionList.SelectedIndex())
        MsgBox("Removed. Click Save later.")
        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name _
            & "::" & Err.Description())
    End Sub

    ''' <summary>
    ''' Copies the selected user-defined extension into the edit box and combo, mapping file type
    ''' back to a combo index.
    ''' </summary>
    Private Sub editButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles editButton.Click
        On Error GoTo err
        Dim ext As ClassData.fileExtension
        If extensionList.SelectedIndex < 0 Then
            MsgBox("Please select from above.")
            Exit Sub
        End If
        ext = extensionList.SelectedItem

        If ext.getDefine = 0 Then
            MsgBox("Sorry, System Defined Entry cannot be edited.")
            Exit Sub
        End If
        editedExt.Text = ext.getExtension()
        If ext.getFileType() = 1 Then
            editExtCombo.SelectedIndex = 1
        Else
            ' Every type below 100 other than 1 maps to index 2; for example type 50 shows as
            ' index 2 and would be saved back as 99.
            If ext.getFileType < 100 Then
                editExtCombo.SelectedIndex = 2
            Else
                If ext.getFileType = 100 Then
                    editExtCombo.SelectedIndex = 3
                Else
                    ' Any type above 100 maps to index 4, which enterEditedButton_Click turns into
                    ' 200.
                    editExtCombo.SelectedIndex = 4
                End If
            End If
        End If
        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name _
            & "::" & Err.Description())
    End Sub

    ''' <summary>
    ''' Applies the edit box and combo to the selected extension using the same cleaning, length,
    ''' alphanumeric and type rules as adding.
    ''' </summary>
    Private Sub enterEditedButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles enterEditedButton.Click
        On Error GoTo err
        editedExt.Text = LCase(editedExt.Text)
        editedExt.Text = Trim(editedExt.Text)
        If Len(editedExt.Text) = 0 Then
            MsgBox("No value entered.")
            Exit Sub
        End If
        If Len(editedExt.Text) > 20 Then
            MsgBox("Max Length 20 only.")
            Exit Sub
        End If
        If extensionList.SelectedIndex < 0 Then
            MsgBox("No item selected.")
            Exit Sub
        End If
        If editExtCombo.SelectedIndex = 0 Then
            MsgBox("No file type selected.")
            Exit Sub
        End If
        If Not IsAlphaNumeric(editedExt.Text) Then
            MsgBox("AlphaNumeric only.")
            Exit Sub
        End If
        Dim ext As ClassData.fileExtension
        ext = extensionList.SelectedItem
        Dim i As Integer
        Dim editExt As ClassData.fileExtension
        For i = 0 To Me.extensionList.Items.Count - 1
            ' The selected entry itself is skipped, so keeping its own text does not count as a
            ' duplicate.
            If i <> extensionList.SelectedIndex Then
                editExt = Me.extensionList.Items(i)
                If editExt.getExtension() = editedExt.Text Then
                    MsgBox("Value already entered.")
                    Exit Sub
                End If
            End If
        Next
        Dim extensionType As Integer
        If (editExtCombo.SelectedIndex = 1) Then
            extensionType = 1
        Else
            If editExtCombo.SelectedIndex = 2 Then
                extensionType = 99
            Else
                If editExtCombo.SelectedIndex = 3 Then
                    extensionType = 100
                Else
                    extensionType = 200
                End If
            End If
        End If
        ' Only a change of text or of mapped file type is accepted; identical values are refused
        ' with a message.
        If ext.getExtension = editedExt.Text And extensionType = ext.getFileType Then
            MsgBox("No change detected.")
            Exit Sub
        End If
        ' The list item is changed in place, so the new values reach tExtension only when saveExt
        ' runs.
        ext.setExtension(editedExt.Text)
        ext.setFileType(extensionType)
        ' Reassigning the same object to its slot makes the ListBox refresh the entry's displayed
        ' text.
        extensionList.Items(extensionList.SelectedIndex) = ext
        editedExt.Text = ""
        editExtCombo.SelectedIndex = 0
        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name _
            & "::" & Err.Description())
    End Sub

    Private Sub sortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles sortButton.Click
        ' Copies the items into an array sized to the list count so QuickSortObjects can sort the
        ' range 0 to UBound, then refills the list in the sorted order.
        Dim myArray(extensionList.Items.Count - 1) As Object
        Dim i As Integer
        For i = 0 To extensionList.Items.Count - 1
            myArray(i) = extensionList.Items.Item(i)
        Next i
        QuickSortObjects(myArray, 0, UBound(myArray))

        extensionList.Items.Clear()
        For i = 0 To UBound(myArray)
            extensionList.Items.Add(myArray(i))
        Next
        MsgBox("Sorted.")

    End Sub

    ''' <summary>
    ''' Writes extensionList to tExtension in list order, updating or inserting each entry, then
    ''' deletes the queued ids.
    ''' </summary>
    Private Sub saveExt()
        Dim da As New OleDbDataAdapter
        On Error GoTo err
        Dim i As Integer
        Dim ext As ClassData.fileExtension
        Dim dr As OleDbDataReader
        Dim com As OleDbCommand
        Dim id As Integer
        For i = 0 To extensionList.Items.Count - 1
            ext = extensionList.Items.Item(i)
            ' Rows with a non-negative id already exist in tExtension. Their extension text and
            ' file type are compared and written.
            If ext.getExtensionId() >= 0 Then
                da.SelectCommand = New OleDbCommand("Select * from tExtension where extensionId=" & _
                                  ext.getExtensionId(), con)
                dr = da.SelectCommand.ExecuteReader()
                If dr.HasRows() Then
                    dr.Read()
                    ' Or evaluates both comparisons; a row is rewritten only when its text or type
                    ' differs from the list entry.
                    If dr("extension") <> ext.getExtension() Or dr("fileType") <> ext.getFileType() Then
                        ' The extension text goes through the positional ? parameter, which OleDb
                        ' binds by order rather than by the @extension name, while the numeric
                        ' type and id are concatenated.
                        com = New OleDbCommand("update tExtension set extension = ?, fileType = " & ext.getFileType() & _
                                               " where extensionId = " & ext.getExtensionId(), con)
                        com.Parameters.AddWithValue("@extension", ext.getExtension())
                        com.ExecuteNonQuery()
                    End If
                End If
                dr.Close()
            Else
                ' User-added rows draw ids from the range above 3000: getNextId is given those
                ' existing ids in ascending order and 3001 as the base.
                da.SelectCommand = New OleDbCommand("select extensionId from tExtension where " & _
                    "extensionId > 3000 order by extensionId ", con)
                dr = da.SelectCommand.ExecuteReader
                id = getNextId(dr, 3001)
                dr.Close()
                dr = Nothing
                da.SelectCommand.Dispose()
                ' Inserted rows get define 1, marking them as user-defined for the remove and edit
                ' checks.
                com = New OleDbCommand("insert into tExtension (extension,fileType, define, extensionId) values (?" & _
                                       " , " & ext.getFileType() & ", 1, " & id & ")", con)
                com.Parameters.AddWithValue("@extension", ext.getExtension())
                com.ExecuteNonQuery()
            End If
        Next i

        For i = 0 To deleteExtIdList.Items.Count - 1
            ' Only positive ids are deleted, which drops the -99 placeholders of entries that were
            ' never saved.
            If CInt(deleteExtIdList.Items.Item(i)) > 0 Then
                com = New OleDbCommand("delete from tExtension where extensionID= " & deleteExtIdList.Items.Item(i), con)
                com.ExecuteNonQuery()
            End If
        Next i
        MsgBox("File extension Changes Saved.")
        ' The queue is emptied only after all deletes have run, and extensions is then reloaded
        ' from the database.
        deleteExtIdList.Items.Clear()
        updateExtChanges()
        da.Dispose()

        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name _
            & "::" & Err.Description())

    End Sub

    ''' <summary>
    ''' Rebuilds the extensions list from tExtension ordered by fileType, then calls loadExtList.
    ''' </summary>
    Private Sub updateExtChanges()
        Dim da As New OleDbDataAdapter
        extensions.Items.Clear()
        da.SelectCommand = New OleDbCommand("select * from tExtension order by fileType", con)
        Dim dr As OleDbDataReader = da.SelectCommand.ExecuteReader
        While dr.Read()
            extensions.Items.Add(New ClassData.fileExtension(dr("extension"), dr("fileType"), dr("define"), dr("extensionId")))
        End While
        loadExtList()
        dr.Close()
        dr = Nothing
        da.Dispose()
    End Sub

    Private Sub selectedColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles color0Text.Click, _
        color1Text.Click, color2Text.Click, color3Text.Click, color4Text.Click, color5Text.Click, _
        color6Text.Click, color7Text.Click
        Dim i As Integer
        On Error GoTo err
        ' Every box up to UBound(ixnonorColors) is reset first, so tboxes must hold at least that
        ' many entries and only the clicked box ends up marked.
        For i = 0 To UBound(ixnonorColors)
            tboxes(i).BorderStyle = BorderStyle.Fixed3D
        Next
        Dim tb As TextBox
        tb = sender
        ' The sixth character of the box name is the index: "color3Text" gives "3", so 3; only one
        ' digit is read, which fits color0Text to color7Text.
        selectedColorIndex = Val(Mid(tb.Name, 6, 1))
        ' The clicked box is the one drawn with a single border, and selectedColorIndex keeps its
        ' index.
        tboxes(selectedColorIndex).BorderStyle = BorderStyle.FixedSingle
        Exit Sub
err:
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name _
            & "::" & Err.Description())
    End Sub

End Class
