''' <summary>
''' Moves file entries between the shared currentSelection list box and other list boxes, opens
''' files in their associated programs, and maps stored ids to names or positions in tableValues.
''' The selection methods compare entries by their displayed text, so entries with the same text
''' count as one. getValue and getIndex find a field table by name, then match indexId values inside
''' it: tableType 1 handles one id and tableType 2 a comma-separated list. Methods with an On Error
''' handler show failures in a message box instead of raising them.
''' </summary>
Public Class ClassSearch
    Public Sub updateCurrentSelection2()

        ' Storing each item back at its own index leaves the list's contents and order unchanged;
        ' the list box takes each entry as newly set.
        For i = 0 To currentSelection.Items.Count - 1
            doc = currentSelection.Items(i)
            currentSelection.Items(i) = doc
        Next


    End Sub
    Public Sub getCurrentSelection(ByRef selectedFileList As System.Windows.Forms.ListBox, ByRef messageLabel As Label, ByVal mode As Integer)
        Dim count As Integer = 0
        On Error GoTo 888

        ' An empty selection only shows a message and leaves selectedFileList as it was.
        If currentSelection.Items.Count = 0 Then
            MsgBox("There is no items in current selection. ")
            Exit Sub
        End If
        ' FindStringExact ignores case. With a selection of a.txt and b.txt, and a.txt already
        ' listed, only b.txt is added and the label reports Num imported:1.
        For i = 0 To currentSelection.Items.Count - 1
            doc2 = currentSelection.Items(i)
            If selectedFileList.FindStringExact(doc2.toString) < 0 Then
                selectedFileList.Items.Add(doc2)
                count = count + 1
            End If
        Next

        PauseProg(messageLabel, "Num imported:" & count, 1, 1)

        Exit Sub

888:
        ' An error ends the copy here, and entries added before it stay in selectedFileList.
        MsgBox("ClassSearch:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    Public Sub viewFile(ByVal fileName As String)

        Dim pro As System.Diagnostics.Process
        On Error GoTo 888
        ' This is plain concatenation, so ixnonorFilesDir must end with a path separator. The file
        ' opens in the program associated with its extension. Mono does not hand a document to
        ' the desktop's opener, so off Windows xdg-open is started with the real path.
        If IO.Path.DirectorySeparatorChar = "\" Then pro = Process.Start(ixnonorFilesDir & fileName) Else pro = Process.Start("xdg-open", """" & Replace(ixnonorFilesDir & fileName, "\", "/") & """")

        Exit Sub

888:
        ' Reached when Process.Start throws, for example on a missing file; the message shows the
        ' full path that was tried, prefix included.
        MsgBox("ClassSearch:ViewFile::" & Err.Description & vbNewLine & "File Name: " & ixnonorFilesDir & fileName & vbNewLine & "It might have been renamed or moved Or the file's association application program is not found.")
    End Sub

    Public Sub viewExternalFile(ByVal fileName As String)

        Dim pro As System.Diagnostics.Process
        On Error GoTo 888
        ' fileName is started as given, without the ixnonorFilesDir prefix (off Windows through
        ' xdg-open, as in viewFile).
        If IO.Path.DirectorySeparatorChar = "\" Then pro = Process.Start(fileName) Else pro = Process.Start("xdg-open", """" & Replace(fileName, "\", "/") & """")
        Exit Sub

888:
        MsgBox("ClassSearch:ViewExnternalFile::" & Err.Description & vbNewLine & "File Name: " & fileName & vbNewLine & "It might have been renamed or moved Or the file's association application program is not found.")
    End Sub


    ''' <summary>
    ''' Non-accumulating mode replaces currentSelection with selectedList's entries, and
    ''' accumulating mode appends only entries whose text is new. selectedList is then emptied, so
    ''' entries move rather than copy.
    ''' </summary>
    Public Sub updateCurrentSelection(ByVal accumulateCheckBox As CheckBox, ByRef selectedList As System.Windows.Forms.ListBox)

        Dim flagFound As Integer
        ' An empty selectedList changes nothing, even in non-accumulating mode.
        If selectedList.Items.Count > 0 Then

            If accumulateCheckBox.Checked = False Then
                currentSelection.Items.Clear()
                For i = 0 To selectedList.Items.Count - 1
                    currentSelection.Items.Add(selectedList.Items(i))
                Next


            Else
                For i = 0 To selectedList.Items.Count - 1
                    ' An entry that is not a ClassData.fileClassFileName makes this assignment
                    ' throw, and with no handler here the exception reaches the caller.
                    Dim currentSelection2 As ClassData.fileClassFileName = selectedList.Items(i)

                    ' An exact match: a prefix match (FindString) would skip "a.txt" when the
                    ' selection holds "a.txt.txt".
                    flagFound = currentSelection.FindStringExact(currentSelection2.toString)
                    If flagFound < 0 Then
                        currentSelection.Items.Add(currentSelection2)
                    End If
                Next

            End If


            selectedList.Items.Clear()
        End If
    End Sub


    ''' <summary>
    ''' Returns the highest docId, or 0 for an empty table: max(docId) is then NULL, no row equals
    ''' NULL, and HasRows is False.
    ''' </summary>
    Public Function getMaxDocId() As Long
        Dim da As New OleDb.OleDbDataAdapter
        Dim dr As OleDb.OleDbDataReader
        On Error GoTo 888

        da.SelectCommand = New OleDb.OleDbCommand("select * from tIndex where docId = (select max(docId) from tIndex) ", con)
        dr = da.SelectCommand.ExecuteReader()
        If dr.HasRows = True Then
            dr.Read()
            getMaxDocId = dr("docId")
        Else
            getMaxDocId = 0
        End If

        dr.Close()
        dr = Nothing
        da.Dispose()

        Exit Function
888:
        MsgBox("ClassSearch:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Function

    ''' <summary>
    ''' tableType 2 overwrites indexId with each id parsed from indexIdString; any tableType other
    ''' than 1 or 2 returns an empty string.
    ''' </summary>
    Public Function getValue(ByVal tableType As Integer, ByVal fieldName As String, ByVal indexId As Integer, ByVal indexIdString As String) As String
        Dim found As Boolean
        Dim n, m As Integer
        Dim retIndex As String = ""

        found = False
        If tableType = 1 Then
            n = 1
            ' The name search starts at 1, so tableValues(0) is never matched by name; with no
            ' match, m stays 0.
            While found = False And n <= tableValues.Count - 1
                If fieldName = tableValues(n).getFieldName() Then
                    found = True
                    m = n
                End If
                n = n + 1
            End While
            n = 0
            found = False
            While found = False And n <= UBound(tableValues(m).values)
                If indexId = tableValues(m).values(n).indexId Then
                    found = True
                    retIndex = tableValues(m).values(n).indexName
                End If
                n = n + 1
            End While

        Else
            If tableType = 2 Then

                n = 1
                While found = False And n <= tableValues.Count - 1
                    If fieldName = tableValues(n).getFieldName() Then
                        found = True
                        m = n
                    End If
                    n = n + 1
                End While

                Dim retIndex2 As String = ""
                Dim stringxx() As String


                ' The empty ends of a stored ",2,4," are no values.
                stringxx = Split(Trim(indexIdString).Trim(","c), ",")
                For Each Item In stringxx
                    found = False
                    n = 0
                    indexId = Val(Trim(Item))
                    While found = False And n <= UBound(tableValues(m).values)
                        If indexId = tableValues(m).values(n).indexId Then
                            If Len(retIndex2) > 0 Then
                                retIndex2 = retIndex2 & vbNewLine & StrDup(20, ".")
                            End If
                            retIndex2 = retIndex2 & tableValues(m).values(n).indexName
                            found = True
                        End If
                        n = n + 1

                    End While
                Next


                retIndex = retIndex2


            End If
        End If

        Return retIndex
    End Function

    ''' <summary>
    ''' tableType 1 returns one slot holding the matching value's position, or -1. tableType 2
    ''' returns one slot per value, 1 where its indexId is listed and 0 elsewhere.
    ''' </summary>
    Public Function getIndex(ByVal tableType As Integer, ByVal fieldName As String, ByVal indexId As Integer, ByVal indexIdString As String) As Integer()
        Dim retIndex(0) As Integer
        Dim m As Integer
        Dim retIndex2 As String = ""
        Dim stringxx() As String

        On Error GoTo 888


        retIndex(0) = -1
        Dim n As Integer
        Dim found As Boolean
        found = False
        If tableType = 1 Then
            n = 1
            While found = False And n <= tableValues.Count - 1
                If fieldName = tableValues(n).getFieldName() Then
                    found = True
                    m = n
                End If
                n = n + 1
            End While

            n = 0
            found = False
            While found = False And n <= UBound(tableValues(m).values)
                If indexId = tableValues(m).values(n).indexId Then
                    found = True
                    retIndex(0) = n
                End If
                n = n + 1
            End While
        Else
            If tableType = 2 Then
                n = 1
                While found = False And n <= tableValues.Count - 1
                    If fieldName = tableValues(n).getFieldName() Then
                        found = True
                        m = n
                    End If
                    n = n + 1
                End While

                n = 0
                found = False
                retIndex2 = ""
                ' The string is not trimmed of commas here, so an empty piece goes through Val as
                ' 0 and marks any value whose indexId is 0.
                stringxx = Split(indexIdString, ",")
                ' ReDim sizes the result to the value list and fills it with zeros: for indexIds
                ' 3, 5, 7 and "5,7" the result is 0, 1, 1.
                ReDim retIndex(UBound(tableValues(m).values))
                For Each Item In stringxx
                    indexId = Val(Trim(Item))
                    found = False
                    n = 0
                    While found = False And n <= UBound(tableValues(m).values)
                        If indexId = tableValues(m).values(n).indexId Then
                            retIndex(n) = 1
                            found = True
                        End If
                        n = n + 1
                    End While
                Next

            End If
        End If


        Return retIndex

888:
        ' After an error no Return is reached, so the function returns Nothing.
        MsgBox("ClassSearch:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Function


    ''' <summary>
    ''' The extension is the text after the last dot, lowercased, so Report.PDF matches pdf; a name
    ''' with no dot returns 999.
    ''' </summary>
    Public Function getFileType(ByVal fileName As String) As Integer
        On Error GoTo 888

        Dim stringx() As String
        Dim extensionFile As String
        stringx = Split(fileName, ".")
        extensionFile = LCase(stringx(UBound(stringx)))
        If UBound(stringx) = 0 Then
            getFileType = 999
            Exit Function
        End If

        For i = 0 To extensions.Items.Count - 1
            Dim fileExt As ClassData.fileExtension = extensions.Items(i)
            If LCase(fileExt.getExtension()) = LCase(extensionFile) Then
                Dim foundExtension As Boolean
                foundExtension = True
                getFileType = fileExt.getFileType
                Exit Function
            End If
        Next

        ' An unknown extension takes a positive defaultExt; otherwise the dialog opens for it, and
        ' this call returns 999 regardless of the dialog.
        If defaultExt > 0 Then
            getFileType = defaultExt
        Else
            fileExtensionForm.setExtension(extensionFile)
            fileExtensionForm.ShowDialog()
            getFileType = 999
        End If

        Exit Function

888:
        MsgBox("ClassSearch:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Function

End Class
