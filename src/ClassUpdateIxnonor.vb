' Brings tIndex and the in-memory keyword bitmaps up to date for a list of files under
' ixnonorFilesDir. init loads the run's settings and counters. updateIxnonorIndex then walks
' fileList: it creates a row and docId for each unseen path, extracts text through getText, trims
' it with getAbstract and marks keyword hits before writing one UPDATE per file. maxId, numNew and
' numUpdated carry through the walk and are read back through the getters, and docIdList is
' consumed as ids are reused. abort is checked before each file and stays set until setAbort
' clears it.
Imports System
Imports System.Data.OleDb
Imports System.IO
Imports IxnonorApp
Imports IxnonorApp.IFilter
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Collections.Generic
Public Class ClassUpdateIxnonor
    Dim abort As Boolean = False
    Dim reIndexAll As Boolean
    Dim useDeletedCheck As Boolean
    Dim fileList As List(Of String)
    Dim docIdList As List(Of Integer)
    Dim messageLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Both stamps are on the datetimeObject.convertDateTime scale: they are compared with file
    ''' write times and stored as indexedDate.
    ''' </summary>
    Dim lastIndexUpdated As Double
    Dim newIndexUpdated As Double
    Dim lastWriteTime As Double
    Dim maxId As Long
    Dim numUpdated, numNew As Integer

    Public Sub setAbort(ByVal _abort As Boolean)
        abort = _abort

    End Sub


    ''' <summary>
    ''' fileList holds paths relative to ixnonorFilesDir. docIdList holds ids to reuse, which new
    ''' files take before maxId grows when useDeletedCheck is set.
    ''' </summary>
    Public Sub init(ByVal _maxId As Long, ByVal _reIndexAll As Boolean, ByVal _useDeletedCheck As Boolean, ByRef _fileList As List(Of String), ByRef _docIdList As List(Of Integer), ByRef _messageLabel As Label, _
     ByVal _lastIndexUpdated As Double, ByVal _newIndexUpdated As Double, ByVal _numNew As Integer, ByVal _numUpdated As Integer)
        maxId = _maxId
        reIndexAll = _reIndexAll
        useDeletedCheck = _useDeletedCheck
        fileList = _fileList
        docIdList = _docIdList
        messageLabel = _messageLabel

        lastIndexUpdated = _lastIndexUpdated
        newIndexUpdated = _newIndexUpdated
        numNew = _numNew
        numUpdated = _numUpdated
    End Sub
    Public Function getNumNew() As Integer
        getNumNew = numNew
    End Function
    Public Function getNumUpdated() As Integer
        getNumUpdated = numUpdated
    End Function
    Public Function getMaxId() As Integer
        getMaxId = maxId
    End Function

    ''' <summary>
    ''' For each keyword, bit docId ends True only when the keyword occurs in textString as a
    ''' case-insensitive substring (cat hits concatenate), so re-indexing clears old hits.
    ''' textString comes back trimmed.
    ''' </summary>
    Private Sub indexKeywords(ByRef textString As String, ByVal docId As Integer)
        textString = Trim(textString)
        For n = 0 To keywords.Items.Count - 1
            keyword = keywords.Items.Item(n)
            Dim bitArray2 As New BitArray(1)
            bitArray2 = keyword.getDocIdBytes()

            ' For docId 10 and a length of 8, the array grows to 11, so index 10 is in range.
            If docId > bitArray2.Length - 1 Then
                bitArray2.Length = docId + 1

            End If
            bitArray2.Set(docId, False)

            If InStr(UCase(textString), UCase(keyword.toString)) > 0 Then

                bitArray2.Set(docId, True)
            End If


            keywords.Items(n) = keyword
        Next

    End Sub
  
    ''' <summary>
    ''' An error at any file shows a message naming that path and ends the whole run; later files
    ''' are not processed.
    ''' </summary>
    Public Sub updateIxnonorIndex()
        Dim strAbstract As String = ""
        Dim sqlString, stringIndex, stringIndex2 As String
        Dim da As New OleDbDataAdapter
        Dim reader As OleDbDataReader
        Dim docId As Integer
        Dim added As Boolean
        Dim strMessage As String = messageLabel.Text
        Dim abstractUpdated, indexedDate, fileWriteTime As Double

        On Error GoTo 888

        For i = 0 To fileList.Count - 1

            ' The fragments reset for each file, so a missing file's UPDATE carries only the
            ' suppress flag.
            Dim addOn1 As String = ""
            Dim addOn2 As String = ""
            Dim addOn3 As String = ""
            Dim addOn4 As String = ""
            Dim addOn5 As String = ""
            Dim addOn6 As String = ""
            Dim addOn7 As String = ""
            Dim addOn8 As String = ""
            Dim addOn9 As String = ""
            Dim storedAbstract As String = ""


            indexedDate = 0


            If abort = True Then
                Exit Sub
            End If

            stringIndex = fileList.Item(i)

            da.SelectCommand = New OleDbCommand("select * from tIndex where fileFullName = ?", con)
            da.SelectCommand.Parameters.AddWithValue("fileFullName", stringIndex)
            reader = da.SelectCommand.ExecuteReader
            reader.Read()

            If reader.HasRows = True Then
                added = True
                docId = reader("docId")
                indexedDate = reader("indexedDate")
                abstractUpdated = reader("abstractUpdated")
                storedAbstract = reader("abstract")
                reader.Close()

            Else
                added = False
                reader.Close()
                ' New paths take the first id in docIdList when useDeletedCheck is set, and fall
                ' back to maxId + 1 once the list is empty.
                If useDeletedCheck = True Then
                    If docIdList.Count > 0 Then
                        docId = docIdList.Item(0)
                        docIdList.RemoveAt(0)
                    Else
                        maxId = maxId + 1
                        docId = maxId
                    End If

                Else
                    maxId = maxId + 1
                    docId = maxId
                End If

                ' A docId above maxRecord stops the run before the insert, so that file gets no
                ' row.
                If evaluation = True Then
                    If docId > maxRecord Then
                        abort = True
                        Exit Sub
                    End If
                End If


                Dim con1 As New OleDbCommand("insert into tIndex (docId, fileFullName, fileName ) values (?,?,?) ", con)
                con1.Parameters.AddWithValue("docId", docId)
                con1.Parameters.AddWithValue("fileFullName", stringIndex)
                ' docs\a.txt gives a.txt; a path with no backslash is kept whole because InStrRev
                ' returns 0.
                con1.Parameters.AddWithValue("fileName", Mid(stringIndex, InStrRev(stringIndex, "\") + 1))

                con1.ExecuteNonQuery()
                con1.Dispose()

                numNew = numNew + 1

            End If


            physicalFileName = ixnonorFilesDir & stringIndex

            ' A missing file's row is kept and only marked, giving Update tIndex set  suppress=1
            ' where docId = N.
            If (System.IO.File.Exists(physicalFileName)) Then


                addOn1 = " fileType=" & search.getFileType(stringIndex)
                Dim fileInfo As New System.IO.FileInfo(ixnonorFilesDir & stringIndex)
                Dim DateCreated As DateTime = fileInfo.CreationTime
                addOn2 = ", creationTime=" & datetimeObject.convertDateTime(DateCreated.Year, DateCreated.Month, DateCreated.Day, DateCreated.Hour, DateCreated.Minute, DateCreated.Second)
                Dim modifiedTime As DateTime = fileInfo.LastWriteTime

                addOn4 = ", lastWriteTime =" & datetimeObject.convertDateTime(modifiedTime.Year, modifiedTime.Month, modifiedTime.Day, modifiedTime.Hour, modifiedTime.Minute, modifiedTime.Second)

                fileWriteTime = datetimeObject.convertDateTime(modifiedTime.Year, modifiedTime.Month, modifiedTime.Day, modifiedTime.Hour, modifiedTime.Minute, modifiedTime.Second)
                Dim accessTime As DateTime = fileInfo.LastAccessTime
                addOn5 = ", lastAccessTime=" & datetimeObject.convertDateTime(accessTime.Year, accessTime.Month, accessTime.Day, accessTime.Hour, accessTime.Minute, accessTime.Second)
                addOn6 = ", length =" & fileInfo.Length    'Get the size of the file

                Dim abstractString As String
                ' abstractIF 0 leads the abstract with the relative path, 1 with the file name,
                ' and any other value with nothing.
                If abstractIF = 0 Then
                    abstractString = stringIndex & vbNewLine

                ElseIf abstractIF = 1 Then
                    abstractString = fileInfo.Name & vbNewLine
                Else
                    abstractString = ""
                End If

                If reIndexAll = True Then
                    'Reindex all files
                    stringIndex2 = getText(docId, stringIndex, search.getFileType(stringIndex), 0)
                    strAbstract = abstractString & getAbstract(stringIndex2)
                    addOn9 = ", abstract=? "
                    addOn8 = ", abstractUpdated = 0"


                    stringIndex2 = stringIndex2 & " " & strAbstract

                    indexKeywords(stringIndex2, docId)

                    numUpdated = numUpdated + 1

                    addOn7 = ", indexedDate=" & newIndexUpdated


                ElseIf added = True And fileWriteTime < lastIndexUpdated And indexedDate = lastIndexUpdated And abstractUpdated < lastIndexUpdated Then
                    ' The skip case covers a known file that was written before the last run's
                    ' stamp L, has indexedDate equal to L and has an older abstract stamp. Only
                    ' its indexedDate moves to newIndexUpdated, and its keyword bits are left as
                    ' they were.
                    addOn7 = ", indexedDate=" & newIndexUpdated
                    addOn9 = ""

                Else

                    stringIndex2 = getText(docId, stringIndex, search.getFileType(stringIndex), 0)
                    strAbstract = abstractString & getAbstract(stringIndex2)


                    If added = False Then
                        addOn8 = ", abstractUpdated=0"
                        addOn9 = ", abstract=? "
                    Else
                        ' A nonzero abstractUpdated keeps the stored abstract unwritten, but its
                        ' text still feeds the keyword scan.
                        If abstractUpdated = 0 Then
                            addOn9 = ", abstract=? "
                        Else

                            strAbstract = storedAbstract
                        End If
                    End If
                    stringIndex2 = stringIndex2 & " " & strAbstract

                    indexKeywords(stringIndex2, docId)
                    numUpdated = numUpdated + 1
                    addOn7 = ", indexedDate=" & newIndexUpdated

                End If


                addOn3 = ", suppress=0"

            Else
                addOn3 = " suppress=1"

            End If

            ' Only addOn9 carries a ? placeholder, filled by the @abstract parameter.
            sqlString = "Update tIndex set " & addOn1 & addOn2 & addOn4 & addOn5 & addOn6 & addOn9 & addOn8 & addOn7 & addOn3 & " where docId = " & docId
            Dim con3 As New OleDbCommand(sqlString, con)
            con3.Parameters.AddWithValue("@abstract", strAbstract)

            con3.ExecuteNonQuery()
            stringIndex2 = ""
            stringIndex2 = Nothing

            ' At i = 20, 40 and so on, the label shows progress and DoEvents runs pending window
            ' messages before the next file.
            If i Mod 20 = 0 And i > 0 Then
                messageLabel.Text = strMessage & " .. files.. " & i
                Application.DoEvents()
            End If

            con3.Dispose()
            da.SelectCommand.Dispose()

            reader = Nothing
        Next

        da.Dispose()

        Exit Sub

888:
        MsgBox("ClassUpdateIxnonor:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description & ":::" & stringIndex)

    End Sub

    ''' <summary>
    ''' Cuts to abstractN2 characters when it is above 0, else to abstractN, then extends by up to
    ''' 20 characters until a space. With 10, The quick brown fox gives The quick brown. Shorter
    ''' text is returned whole.
    ''' </summary>
    Public Function getAbstract(ByRef stringx As String, Optional ByVal abstractN2 As Integer = 0) As String

        Dim n, ending As Integer
        Dim found As Boolean
        Dim abstractLength As Integer
        Dim chara As String
        On Error GoTo 888

        found = False

        If abstractN2 > 0 Then
            abstractLength = abstractN2
        Else
            abstractLength = abstractN
        End If

        If Len(stringx) > abstractLength Then

            getAbstract = Mid(stringx, 1, abstractLength)

            ending = abstractLength + 1

            While found = False And ending <= abstractLength + 20
                chara = Mid(stringx, ending, 1)
                If chara = " " Then
                    found = True

                Else
                    getAbstract = getAbstract & Mid(stringx, ending, 1)
                End If
                ending = ending + 1
            End While
        Else
            getAbstract = stringx
        End If

        Exit Function

888:
        MsgBox("ClassUpdateIxnonor:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Function

    ''' <summary>
    ''' A docId above 0 means fileFullName is relative to ixnonorFilesDir; otherwise it is a full
    ''' path. Returns "" for a missing file or a read error, "-" for types 100 and 200 or files with
    ''' no text, and a size note for files over maxFileSize. getAbstract = 1 appends the stored
    ''' abstract.
    ''' </summary>
    Public Function getText(ByVal docId As Long, ByVal fileFullName As String, ByVal fileType As Integer, ByVal getAbstract As Integer) As String
        Dim da As New OleDbDataAdapter
        Dim Dr As OleDbDataReader
        Dim reader As IO.StreamReader
        Dim fileInfo As IO.FileInfo
        Dim fileText As String

        Dim reader2 As FReader
        fileText = ""


        ' physicalFileName is not local, and each call overwrites it.
        If docId > 0 Then
            physicalFileName = ixnonorFilesDir & fileFullName
        Else
            physicalFileName = fileFullName
        End If

        If My.Computer.FileSystem.FileExists(physicalFileName) = False Then
            Return (fileText)
        Else
            fileInfo = New IO.FileInfo(physicalFileName)

            Try

                If fileType = 100 Or fileType = 200 Then ' image type or media, currently jpg file
                    fileText = "-"

                Else


                    ' An oversized file contributes only the size note, which callers then index
                    ' and abstract.
                    If fileInfo.Length > maxFileSize Then
                        fileText = "File Size > " & maxFileSize

                    Else
                        If fileType = 1 Then
                            'Otherwise just get the raw data
                            reader = IO.File.OpenText(physicalFileName)
                            fileText = reader.ReadToEnd()
                            If Len(Trim(fileText)) = 0 Then
                                fileText = "-"
                            End If
                            reader.Dispose()
                            reader = Nothing
                        Else

                            reader2 = New FReader(physicalFileName)

                            If reader2 Is Nothing Then
                                fileText = ""
                            Else
                                fileText = reader2.ReadToEnd()
                                reader2.Close()
                                reader2.Dispose()
                                reader2 = Nothing
                                GC.Collect()
                            End If


                            If Len(Trim(fileText)) = 0 Then
                                fileText = "-"
                            End If

                        End If

                    End If

                End If

                ' Inside this body getAbstract is the Integer parameter, which hides the function.
                ' A missing row leaves the text unchanged.
                If getAbstract = 1 Then
                    da.SelectCommand = New OleDbCommand("select * from tIndex where docId=" & docId, con)
                    Dr = da.SelectCommand.ExecuteReader
                    If Dr.HasRows = True Then
                        Dr.Read()
                        fileText = fileText & " " & Dr.Item("abstract")
                    End If
                    Dr.Close()
                    Dr = Nothing
                End If



                If fileText Is Nothing Then
                    fileText = ""

                End If
                fileInfo = Nothing
                getText = fileText
                Exit Function
            Catch ex As Exception

                ' Any exception, from the file read or the abstract query, yields an empty string
                ' without a message.
                fileInfo = Nothing

                getText = ""
                Exit Function
            End Try
        End If

    End Function

End Class
