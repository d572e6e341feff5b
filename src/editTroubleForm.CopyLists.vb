' Builds and edits several lists of document files so that abstract and classifier fields can be
' copied from one tIndex record to others. getVFButton2 walks the folders under ixnonorFilesDir
' and lists files that have no tIndex row. findVFButton4 and the browse buttons fill validFilesT
' and validFilesS with fileClassFileName items built from tIndex rows. copyOver then writes the
' chosen fields from the selected source items into the selected target records. The long searches
' share the form-level abort flag and call DoEvents so a click can set it, and each search is
' bracketed by a fixButtonsN(0) call before it and a fixButtonsN(1) call after it to lock and
' unlock the controls.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.OleDb
Imports System.DBNull
Imports System.Object
Imports Microsoft.VisualBasic.Compatibility
Imports System.Reflection.MethodBase

Partial Public Class editTroubleForm
	Inherits System.Windows.Forms.Form
	
	'=================================================================================================
	Private Sub getVFButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles getVFButton2.Click
		
		Dim daComms As New OleDb.OleDbDataAdapter
		Dim dsComms As DataSet
        ' Any runtime error from here on jumps to label 888, which unlocks the controls again and
        ' shows the error text with the form and method name.
        On Error GoTo 888
        Dim filesList As New List(Of String) 'files in each subdirectory
        ' The ListBox is only a growable list of folder paths and is never shown;
        ' getSubDirectories is passed it to collect the folders below the root.
        Dim directoryList As New System.Windows.Forms.ListBox 'will contain all file  directories 
        messageLabel.Visible = True
        ' abort is cleared before the controls are locked, so a cancel left over from an earlier
        ' search cannot stop this one at once.
        abort = False
        fixButtons2(0)

        messageLabel.Text = "Getting SubDirectories .." ' put up a message
        availableFileList.Items.Clear()
        ' The root folder goes in first, so files directly under ixnonorFilesDir are searched as
        ' well as those in subfolders.
        directoryList.Items.Add(ixnonorFilesDir)
        getSubDirectories(ixnonorFilesDir, directoryList, messageLabel)

        Dim i As Integer 'looping file directories
        Dim j As Integer 'looping files
        For i = 0 To directoryList.Items.Count - 1
            ' The list is emptied for each folder so getFiles adds only that folder's files and
            ' nothing from the folder before.
            filesList.Clear()
            getFiles(directoryList.Items.Item(i), filesList)
            For j = 0 To filesList.Count - 1
                If abort Then
                    MsgBox("Search discontinued on request.")
                    GoTo 666
                End If
                ' Only the first occurrence of the root is removed, compared without regard to
                ' case, which makes the name relative to the root: with root "C:\Files\", the path
                ' "C:\files\a\b.doc" becomes "a\b.doc". This relative form is what the lookup on
                ' the next lines matches against.
                Dim fileFullName As String = Replace(filesList.Item(j).ToString, ixnonorFilesDir, "", 1, 1, CompareMethod.Text)
                ' Only names that includeFile accepts are looked up; the rest are skipped without
                ' any message.
                If includeFile(fileFullName) Then
                    ' OleDb binds parameters by position, so the single ? takes the one value
                    ' added on the next line whatever name that value is given.
                    daComms.SelectCommand = New OleDb.OleDbCommand("select docId from tIndex where fileFullName=?", con)
                    daComms.SelectCommand.Parameters.AddWithValue("@fileFillName", fileFullName)
                    dsComms = New DataSet
                    daComms.Fill(dsComms, "tIndex")
                    ' A file is listed only when no tIndex row has its relative name, so the list
                    ' ends up holding the files that are not yet indexed.
                    If dsComms.Tables("tIndex").Rows.Count <= 0 Then
                        availableFileList.Items.Add(fileFullName)
                        ' Option Strict Off lets the combo text convert to a number for this
                        ' comparison: with "100" the search stops as soon as the 100th file is
                        ' listed. Text that is not a number raises an error that goes to label
                        ' 888.
                        If availableFileList.Items.Count >= maxCombo2.Text Then
                            MsgBox("Max. reached.")
                            GoTo 666
                        End If
                    End If
                    dsComms.Dispose()
                    daComms.SelectCommand.Dispose()
                End If
            Next
            ' abort is checked again after each folder, which also covers folders that held no
            ' files and so never entered the inner loop.
            If abort Then
                MsgBox("Search discontinued on request.")
                GoTo 666
            End If
            messageLabel.Text = "Searching: " & directoryList.Items(i)
            ' The inner loop reads abort but does not yield, so this call is where a cancel click
            ' gets processed; a cancel therefore takes effect when the next folder's files are
            ' checked.
            System.Windows.Forms.Application.DoEvents()
        Next
666:
        ' Label 666 is the single exit for a normal finish, a cancel and the maximum being
        ' reached, so the controls are always unlocked and the count always shown on these paths.
        daComms.Dispose()
        messageLabel.Text = ""
        fixButtons2(1)
        MsgBox("Number of files not yet indexed=" & availableFileList.Items.Count)
        Exit Sub
888:
        
        fixButtons2(1)
        MsgBox(Me.Name & ":" & GetCurrentMethod.Name & "::" & Err.Description)
        
    End Sub
    '========================================================================================================
    Private Sub clearAButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        availableFileList.Items.Clear()
        MsgBox("Cleared ..")
    End Sub
	'=========================================================================================================
	Private Sub viewReplaceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewReplaceButton.Click
		
		' Items in availableFileList are plain relative name strings, not fileClassFileName
		' objects, so the selected item is passed straight to viewFile.
		If availableFileList.SelectedItems.Count < 1 Then
			MsgBox("No file Selected.")
		ElseIf availableFileList.SelectedItems.Count <> 1 Then 
			MsgBox("Please select 1 and only 1 from above.")
		Else 
			search.viewFile(CStr(availableFileList.SelectedItem))
		End If
		
	End Sub
	'==============================================================================================================
	Private Sub sortVFButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortVFButton.Click
		' The form is passed along with the list box that sortListObject reorders.
		sortListObject(Me, availableFileList)
	End Sub
	'================================================================================================================
	Private Sub sortInvalidButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sortInvalidButton.Click
		sortListObject(Me, invalidFiles)
	End Sub
	'==================================================================================================================
	Private Sub browseTButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles browseTButton.Click, browseSButton.Click
		
		Dim dscomms As DataSet
		Dim daComms As New OleDb.OleDbDataAdapter
		On Error GoTo 888
		' The dialog opens at the root so that chosen files normally lie inside it, which the root
		' removal below relies on.
		OpenFileDialog1.InitialDirectory = ixnonorFilesDir
		OpenFileDialog1.Multiselect = True
		If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
			Exit Sub
		Else 
			Dim theseFiles() As String = OpenFileDialog1.FileNames
			' One handler serves both browse buttons; the name of the button that raised the event
			' decides which list receives the files.
			Dim theseButton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
			Dim theseLists As System.Windows.Forms.ListBox
			If theseButton.Name = "browseTButton" Then 
				theseLists = validFilesT
			Else 
				theseLists = validFilesS
			End If
			
			Dim errList As String = ""
			Dim daRow As DataRow
			Dim i As Integer
			For i = 0 To UBound(theseFiles)
				' This is the default Replace: case-sensitive, and it removes every occurrence of
				' the root folder, not just the first one. Both are compared with backslashes.
				theseFiles(i) = Replace(Replace(theseFiles(i), IO.Path.DirectorySeparatorChar, "\"), Replace(ixnonorFilesDir, IO.Path.DirectorySeparatorChar, "\"), "")
				If includeFile(theseFiles(i)) Then 
					' A name whose exact text is already shown in the list is skipped, so browsing
					' the same file twice adds it only once.
					If theseLists.FindStringExact(theseFiles(i)) < 0 Then 
						dscomms = New DataSet
						daComms.SelectCommand = New OleDb.OleDbCommand("select * from tindex where fileFullName =?", con)
						daComms.SelectCommand.Parameters.AddWithValue("@fileFullName", theseFiles(i))
						daComms.Fill(dscomms, "tIndex")
						' Only files that already have a tIndex row are accepted, and the list
						' item is built from the whole row, so every item carries its record's
						' fields.
						If dscomms.Tables("tIndex").Rows.Count > 0 Then 
							daRow = dscomms.Tables("tIndex").Rows(0)
							theseLists.Items.Add(New fileClassFileName(daRow))
						Else 
							' Files with no tIndex row are collected into the same text as those
							' rejected by includeFile and are reported together after the loop.
							errList = errList & "  " & theseFiles(i)
						End If
						dscomms.Dispose()
						daComms.SelectCommand.Dispose()
					End If
				Else 
					errList = errList & "  " & theseFiles(i)
				End If
			Next 
			' One message lists every rejected name, each preceded by two spaces, instead of one
			' message per file.
			If Len(errList) > 0 Then 
				MsgBox("The following files are not accepted because " & "Either they are Not within the IxnonorFiles Directory Or within allowed scoped " & "Or because they are not yet imported: " & vbCrLf & errList)
			End If
		End If
		
		daComms.Dispose()
		Exit Sub
888:
		MsgBox(Me.Name & ":" & GetCurrentMethod.Name & "::" & Err.Description)
		
	End Sub
	'=================================================================================================================
	Private Sub removeVSButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeVSButton.Click
		
		' With nothing selected the loop below would do nothing, so the user is told instead.
		If validFilesS.SelectedItems.Count < 1 Then
			MsgBox("No files selected.")
			Exit Sub
		End If
		Do While validFilesS.SelectedItems.Count > 0
			' Removing the last selected index keeps the indices of the rest from shifting.
			validFilesS.Items.RemoveAt(validFilesS.SelectedIndices(validFilesS.SelectedIndices.Count - 1))
		Loop 
		
	End Sub
    '================================================================================================================================
    Private Sub clearVSButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearVSButton.Click
        validFilesS.Items.Clear()
        MsgBox("Cleared ..")
    End Sub

    '================================================================================================================================
    Private Sub retrieveVSButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveVSButton.Click
        ' folderForm is shown modally in mode 1; the list is refilled only after that dialog has
        ' been closed.
        folderForm.setMode(1)
        folderForm.ShowDialog()
        folderForm.Close()
        ' The list is cleared first, so the items copied from currentSelection replace its
        ' contents rather than being added to them.
        validFilesS.Items.Clear()
        Dim i As Integer
        For i = 0 To currentSelection.Items.Count - 1
            validFilesS.Items.Add(currentSelection.Items.Item(i))
        Next
    End Sub


    '=========================================================================================================
    Private Sub numVSButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numVSButton.Click
		MsgBox("Number of files:" & validFilesS.Items.Count)
	End Sub
	'==========================================================================================================
	Private Sub viewVSButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewVSButton.Click
		
		' Exactly one item must be selected, because the cast below takes SelectedItem as a single
		' fileClassFileName.
		If validFilesS.SelectedItems.Count <> 1 Then 
			MsgBox("Please select 1 and only 1 from above.")
		Else 
			' doc is the form-level field that copyOver also sets; the item must be a
			' fileClassFileName or the cast raises an error, and this handler has no error trap.
			doc = CType(validFilesS.SelectedItem, fileClassFileName)
            search.viewFile(doc.getFileFullName)
		End If
		
	End Sub
    '=========================================================================================================================================
    Private Sub viewVSACButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewVSACButton.Click
        'view the abstract controls for the selected file
        viewAC(validFilesS)
    End Sub
    '==========================================================================================================================================

    Private Sub removeIFButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeIFButton.Click
		
		' With nothing selected there is nothing to remove, so the user is told and the handler
		' returns early.
		If invalidList.SelectedItems.Count < 1 Then
			MsgBox("No files selected.")
			Exit Sub
		End If
		Do While invalidList.SelectedItems.Count > 0
			' The last selected index is removed each time so the indices of the remaining
			' selections do not shift.
			invalidList.Items.RemoveAt(invalidList.SelectedIndices(invalidList.SelectedIndices.Count - 1))
		Loop 
		
	End Sub
	'==============================================================================================================================================
	Private Sub numIFButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numIFButton.Click
		MsgBox("Number of files:" & invalidList.Items.Count)
	End Sub
	'==================================================================================================================================================
	Private Sub clearIFButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearIFButton.Click
		invalidList.Items.Clear()
		MsgBox("Cleared ..")
	End Sub
	'=======================================================================================================================================================
	Private Sub sort3Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sort3Button.Click
		sortListObject(Me, invalidList)
	End Sub

	'=============================================================================================
	Private Sub viewIFACButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewIFACButton.Click
		
		If invalidList.SelectedItems.Count < 1 Then
			MsgBox("No invalid Files above selected.")
		ElseIf invalidList.SelectedItems.Count > 1 Then 
			MsgBox("One selection at a time.")
		Else 
			' The selected item is handed to viewAbstractForm, which is shown modally and closed
			' once the user dismisses it.
			doc = CType(invalidList.SelectedItem, fileClassFileName)
			viewAbstractForm.setFileName(doc)
			viewAbstractForm.ShowDialog()
			viewAbstractForm.Close()
		End If
		
	End Sub
    '=================================================================================================
    Private Sub findInValidButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findInvalidButton2.Click
        ' The number passed picks which of the invalid-file searches findInvalids runs.
        findInvalids(2)
    End Sub
    '==================================================================================================
	Private Sub findVFButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findVFButton4.Click
		
        Dim daComms As New OleDb.OleDbDataAdapter
		On Error GoTo 888
		messageLabel.Visible = True
		fixButtons4(0)
		abort = False
		' Only records whose abstractUpdated and classifiedDate are both 0 are read, meaning
		' neither stamp has been set yet; copyOver sets these stamps when updateCheck is ticked,
		' so records it updated are no longer found here.
		daComms.SelectCommand = New OleDb.OleDbCommand("select * from tIndex where abstractUpdated=0 and classifiedDate =0 ", con)
		' The reader runs directly on con, so con must already be open; it keeps the connection
		' busy until it is closed after label 666.
		Dim daReader As OleDb.OleDbDataReader = daComms.SelectCommand.ExecuteReader
        Dim i As Integer = 0
        Do While daReader.Read
            ' Stored names are relative to ixnonorFilesDir, so the root is prefixed before
            ' checking the disk. Records whose file is gone are skipped.
            If File.Exists(ixnonorFilesDir & daReader.Item("fileFullName")) Then
                If (includeFile(daReader.Item("fileFullName"))) Then
                    ' add to list if not there yet
                    If validFilesT.FindStringExact(daReader.Item("fileFullName")) < 0 Then
                        ' The item is built from the reader's current row, so it must be made
                        ' before the next Read moves the reader on.
                        validFilesT.Items.Add(New fileClassFileName(daReader))
                        ' As in getVFButton2, the combo text is converted to a number; with "50"
                        ' the loop stops once 50 items are listed.
                        If validFilesT.Items.Count >= maxCombo4.Text Then
                            MsgBox("Max. reached.")
                            Exit Do
                        End If
                    End If
                End If
            End If

            i = i + 1
            ' Every record read is counted, including those skipped, and every 500 records the
            ' cancel flag is checked and the label refreshed: after 1500 reads it shows "Searching
            ' ..1500".
            If i Mod 500 = 0 Then
                If abort Then
                    MsgBox("Search discontinued.")
                    Exit Do
                End If
                messageLabel.Text = "Searching .." & i
                System.Windows.Forms.Application.DoEvents()
            End If
        Loop
666:
        ' abort is cleared on every path out of the loop so the next search does not stop at once.
        abort = False
        messageLabel.Text = "" 'blank out the message
        daReader.Close()
        daReader = Nothing
        daComms.Dispose()
        fixButtons4(1)
        ' The count checked is the whole list, so items left from an earlier search also prevent
        ' this message.
        If validFilesT.Items.Count = 0 Then MsgBox("No files found")
        Exit Sub
888:
        
        fixButtons4(1)
        MsgBox(Me.Name & ":" & GetCurrentMethod.Name & "::" & Err.Description)
        
    End Sub
    '===========================================================================================================================================================================
    Private Sub sort3bButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sort3bButton.Click
        sortListObject(Me, validFilesS)
    End Sub
    '=================================================================================================================
    Private Sub sort4Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sort4Button.Click
        sortListObject(Me, validFilesT)
    End Sub

    '=================================================================================================================
    Private Sub numVTButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numVTButton.Click
        MsgBox("Number of files: " & validFilesT.Items.Count)
    End Sub
    '================================================================================================================
    Private Sub viewValidButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewValidButton.Click

        ' Shows the abstract form for the single item selected in validFilesT.
        viewAC(validFilesT)
    End Sub

    '================================================================================================
    Private Sub clearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearButton.Click
        validFilesT.Items.Clear()
        MsgBox("Cleared ..")
    End Sub

    '================================================================================================
    Private Sub viewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewButton.Click
        ' Exactly one target must be selected because SelectedItem is cast to a single
        ' fileClassFileName.
        If validFilesT.SelectedItems.Count <> 1 Then
            MsgBox("Please select 1 and only 1 from above.")
        Else
            doc = CType(validFilesT.SelectedItem, fileClassFileName)
            search.viewFile(doc.getFileFullName())
        End If
    End Sub
    '=================================================================================================================================
    Private Sub removeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeButton.Click
        If validFilesT.SelectedItems.Count < 1 Then
            MsgBox("No file selected.")
            Exit Sub
        End If
        Do While validFilesT.SelectedItems.Count > 0
            ' The highest selected index is removed first so the indices still selected stay
            ' valid.
            validFilesT.Items.RemoveAt(validFilesT.SelectedIndices(validFilesT.SelectedIndices.Count - 1))
        Loop

    End Sub
    '=================================================================================================================
    Private Sub loadCurrentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadCurrentButton.Click
        ' The same dialog as retrieveVSButton, but the items copied from currentSelection replace
        ' the targets in validFilesT.
        folderForm.setMode(1)
        folderForm.ShowDialog()
        folderForm.Close()
        validFilesT.Items.Clear()
        Dim i As Integer
        For i = 0 To currentSelection.Items.Count - 1
            validFilesT.Items.Add(currentSelection.Items.Item(i))
        Next
    End Sub
    '==========================================================================================================================================================================
    Private Sub copyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This handler has no Handles clause; copyButton's Click is handled by copyVSButton_Click
        ' below, which picks the source list from the selected tab.
        copyOver(2)
    End Sub
    '=========================================================================================================================================================================
    Private Sub copyVSButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyButton.Click
        ' Tab 0 copies from invalidList (source 1) and any other tab copies from validFilesS
        ' (source 2).
        If CopyTabControl.SelectedIndex = 0 Then
            copyOver(1)
        Else
            copyOver(2)
        End If
    End Sub
    '===========================================================================================================================================================

    Private Sub copyOver(ByVal source As Integer)
        ' Copies fields from the selected source items into the tIndex records of the selected
        ' targets in validFilesT, reading both rows by docId, changing the target row in memory
        ' and writing it back through a command builder. manyCombo picks the pairing: index 0
        ' sends one source to every target, and index 1 pairs the sources and targets by selection
        ' position.
        Dim daComms As New OleDb.OleDbDataAdapter
        On Error GoTo 888
        Dim Listz As System.Windows.Forms.ListBox
        If source = 2 Then 'copy from validFilesS
            Listz = validFilesS
        Else 'from InvalidList
            Listz = invalidList
        End If
        ' Both sides need a selection; Or evaluates both counts, which is harmless here since
        ' neither has side effects.
        If validFilesT.SelectedItems.Count < 1 Or Listz.SelectedItems.Count < 1 Then
            MsgBox("You need to select on both sides to copy over.")
            Exit Sub
        End If
        ' In one-to-many mode a single source is applied to every selected target, so several
        ' sources would be ambiguous.
        If Listz.SelectedItems.Count > 1 And manyCombo.SelectedIndex = 0 Then
            MsgBox("For '1 to Many', You can only select 1 source file Name (valid or invalid) on the left.")
            Exit Sub
        End If
        If manyCombo.SelectedIndex = 1 Then
            ' In many-to-many mode the counts must match because the i-th source is paired with
            ' the i-th target: sources A, B and targets X, Y give A to X and B to Y.
            If Listz.SelectedItems.Count <> validFilesT.SelectedItems.Count Then
                MsgBox("For 'Many to Many', the number of files selected on the Source" & " need to match and that of the Target.")
                Exit Sub
            End If
        End If
        Dim i As Integer
        For i = 0 To validFilesT.SelectedItems.Count - 1
            'get the source file - the current selection
            If manyCombo.SelectedIndex = 0 Then 'same  Selection for each target
                doc = CType(Listz.SelectedItems.Item(0), fileClassFileName)
            Else
                doc = CType(Listz.SelectedItems.Item(i), fileClassFileName)
            End If
            Dim dsComms As New DataSet 'get the required fields from table tIndex for the doc
            daComms.SelectCommand = New OleDb.OleDbCommand("select * from tindex where docId = " & doc.getDocId, con)
            daComms.Fill(dsComms, "tIndex")
            ' Row 0 is read before the count test below, so a source docId with no row raises an
            ' error that jumps to label 888 instead of being skipped.
            Dim daRow As DataRow = dsComms.Tables("tIndex").Rows(0)
            'retrieve the target file
            doc2 = CType(validFilesT.SelectedItems.Item(i), fileClassFileName)
            daComms.SelectCommand = New OleDb.OleDbCommand("select * from tindex where docId = " & doc2.getDocId, con)
            Dim dsComms2 As New DataSet
            daComms.Fill(dsComms2, "tIndex")
            ' The command builder makes its update command from the adapter's current
            ' SelectCommand, which at this point is the target query, so the Update call below
            ' writes to the target row.
            Dim dbtable As New OleDb.OleDbCommandBuilder(daComms)
            If dsComms.Tables("tIndex").Rows.Count > 0 And dsComms2.Tables("tIndex").Rows.Count > 0 Then
                Dim daRow2 As DataRow = dsComms2.Tables("tIndex").Rows(0)
                Dim answer As Integer
                ' Choosing No leaves the whole method: targets already done in earlier passes stay
                ' changed, and the selected items are not removed from either list.
                If doc2.getFileFullName = doc.getFileFullName Then
                    answer = MsgBox("Souce and Target the same. Continue (Y/N)?", _
                    MsgBoxStyle.YesNo)
                    If answer = vbNo Then Exit Sub
                End If
                If abstractCheck.Checked Then
                    If abstractCombo.SelectedIndex = 0 Then
                        ' Replace mode: the target's abstract is overwritten with the source's
                        ' abstract.
                        daRow2.Item("abstract") = daRow.Item("abstract")
                    Else 'append
                        ' Appending joins the existing target text and the source text with a
                        ' line break.
                        daRow2.Item("abstract") = daRow2.Item("abstract") & Chr(13) & Chr(10) & daRow.Item("abstract")
                    End If
                    If updateCheck.Checked Then
                        ' The stamp is stored as a number made from datetimeObject's string; once
                        ' set, the record no longer matches the zero tests in findVFButton4.
                        daRow2.Item("abstractUpdated") = CDbl(datetimeObject.getDateTimeString)
                    End If
                End If
                If ClassifierCheck.Checked Then
                    Dim j As Integer
                    Dim theField As String
                    ' Index 0 of tables is skipped; for each later index the column named by
                    ' tableValues(j) is copied from source to target, so each classifier column is
                    ' overwritten in full.
                    For j = 1 To tables.Count - 1
                        theField = tableValues(j).getFieldName
                        daRow2.Item(theField) = daRow.Item(theField)
                    Next
                    If updateCheck.Checked Then
                        daRow2.Item("classifiedDate") = CDbl(datetimeObject.getDateTimeString)
                    End If
                End If
                ' Only the changed target row is written back, through the update command the
                ' command builder produced.
                daComms.Update(dsComms2, "tIndex")
            End If
            dsComms.Dispose()
            daComms.SelectCommand.Dispose()
            dbtable.Dispose()
            dsComms2.Dispose()
        Next
        ' Removal runs only after every pair has been copied, because the loop above reads the
        ' selections by position.
        If removeSCheck.Checked Then 'take off from source list
            ' Removing the last selected index each time keeps the remaining indices from shifting.
            Do While Listz.SelectedItems.Count > 0
                Listz.Items.RemoveAt(Listz.SelectedIndices(Listz.SelectedIndices.Count - 1))
            Loop
        End If
        If removeTCheck.Checked Then 'take off from target list
            ' The highest selected index is removed first so that the remaining selected indices
            ' stay valid.
            Do While validFilesT.SelectedItems.Count > 0
                validFilesT.Items.RemoveAt(validFilesT.SelectedIndices(validFilesT.SelectedIndices.Count - 1))
            Loop
        End If
        daComms.Dispose()
        ' Selections are cleared so that a second click cannot copy onto the same pairs again.
        Listz.SelectedIndex = -1
        validFilesT.SelectedIndex = -1
        MsgBox(".. Finished.")
        Exit Sub
888:
        
        MsgBox(Me.Name & ":" & GetCurrentMethod.Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Shows viewAbstractForm modally for the single selected item of the given list; this local
    ''' doc hides the form-level field of the same name, so that field is left unchanged.
    ''' </summary>
    Private Sub viewAC(ByRef listx As ListBox)
        'view absract control
        If listx.SelectedItems.Count < 1 Then
            MsgBox("No Files above selected.")
        ElseIf listx.SelectedItems.Count > 1 Then
            MsgBox("One selection at a time.")
        Else
            Dim doc As fileClassFileName = CType(listx.SelectedItem, fileClassFileName)
            viewAbstractForm.setFileName(doc)
            viewAbstractForm.ShowDialog()
            viewAbstractForm.Close()
        End If
    End Sub

    '==============================================================================================================================================

    Private Sub fixButtons1(ByVal mode As Integer)
        'mode=0 started
        If mode = 0 Then
            ' Mode 0 locks the controls that could start or disturb a search and enables only the
            ' cancel button; any other mode unlocks them and clears abort.
            cancelButton1.Enabled = True
            suppressMenu()
            findInvalidButton.Enabled = False
            Panel1.Enabled = False
            maxCombo1.Enabled = False
            invalidOptionCombo.Enabled = False
            proceedButton.Enabled = False
            exitButton.Enabled = False
            sortVFButton.Enabled = False
            getVFButton2.Enabled = False
            viewReplaceButton.Enabled = False
            TabControl1.TabPages.Item(1).Enabled = False
        Else
            cancelButton1.Enabled = False
            unSuppressMenu()
            findInvalidButton.Enabled = True
            Panel1.Enabled = True
            maxCombo1.Enabled = True
            invalidOptionCombo.Enabled = True
            proceedButton.Enabled = True
            exitButton.Enabled = True
            sortVFButton.Enabled = True
            getVFButton2.Enabled = True
            viewReplaceButton.Enabled = True
            TabControl1.TabPages.Item(1).Enabled = True
            abort = False
        End If
    End Sub
    '==================================================================================================================================================

    Private Sub fixButtons2(ByVal mode As Integer)
        'mode=0 started
        If mode = 0 Then
            ' Mode 0 locks the controls while getVFButton2 searches; any other value unlocks them
            ' and clears abort, which leaves the next search free to start.
            cancelButton2.Enabled = True
            suppressMenu()
            findInValidButton.Enabled = False
            Panel1.Enabled = False
            maxCombo1.Enabled = False
            invalidOptionCombo.Enabled = False
            proceedButton.Enabled = False
            exitButton.Enabled = False
            sortVFButton.Enabled = False
            getVFButton2.Enabled = False
            viewReplaceButton.Enabled = False
            TabControl1.TabPages.Item(1).Enabled = False
            ' VB names ignore case, so findInValidButton and findInvalidButton refer to the same
            ' control, which is set twice.
            findInvalidButton.Enabled = False
        Else
            cancelButton2.Enabled = False
            unSuppressMenu()
            findInvalidButton.Enabled = True
            Panel1.Enabled = True
            maxCombo1.Enabled = True
            invalidOptionCombo.Enabled = True
            proceedButton.Enabled = True
            exitButton.Enabled = True
            sortVFButton.Enabled = True
            getVFButton2.Enabled = True
            viewReplaceButton.Enabled = True
            TabControl1.TabPages.Item(1).Enabled = True
            findInvalidButton.Enabled = True
            abort = False
        End If
    End Sub


    '===========================================================================================================================================================================

    '================================================================================================================================================================================
    Private Sub fixButtons3(ByVal mode As Integer)
        'mode=0 started
        If mode = 0 Then
            ' Unlike the other fixButtons routines, mode 0 here also puts a searching message in
            ' the label.
            Me.messageLabel.Text = "Searching ... "
            cancelButton3.Enabled = True
            suppressMenu()
            TabControl1.TabPages(0).Enabled = False
            Panel3.Enabled = False
            findInvalidButton2.Enabled = False

            Panel2.Enabled = False
            CopyTabControl.TabPages(1).Enabled = False
            copyButton.Enabled = False
            maxCombo3.Enabled = False
            maxCombo4.Enabled = False
        Else
            cancelButton3.Enabled = False
            unSuppressMenu()
            TabControl1.TabPages(0).Enabled = True
            Panel3.Enabled = True
            findInvalidButton2.Enabled = True

            Panel2.Enabled = True
            CopyTabControl.TabPages(1).Enabled = True
            copyButton.Enabled = True
            maxCombo3.Enabled = True
            maxCombo4.Enabled = True
            abort = False
        End If
    End Sub
    '========================================================================================================================================================================
    Private Sub fixButtons4(ByVal mode As Integer)
        'mode=0 started
        If mode = 0 Then
            ' Mode 0 locks the target-side search controls and the copy controls while
            ' findVFButton4 reads tIndex; any other value unlocks them and clears abort.
            cancelButton4.Enabled = True
            suppressMenu()
            TabControl1.TabPages(0).Enabled = False
            Panel4.Enabled = False
            findVFButton4.Enabled = False
            findInvalidButton2.Enabled = False

            Panel2.Enabled = False
            CopyTabControl.TabPages(1).Enabled = False
            copyButton.Enabled = False
            maxCombo3.Enabled = False
            maxCombo4.Enabled = False
        Else
            cancelButton4.Enabled = False
            unSuppressMenu()
            TabControl1.TabPages(0).Enabled = True
            Panel4.Enabled = True
            findVFButton4.Enabled = True
            findInvalidButton2.Enabled = True

            Panel2.Enabled = True
            CopyTabControl.TabPages(1).Enabled = True
            copyButton.Enabled = True
            maxCombo3.Enabled = True
            maxCombo4.Enabled = True
            abort = False
        End If
    End Sub
    '==============================================================================================================================================================================
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        ' The form is closed first and the main menu is shown after it through topForm.
        Me.Close()
        topForm.showMainMenuForm()
    End Sub
End Class
