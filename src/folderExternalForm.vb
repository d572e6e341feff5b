Imports System.Data.OleDb
Public Class folderExternalForm
	'pre	Form for management of selections of External filenames.
	'post	Public class. Any folders for external file names might be accesed from
	'		here and any other form in the application.
	'inv	when saved{document is loaded}
	'post3	in any form but seeExternalform isthe same, maybe {not seeExternalform.currentFile} 
	'		one selection folder is public, initial value: "All files" {default}, 
	'post4	Row in DB table assigned to the selection folder containst document names for 
	'		selected Box_Folder
	'post5	Has a pointer to the folder list table for this User, in the mdb
	Private Structure folderType
		'pre	table in mdb_
		'pre2	has only one row ( tBox_folder -six fields-) for each external file selection folders
		'		visible{ only one "open" in any time}
		Dim folderName As String
		Dim folderId As Integer
	End Structure
	Private mode As Integer
	Private callPoint, folderId As Integer
	Private currentSelection2 As String
	Private da As New OleDbDataAdapter
	Private dr As OleDbDataReader
	Private folders() As folderType
	Public Sub New()
		InitializeComponent()
	End Sub
	Private Sub folderExternalForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'pre	forLoad form (form_Load)
		'post1	resized if necessary
		'post2	initializes colors

		previousZoomSize = 1.0
		' previousZoomSize is forced to 1.0, so the form is resized whenever currentZoomSize is
		' not 1.0.
		If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)
		Me.BackColor = Color.FromArgb(ixnonorColors(0))

		modeLabel.BackColor = Color.FromArgb(ixnonorColors(7))
		updatelist()

		ToolTip1.ShowAlways = True
		ToolTip1.AutoPopDelay = 10000
		ToolTip1.SetToolTip(Me.updateButton, "Update fileName validity. File movements may caused previous selected names invalid.")
		ToolTip1.SetToolTip(Me.saveButton, "Save FileNames to a selection.")
		ToolTip1.SetToolTip(Me.retrieveButton, "Retrieve FileNames from a selection or Rename a selection.")
		ToolTip1.SetToolTip(Me.save2Button, "Save selected FileNames in a selection folder.")
		ToolTip1.SetToolTip(Me.deleteButton, "Delete a Selection.")
	End Sub
	Private Sub updatelist()
		' pre	 Loads selections names for external file name in the listBox and let the
		'		 original selection as selected/shown
		' pre2	conector to database opened.
		' post	list box containst all the previous saved external file names.
		'		 Original selection is selected/shown if any
		' post2 foldersId from tExternalSelection table in Box_Folder.mdb is in same order 
		'		as items in folderList-ListBox
		On Error GoTo 888
		folderList.Items.Clear()
		Dim ds As New DataSet
		' The sort by folderName sets the order shared by folders and folderList.
		da.SelectCommand = New OleDbCommand("select * from tExternalSelection where userId = " & userId & " order by folderName ", con)
		da.Fill(ds, "tExternalSelection")
		' With zero rows this becomes ReDim(-1), an empty array. folders is filled in the same
		' loop as folderList, so index j in both refers to the same row. Every lookup by
		' SelectedIndex depends on that.
		ReDim Me.folders(ds.Tables("tExternalSelection").Rows.Count - 1)
		Dim I As Integer = 0
		For Each dr As Object In ds.Tables("tExternalSelection").Rows
			Me.folders(I).folderName = dr("folderName")
			Me.folders(I).folderId = dr("folderId")
			folderList.Items.Add(dr("folderName"))
			I += 1
		Next dr
		ds.Dispose()
		da.SelectCommand.Dispose()

		' Search mode starts with nothing selected. Save mode selects the current
		' externalFolderName.
		If mode = 1 Then
			'changes attitude of this form in order for search or save use have a similar form. In
			'the first case is different names, in second when is the same form.
			'here the call comes from search, so the list is shown with no text in selected.text.
			folderList.SelectedIndex = -1
			existingFolderText.Text = ""
		Else
			'here call from save, so list is showing and current selection-to save- is toggled 
			'into selction-list
			'Jan6
			Dim j As Integer
			For j = 0 To folderList.Items.Count - 1
				' The match is case-insensitive, so the saved or renamed name is selected again
				' after each reload.
				If UCase(folderList.Items(j)) = UCase(externalFolderName) Then
					folderList.SetSelected(j, True)
				End If
			Next

			'Jul20
			existingFolderText.Text = folderList.SelectedItem
		End If
		newFolderText.Text = "" 'April23
		Exit Sub
888:
		' Any error in the method jumps here, shows the message and leaves. Steps already done,
		' such as cleared lists or executed commands, are not undone.
		MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
	End Sub
	Public Sub setMode(ByVal _mode As Integer, ByVal _callPoint As Integer)
		' pre	form called
		' pre2	mode 1: search, 0 save
		' post	calling	form identifier as callPoint. 0=searchExternalFiles 1=saveExternalFiles

		mode = _mode
		' callPoint selects the target list: 0 uses searchMyComputerForm.candFiles, otherwise
		' seeExternalForm.currentFiles.
		callPoint = _callPoint
		' saveButton and retrieveButton share one position. Each mode shows exactly one of them.
		If mode = 1 Then
			save2Button.Visible = False
			CheckBox2.Visible = False
			existingFolderText.Enabled = False 'Jul20
			modeLabel.Text = "Retrieving selections"
			saveButton.Visible = False
			retrieveButton.Visible = True
			renameButton.Visible = True
		Else
			save2Button.Visible = True
			CheckBox2.Visible = True
			existingFolderText.Enabled = True 'Jul20
			modeLabel.Text = "Save selections"
			saveButton.Visible = True
			retrieveButton.Visible = False
			renameButton.Visible = False
		End If
		' Reloading here applies the selection rule for the new mode. Load also reloads once mode
		' is set.
		updatelist()
	End Sub
	Private Sub renameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles renameButton.Click
		' pre	selected a selection from selection list
		' on	click renameButton
		' post	selection name modified, or not modified due to no new selection name entered or
		'		selection name previouly used
		' pre2	DB tExternalSelection table has a row for each selection
		On Error GoTo 888
		' folders(SelectedIndex) below needs an index of 0 or more.
		If folderList.SelectedIndex < 0 Then
			MsgBox("No Selection folder selected.")
			Exit Sub
		End If
		newFolderText.Text = Trim(newFolderText.Text)
		If Len(newFolderText.Text) = 0 Then
			MsgBox("No new Selection folder Name entered")
			Exit Sub
		End If
		Dim fpalla As Boolean = False
		Dim K As Integer
		For K = 0 To folderList.Items.Count - 1
			' The selected folder is included here, so a rename that changes only letter case is
			' rejected as a duplicate.
			If UCase(newFolderText.Text) = UCase(folderList.Items(K).ToString) Then
				MsgBox("Selection Folder name already exists")
				fpalla = True
				Exit Sub
			End If
		Next
		folderId = folders(folderList.SelectedIndex).folderId
		Dim cmd As New OleDbCommand("update tExternalSelection set folderName=? where folderId=" & folderId, con)
		cmd.Parameters.AddWithValue("@folderName", newFolderText.Text)
		cmd.ExecuteNonQuery()
		' externalFolderName is set before updatelist so the renamed entry is selected again.
		externalFolderName = newFolderText.Text
		cmd.Dispose()
		updatelist()
		Exit Sub
888:
		MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
	End Sub
	Private Sub retrieveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles retrieveButton.Click
		' pre	there is a selection name in selected selection name
		' pre2	Datase is connected
		'		selection name is the ListBox items' with index = folderList-selected index
		' post	selected selection is transfered to candFiles listBox if is external from caller 0
		'		or becomes the selection from seeExternalForm, Public, is so, when called from 1. 
		'		if selectionName is empty do nothing.
		On Error GoTo 888

		Dim Answer, NEnc, online As Integer
		existingFolderText.Text = Trim(existingFolderText.Text)
		If Len(existingFolderText.Text) = 0 Then
			MsgBox("No Selection folder selected")
			Exit Sub
		End If
		'folderId os the Id of the selected selection item.
		folderId = folders(folderList.SelectedIndex).folderId

		If callPoint = 0 Then
			'caller is search
			If searchMyComputerForm.candFiles.Items.Count > 0 Then
				Answer = MsgBox("Do you want to merge with current selection ? ", MsgBoxStyle.YesNo)
				' No clears the target list first. Yes keeps it, and retrieved paths are added
				' after the existing ones.
				If Answer = MsgBoxResult.No Then searchMyComputerForm.candFiles.Items.Clear()
			End If
		ElseIf callPoint = 1 Then
			If seeExternalForm.currentFiles.Items.Count > 0 Then
				Answer = MsgBox("Do you want to merge with current selection ? ", MsgBoxStyle.YesNo)
				If Answer = MsgBoxResult.No Then seeExternalForm.currentFiles.Items.Clear()
			End If
		End If

		da.SelectCommand = New OleDbCommand("select * from tExternalSelection where userId = " & userId & " and folderId = " & folderId, con)
		dr = da.SelectCommand.ExecuteReader
		If dr.HasRows Then
			dr.Read()
			If Not IsDBNull(dr("selection")) Then
				' Stored selections are one string with the paths joined by Chr(30), e.g.
				' "C:\a.txt" & Chr(30) & "D:\b.doc". Blank pieces are skipped below.
				Dim subStr() As String = Split(dr("selection"), Chr(30))
				Dim i As Integer
				For i = 0 To UBound(subStr)
					If Len(Trim(subStr(i))) > 0 Then
						' Missing files are only counted, not removed from the saved row. Update
						' Selection removes them.
						If IO.File.Exists(subStr(i)) Then
							If callPoint = 0 Then
								' FindStringExact ignores case, so a path already listed in any
								' letter case is not added twice.
								If searchMyComputerForm.candFiles.FindStringExact(subStr(i)) < 0 Then
									searchMyComputerForm.candFiles.Items.Add(subStr(i))
									NEnc = NEnc + 1
								End If
							Else
								If seeExternalForm.currentFiles.FindStringExact(subStr(i)) < 0 Then
									seeExternalForm.currentFiles.Items.Add(subStr(i))
									NEnc = NEnc + 1
								End If
							End If
						Else
							online = online + 1
						End If
					End If
				Next
				' The retrieved name becomes the current one, and a later save-mode list
				' preselects it.
				externalFolderName = dr("folderName") 'April19

				dr.Close()
				existingFolderText.Text = ""
				MsgBox("Number of additional files retreived: " & NEnc & Chr(13) & Chr(10) & "Number of files not found: " & online)
			End If
		Else
			MsgBox(" No files Retrived ..")
		End If

		dr.Close()
		da.SelectCommand.Dispose()
		dr = Nothing
		' CheckBox1 sits between Save and Retrieve, and only one of those is visible. It closes
		' the form after either one succeeds.
		If CheckBox1.Checked Then exitButton_Click(sender, e)
		Exit Sub
888:
		If dr IsNot Nothing Then dr.Close()
		MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
	End Sub
	Private Sub saveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveButton.Click
		' pre	have selection folder name for an slection.
		' pre2	have such name also selected in the list.
		' pre3 means an intention to save the selection in such folder name, with same name.
		' post	no change. If no selection, warning : no external files retrieved.
		' post2	a selection, the cvurrent one distmis to selection folder.	
		On Error GoTo 888
		existingFolderText.Text = Trim(existingFolderText.Text)
		' The index must be checked before folders is read below.
		If folderList.SelectedIndex < 0 Then
			MsgBox("No Selection folder selected.")
			Exit Sub
		End If
		If Len(existingFolderText.Text) = 0 Then
			MsgBox("No Folder name selected.")
			Exit Sub
		End If
		folderId = folders(folderList.SelectedIndex).folderId

		Dim fpalla As Boolean = False
		Dim K As Integer = 0
		' The selected folder itself is skipped, so Save may keep its name or change only its
		' case. Only a clash with another folder is rejected.
		Do While Not fpalla And K <= folderList.Items.Count - 1
			If Not K = folderList.SelectedIndex Then
				If UCase(existingFolderText.Text) = UCase(folderList.Items(K).ToString) Then
					MsgBox("Selection Folder name already exists")
					fpalla = True
					Exit Sub
				End If
			End If
			K = K + 1
		Loop

		'JUl20
		folderId = folders(folderList.SelectedIndex).folderId
		currentSelection2 = ""

		If callPoint = 0 Then
			'called from searchExternalForm
			If evaluation And searchMyComputerForm.candFiles.Items.Count > maxRecord Then
				MsgBox("Sorry, Evaluation Copy has a limit of " & maxRecord & " file names only.")
				Exit Sub
			End If
			For K = 0 To searchMyComputerForm.candFiles.Items.Count - 1
				' The separator goes only between items. An empty list is saved as "".
				If Len(currentSelection2) > 0 Then currentSelection2 &= Chr(30)
				currentSelection2 &= searchMyComputerForm.candFiles.Items(K)
			Next
		Else
			'called from seeExternalForm
			If evaluation And seeExternalForm.currentFiles.Items.Count > maxRecord Then
				MsgBox("Sorry, Evaluation Copy has a limit of " & maxRecord & " file names only.")
				Exit Sub
			End If
			For K = 0 To seeExternalForm.currentFiles.Items.Count - 1
				If Len(currentSelection2) > 0 Then currentSelection2 &= Chr(30)
				currentSelection2 &= seeExternalForm.currentFiles.Items(K)
			Next
		End If
		Dim cmd As OleDbCommand
		' Name and paths are written together, so Save also renames the selected folder to the
		' text in existingFolderText.
		cmd = New OleDbCommand("update tExternalSelection set folderName=?, selection=? where  userId = " & userId & " and folderId = " & folderId, con)
		cmd.Parameters.AddWithValue("@folderName", existingFolderText.Text)
		cmd.Parameters.AddWithValue("@selection", currentSelection2)
		cmd.ExecuteNonQuery()
		' Set before updatelist so the saved name stays selected after the reload.
		externalFolderName = existingFolderText.Text
		cmd.Dispose()
		updatelist()
		MsgBox("Selection Folder Saved")
		If CheckBox1.Checked Then exitButton_Click(sender, e)
		Exit Sub
888:
		MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
	End Sub
	Private Sub folderList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles folderList.Click
		' pre	a selection name item selected in the list
		' post	selection name copied to text area, at addres existingFolderText with no modification
		existingFolderText.Text = folderList.SelectedItem
	End Sub
	Private Sub save2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save2Button.Click
		' pre	no selects names in text area {newFolderText.Text address}.
		' post	a new selection with no matching {with} any previous key selection name.
		'		Current selection always added to this new selection.
		On Error GoTo 888
		newFolderText.Text = Trim(newFolderText.Text)
		If Len(newFolderText.Text) = 0 Then
			MsgBox("No new Selection folder Name entered")
			Exit Sub
		End If
		Dim fpalla As Boolean = False
		Dim K As Integer = 0
		Do While Not fpalla And K <= folderList.Items.Count - 1
			If UCase(newFolderText.Text) = UCase(folderList.Items(K).ToString) Then
				MsgBox("Selection Folder name already exists")
				fpalla = True
				Exit Sub
			End If
			K = K + 1
		Loop

		If callPoint = 0 Then
			'called from searchExternalForm
			If evaluation And searchMyComputerForm.candFiles.Items.Count > maxRecord Then
				MsgBox("Sorry, Evaluation Copy has a limit of " & maxRecord & " file names only.")
				Exit Sub
			End If
			currentSelection2 = ""
			For K = 0 To searchMyComputerForm.candFiles.Items.Count - 1
				If Len(currentSelection2) > 0 Then currentSelection2 &= Chr(30)
				currentSelection2 &= searchMyComputerForm.candFiles.Items(K)
			Next
		Else
			'called from seeExternalForm
			If evaluation And seeExternalForm.currentFiles.Items.Count > maxRecord Then
				MsgBox("Sorry, Evaluation Copy has a limit of " & maxRecord & " file names only.")
				Exit Sub
			End If

			currentSelection2 = ""
			For K = 0 To seeExternalForm.currentFiles.Items.Count - 1
				If Len(currentSelection2) > 0 Then currentSelection2 &= Chr(30)
				currentSelection2 &= seeExternalForm.currentFiles.Items(K)
			Next
		End If

		'have to add this selection files to current external selection or Box_folder folder selection
		Dim cmd As OleDbCommand
		Dim ok As Boolean = False

		' This reads the folderIds of every user, not just the current one, in ascending order.
		da.SelectCommand = New OleDbCommand("select folderId from tExternalSelection order by folderId ", con)
		dr = da.SelectCommand.ExecuteReader

		Dim nextFolderId As Integer = getNextId(dr, 1)
		' folderId is chosen here rather than by the database, so the new row takes the id
		' returned by getNextId.
		cmd = New OleDbCommand("insert into tExternalSelection (folderName, selection, userId, folderId) Values (?, ?," & userId & "," & nextFolderId & ")", con)
		cmd.Parameters.AddWithValue("@folderName", newFolderText.Text)
		cmd.Parameters.AddWithValue("@selection", currentSelection2)
		cmd.ExecuteNonQuery()
		' Set before updatelist so the new name is selected after the reload.
		externalFolderName = newFolderText.Text
		dr.Close()
		dr = Nothing
		cmd.Dispose()
		da.SelectCommand.Dispose()
		updatelist()
		MsgBox("New Selection Folder Saved.")
		' CheckBox2 applies only to Save As and is hidden in search mode.
		If CheckBox2.Checked Then exitButton_Click(sender, e)
		Exit Sub
888:
		MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
	End Sub
	Private Sub deleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteButton.Click
		' pre	selection names (folders) situated in external file names table (tExternalSelection)
		' post	selected selection name for this user Deleted from from tBox_folders table,
		'		but not from disk.
		On Error GoTo 888
		If folderList.SelectedIndex < 0 Then
			MsgBox("No Selection folder selected.")
			Exit Sub
		End If
		folderId = folders(folderList.SelectedIndex).folderId
		' folderId 1 is the default selection and is never deleted.
		If folderId = 1 Then
			MsgBox("Default Selection folder cannot be deleted")
			Exit Sub
		End If
		passwordText.Text = Trim(passwordText.Text)
		' The word is trimmed and compared case-insensitively, so " Sure " is accepted.
		If UCase(passwordText.Text) <> "SURE" Then
			MsgBox("Wrong password. Password is: sure")
			Exit Sub
		End If

		' Only the row is removed. The files named in it stay on disk.
		Dim cmd As New OleDbCommand("Delete from tExternalSelection where userId=" & userId & " and folderId=" & folderId, con)
		cmd.ExecuteNonQuery()
		cmd = Nothing
		'Dec14
		updatelist()
		MsgBox("Selection Folder deleted ")
		Exit Sub
888:
		MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
	End Sub
	Private Sub updateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updateButton.Click
		'pre	there are selection names in the table tExternalSelection
		'post	every valid selection name in table remint in same selection name
		'		Any invalid selectin name is removed from the table
		' post2	Whatever can sort out, a number of file names removed or 0 removed is shown
		' inv	iF a selection name is valid after reading, it will be Valid if written
		' 		since files remint in their original selection foldrs.
		Dim NREM As Integer = 0
		On Error GoTo 888
		Dim ds As New DataSet
		da.SelectCommand = New OleDbCommand("select * from tExternalSelection where userId = " & userId, con)
		ds = New DataSet
		da.Fill(ds, "tExternalSelection")
		' The builder derives the UPDATE that da.Update uses from this adapter's SelectCommand.
		' This needs a key column in the selected rows.
		Dim cmb As New OleDbCommandBuilder(da)
		Dim dr As Object
		Dim ok As Boolean
		Dim currentSel2, subStr() As String
		Dim K As Integer
		For Each dr In ds.Tables("tExternalSelection").Rows
			ok = False
			currentSel2 = dr("selection").ToString()
			If Len(currentSel2) > 0 Then
				subStr = Split(currentSel2, Chr(30))
				currentSel2 = ""
				For K = 0 To UBound(subStr)
					' File.Exists("") is False, so empty pieces are also dropped and counted in
					' NREM.
					If Not IO.File.Exists(subStr(K)) Then
						NREM = NREM + 1
						subStr(K) = ""
						ok = True 'then modified the list of files and need to updt selection
					Else
						If Len(currentSel2) > 0 Then currentSel2 &= Chr(30)
						currentSel2 &= subStr(K)
					End If
				Next
			End If
			' Only rows that lost a path are changed, so Update writes only those. Example:
			' "a"+Chr(30)+"b"+Chr(30)+"c" with b missing becomes "a"+Chr(30)+"c", and NREM rises
			' by 1.
			If ok Then dr("selection") = currentSel2
		Next
		da.Update(ds, "tExternalSelection")
		da.SelectCommand.Dispose()
		cmb.Dispose()
		ds.Dispose()
		MsgBox("Updated. Number of Invalid file names removed from all saved folders= " & NREM)
		Exit Sub
888:
		MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
	End Sub
	Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
		Me.Close()
	End Sub
End Class
