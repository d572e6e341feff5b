' Holds the small data types the forms use as list and combo box items, mostly returning their
' display text from ToString, plus helpers that build fixed-width date-time strings. The date
' helpers zero-pad each part into yyyymmdd or yyyymmddhhmmss digits, the same layout
' fileClassFileName expects in its numeric timestamps when it formats them for display.
' fileClassFileName fills itself from a tIndex row, either by querying Module1.con for a docId or
' by copying from a reader or DataRow the caller already has. Option Strict Off lets numeric
' fields be returned as String and lets Object values from readers be assigned straight to typed
' fields.
Option Strict Off
Option Explicit On 
Imports System.Data.OleDb
Public Class ClassData
    'class data used by windows forms
    Public Class dateTimeClass
        ''' <summary>
        ''' Pads month and day to two digits and leaves the year as given, e.g. "2005","3","7" gives
        ''' "20050307". Padding is decided by numeric value, not length, so a month of "03" becomes
        ''' "003".
        ''' </summary>
        Public Function convertDate(ByVal yy As String, ByVal mm As String, ByVal dd As String) As String
            Dim m As String
            Dim d As String
            If Val(mm) < 10 Then m = "0" & mm Else m = mm
            convertDate = yy & m
            If Val(dd) < 10 Then d = "0" & dd Else d = dd
            convertDate = convertDate & d
        End Function
        ''' <summary>
        ''' Same padding as convertDate, extended to hour, minute and second, e.g. 2005,12,25,9,5,0
        ''' gives "20051225090500", which is the layout getS parses.
        ''' </summary>
        Public Function convertDateTime(ByVal yy As String, ByVal mm As String, ByVal dd As String, ByVal hr As String, ByVal min As String, ByVal sec As String) As String
            Dim m As String
            Dim d As String
            Dim hour As String
            Dim minutes As String
            Dim second As String
            If Val(mm) < 10 Then m = "0" & mm Else m = mm
            convertDateTime = yy & m
            If Val(dd) < 10 Then d = "0" & dd Else d = dd
            convertDateTime = convertDateTime & d

            If Val(hr) < 10 Then hour = "0" & hr Else hour = hr
            convertDateTime = convertDateTime & hour

            If Val(min) < 10 Then minutes = "0" & min Else minutes = min
            convertDateTime = convertDateTime & minutes

            If Val(sec) < 10 Then second = "0" & sec Else second = sec
            convertDateTime = convertDateTime & second
        End Function
        ''' <summary>
        ''' Checks an eight-digit yyyymmdd string for length, digits, a year no later than the
        ''' current one, month at most 12 and day at most 31. Only upper bounds are checked, so
        ''' "20050230" and "20050000" both pass.
        ''' </summary>
        Function correctDate(ByVal ds As String) As Boolean
            ' The result starts as True so that falling through every test returns True, and each
            ' failing test returns False at once.
            correctDate = True
            If Len(ds) <> 8 Then Return False
            If Not IsNumeric(ds) Then Return False
            If Val(Mid(ds, 1, 4)) > Now.Year Then Return False
            If Val(Mid(ds, 5, 2)) > 12 Then Return False
            If Val(Mid(ds, 7, 2)) > 31 Then Return False
        End Function
        ''' <summary>
        ''' Builds the current local time as a 14-digit yyyymmddhhmmss string, with a 24-hour clock,
        ''' e.g. 9:05:03 on 25 Dec 2005 gives "20051225090503".
        ''' </summary>
        Public Function getDateTimeString() As String

            Dim wkDate As Date
            ' Now is read once so every part comes from the same instant, and a second or day
            ' boundary cannot be crossed between fields.
            wkDate = Now()
            getDateTimeString = wkDate.Year
            If wkDate.Month < 10 Then
                getDateTimeString = getDateTimeString & "0" & wkDate.Month
            Else
                getDateTimeString = getDateTimeString & wkDate.Month
            End If
            If wkDate.Day < 10 Then
                getDateTimeString = getDateTimeString & "0" & wkDate.Day
            Else
                getDateTimeString = getDateTimeString & wkDate.Day
            End If
            If wkDate.Hour < 10 Then
                getDateTimeString = getDateTimeString & "0" & wkDate.Hour
            Else
                getDateTimeString = getDateTimeString & wkDate.Hour
            End If
            If wkDate.Minute < 10 Then
                getDateTimeString = getDateTimeString & "0" & wkDate.Minute
            Else
                getDateTimeString = getDateTimeString & wkDate.Minute
            End If
            If wkDate.Second < 10 Then
                getDateTimeString = getDateTimeString & "0" & wkDate.Second
            Else
                getDateTimeString = getDateTimeString & wkDate.Second
            End If

        End Function
    End Class
    ''' <summary>
    ''' Holds a dll name, a filter persist class and an extension, and shows only the extension in
    ''' lists through ToString.
    ''' </summary>
    Public Class dllClass
        Private dllName As String
        Private filterPersistClass As String
        Private extension As String

        Public Sub New(ByVal _dllName As String, ByVal _filterPersistClass As String, ByVal _extension As String)
            dllName = _dllName
            filterPersistClass = _filterPersistClass
            extension = _extension
        End Sub
        Public Function getFilterPersistClass() As String
            getFilterPersistClass = filterPersistClass
        End Function
        Public Function getDllName() As String
            getDllName = dllName
        End Function
        Public Overrides Function ToString() As String
            ToString = extension
        End Function
    End Class
    Public Class dirClass
        'used as data by cbo boxes
        Private dirName As String
        Private dirId As Integer


        Public Sub New(ByVal _dirName As String, ByVal _dirId As Integer)
            dirName = _dirName
            dirId = _dirId
        End Sub
        Function getDirName() As String
            getDirName = dirName
        End Function
        ''' <summary>
        ''' The integer id is returned as a String through an implicit conversion that Option Strict
        ''' Off allows.
        ''' </summary>
        Function getDirId() As String
            getDirId = dirId
        End Function
        Sub setDirId(ByVal _dirId As Integer)
            dirId = _dirId
        End Sub
        Sub setDirName(ByVal _dirName As String)
            dirName = _dirName
        End Sub
        Public Overrides Function ToString() As String
            ToString = dirName
        End Function

    End Class
    Public Class databaseClass
        ' used by cbo boxes
        Private databaseName As String
        Private databaseId As Integer
        Private subDirectoryName As String
        Private abbreviation As String
        Private defaultPW As String
        Private ixnonorFilesDir As String
        ''' <summary>
        ''' ixnonorFilesDir is not set here and stays Nothing until setIxnonorFilesDir is called.
        ''' </summary>
        Public Sub New(ByVal _databaseName As String, ByVal _subdirectoryName As String, ByVal _databaseId As Integer, ByVal _defaultPW As String)
            databaseName = _databaseName
            databaseId = _databaseId
            subDirectoryName = _subdirectoryName
            defaultPW = _defaultPW
        End Sub
        ''' <summary>
        ''' Returns the integer id converted to a String, like dirClass.getDirId.
        ''' </summary>
        Public Function getDatabaseId() As String
            getDatabaseId = databaseId
        End Function
        Public Function getSubDirectory() As String
            getSubDirectory = subDirectoryName
        End Function
        Public Function getDefaultPW() As String
            getDefaultPW = defaultPW
        End Function
        Public Function getDatabaseName() As String
            getDatabaseName = databaseName
        End Function
        Public Sub setDatabaseName(ByVal _databaseName As String)
            databaseName = _databaseName
        End Sub
        Public Sub setIxnonorFilesDir(ByVal _ixnonorFileDir As String)
            ixnonorFilesDir = _ixnonorFileDir
        End Sub
        Public Function getIxnonorFilesDir() As String
            getIxnonorFilesDir = ixnonorFilesDir
        End Function
        Public Overrides Function ToString() As String
            ToString = databaseName
        End Function
    End Class
    ''' <summary>
    ''' Holds one tIndex row describing an indexed file, together with a score that search code can
    ''' build up through addScore.
    ''' </summary>
    Public Class fileClassFileName
        Private fileName As String
        Private fileFullName As String
        Private docId As Long
        Private fileType As Integer
        Private suppress As Integer
        ''' <summary>
        ''' No constructor sets score, so it starts at 0 and changes only through addScore.
        ''' </summary>
        Private score As Integer
        ''' <summary>
        ''' The three time fields hold dates as yyyymmddhhmmss digits in a Double, as
        ''' getlastWriteTime notes, and getS depends on that layout.
        ''' </summary>
        Private lastWriteTime As Double
        Private creationTime As Double
        Private lastAccessTime As Double
        Private length As Double
        Public Sub New(ByVal _fileFullName As String, ByVal _fileName As String, ByVal _docId As Long, ByVal _suppress As Integer, ByVal _fileType As Integer, ByVal _creationTime As Double, ByVal _lastWriteTime As Double, ByVal _length As Double, ByVal _lastAccessTime As Double)
            fileFullName = _fileFullName
            fileName = _fileName
            docId = _docId
            suppress = _suppress
            fileType = _fileType
            creationTime = _creationTime
            lastWriteTime = _lastWriteTime
            length = _length
            lastAccessTime = _lastAccessTime
        End Sub
        ''' <summary>
        ''' Loads the row for one docId through Module1.con, which must already be open for
        ''' ExecuteReader to run. The docId is a Long, so only digits are joined into the SQL text.
        ''' </summary>
        Public Sub New(ByVal _docId As Long)
            Dim cmdaAdapter As New OleDbDataAdapter
            Dim drReader As OleDbDataReader
            On Error GoTo err_
            cmdaAdapter.SelectCommand = New OleDbCommand("SELECT * FROM tIndex where docId = " & _docId, Module1.con)
            drReader = cmdaAdapter.SelectCommand.ExecuteReader
            ' If no row matches, every field keeps its default of 0 or Nothing and the object is
            ' still created.
            If drReader.HasRows Then
                drReader.Read()
                creationTime = drReader("creationTime")
                lastWriteTime = drReader("lastWritetime")
                length = drReader("length")
                lastAccessTime = drReader("lastAccessTime")
                fileFullName = drReader("fileFullName")
                fileName = drReader("fileName")
                docId = drReader("docId")
                suppress = drReader("suppress")
                fileType = drReader("fileType")
            End If
            drReader.Close()
            drReader = Nothing
            cmdaAdapter.Dispose()
            Exit Sub
' Any error in the load jumps here and shows a message with the method name and error text. The
' constructor then ends with whatever fields were read before the failure.
err_:
888:        MsgBox("ClassData(fileClassFileName):" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
        End Sub
        ''' <summary>
        ''' Copies the current row of a reader the caller has already moved onto a row with Read.
        ''' The reader is not advanced or closed here.
        ''' </summary>
        Public Sub New(ByVal dr As Data.OleDb.OleDbDataReader)
            creationTime = dr("creationTime")
            lastWriteTime = dr("lastWritetime")
            length = dr("length")
            lastAccessTime = dr("lastAccessTime")
            fileFullName = dr("fileFullName")
            fileName = dr("fileName")
            docId = dr("docId")
            suppress = dr("suppress")
            fileType = dr("fileType")
        End Sub
        ''' <summary>
        ''' Same copy as the reader constructor, but from a DataRow with the same column names.
        ''' </summary>
        Public Sub New(ByVal drow As Data.DataRow)
            creationTime = drow.Item("creationTime")
            lastWriteTime = drow.Item("lastWritetime")
            length = drow.Item("length")
            lastAccessTime = drow.Item("lastAccessTime")
            fileFullName = drow.Item("fileFullName")
            fileName = drow.Item("fileName")
            docId = drow.Item("docId")
            suppress = drow.Item("suppress")
            fileType = drow.Item("fileType")
        End Sub
        Public Function getCreationTime() As Double
            getCreationTime = creationTime
        End Function
        Public Function getlastWriteTime() As Double
            'time date stamp years-seconds: 20051225123123
            getlastWriteTime = lastWriteTime
        End Function
        Public Function getlastAccessTime() As Double
            getlastAccessTime = lastAccessTime
        End Function

        Public Function getlength() As String
            getlength = length
        End Function
        Public Function getScore() As String
            getScore = score
        End Function
        Public Sub setDocId(ByVal _docId As Long)
            docId = _docId
        End Sub
        Public Function getDocId() As String
            getDocId = docId
        End Function
        Public Function getFileName() As String
            getFileName = fileName
        End Function
        Public Function getFileFullName() As String
            getFileFullName = fileFullName
        End Function
        Public Function getSuppress() As Integer
            getSuppress = suppress
        End Function
        Public Function getFileType() As String
            getFileType = fileType
        End Function
        ''' <summary>
        ''' Adds to the running score, and negative values lower it.
        ''' </summary>
        Public Sub addScore(ByVal x As Integer)
            score = score + x
        End Sub
        ''' <summary>
        ''' Turns a yyyymmddhhmmss Double into display text. It slices the default string form of x
        ''' by position and maps digits 5–6 through arr, where index 0 is left unused. For example,
        ''' 20051225123123 gives "2005Dec25 12:31:23".
        ''' </summary>
        Private Function getS(ByVal x As Double) As String
            Dim arr(12) As String
            arr(1) = "Jan"
            arr(2) = "Feb"
            arr(3) = "Mar"
            arr(4) = "Apr"
            arr(5) = "May"
            arr(6) = "Jun"
            arr(7) = "Jul"
            arr(8) = "Aug"
            arr(9) = "Sep"
            arr(10) = "Oct"
            arr(11) = "Nov"
            arr(12) = "Dec"
            Dim xs As String
            Dim year As String
            Dim month As String
            Dim date_ As String
            Dim time As String

            xs = x
            year = Mid(xs, 1, 4)
            month = arr(Val(Mid(xs, 5, 2)))
            date_ = Mid(xs, 7, 2)
            ' The six time digits go through Val and a 00:00:00 format, so "090500" becomes 90500
            ' and is shown as "09:05:00".
            time = Mid(xs, 9, 6)
            getS = year & month & date_ & " " & Format(Val(time), "00\:00\:00")
        End Function
        ''' <summary>
        ''' Mode 0 shows the name, 1 the full path, 2 and 3 prefix these with the docId and a colon,
        ''' and any other value gives the full path followed by size and the three formatted
        ''' timestamps.
        ''' </summary>
        Public Function getDisplayString(ByVal mode As Integer) As String
            If mode = 0 Then
                getDisplayString = fileName
            ElseIf mode = 1 Then
                getDisplayString = fileFullName
            ElseIf mode = 2 Then
                getDisplayString = docId & ": " & fileName
            ElseIf mode = 3 Then
                getDisplayString = docId & ": " & fileFullName
            Else
                Dim x As String
                x = " Size:" & length & " Bytes.| LastModified:" & getS(lastWriteTime) &
                    ".| Created:" & getS(creationTime) & ".| LastAccessed:" & getS(lastAccessTime)
                ' The padding is based on the short file name's length, although it is added after
                ' the full path. A name such as "a.txt" gets 15 spaces.
                If Len(fileName) < 20 Then x = StrDup(20 - Len(fileName), " ") & x
                getDisplayString = fileFullName & x
            End If
        End Function
        Public Overrides Function ToString() As String
            ToString = fileFullName
        End Function
    End Class
    ''' <summary>
    ''' Describes one known file extension, its file type category and whether the entry is system
    ''' or user defined.
    ''' </summary>
    Public Class fileExtension
        'keyed file
        Private extension As String
        Private fileType As Integer
        Private define As Integer
        Private extensionId As Integer

        Public Sub New(ByVal _extension As String, ByVal _fileType As Integer, ByVal _define As Integer, ByVal _extensionId As Integer)
            extension = _extension
            fileType = _fileType
            define = _define
            extensionId = _extensionId
        End Sub
        Sub setExtension(ByVal _extension As String)
            extension = _extension
        End Sub
        Sub setFileType(ByVal _fileType As Integer)
            fileType = _fileType
        End Sub
        Function getExtensionId() As Integer
            getExtensionId = extensionId
        End Function
        Function getDefine() As Integer
            getDefine = define
        End Function
        Function getFileType() As Integer
            getFileType = fileType
        End Function
        Function getExtension() As String
            getExtension = extension
        End Function
        ''' <summary>
        ''' Builds a fixed-column list line: the extension padded to 10 characters, then a category
        ''' and Sys or User. For example, ".doc" with fileType 2 and define 0 gives ".doc" plus six
        ''' spaces and "|FormattedText|Sys".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim x As String
            If fileType = 1 Then
                x = "|Text"
            ElseIf fileType < 100 Then
                x = "|FormattedText"
            ElseIf fileType = 100 Then
                x = "|Image"
            Else
                x = "|OtherNonText"
            End If
            If define = 0 Then
                x = x & "|Sys"
            Else
                x = x & "|User"
            End If
            If Len(extension) < 10 Then
                ToString = extension & StrDup(10 - Len(extension), " ") & x
            Else
                ToString = extension & " " & x
            End If

        End Function
    End Class
    ''' <summary>
    ''' Holds a keyword with its id, an integer flag that starts at 0, and a BitArray of document
    ''' bits.
    ''' </summary>
    Public Class keywordType
        'keyed by keyword
        Public Sub New(ByVal _keyword As String, ByVal _keywordId As Integer)
            keyword = _keyword
            keywordId = _keywordId
            flag = 0
            ' A one-bit array is created so that getDocIdBytes never returns Nothing before
            ' setDocIdBits is called.
            docIdBits = New BitArray(1)
        End Sub
        Private keyword As String
        Private keywordId As Integer
        Private docIds As String
        Private flag As Integer
        Private docIdBits As BitArray
        Sub setFlag(ByVal _flag As Integer)
            flag = _flag
        End Sub
        Function getFlag() As String
            getFlag = flag
        End Function
        Sub setKeyword(ByVal _keyword As String)
            keyword = _keyword
        End Sub
        Function getKeywordId() As Integer
            getKeywordId = keywordId
        End Function
        ''' <summary>
        ''' Stores the caller's BitArray itself and not a copy, so changes made through either
        ''' reference are seen by both.
        ''' </summary>
        Sub setDocIdBits(ByRef _docIdBits As BitArray)
            docIdBits = _docIdBits
        End Sub
        Function getDocIdBytes() As BitArray
            getDocIdBytes = docIdBits
        End Function
        Public Overrides Function ToString() As String
            ToString = keyword
        End Function
    End Class
    Public Class userType
        ' used as data by cbo boxes. Keyed by userId
        Public Sub New(ByVal _loginId As String, ByVal _userId As Integer, ByVal _restrictedTo As String)
            loginId = _loginId
            userId = _userId
            restrictedTo = _restrictedTo
        End Sub

        Private loginId As String
        Private userId As Integer
        Private restrictedTo As String

        Function getloginId() As String
            getloginId = loginId
        End Function
        Function getuserId() As Integer
            getuserId = userId
        End Function
        Function getRestrictedTo() As String
            getRestrictedTo = restrictedTo
        End Function
        Sub setStrictedTo(ByVal _restrictedTo As String)
            restrictedTo = _restrictedTo
        End Sub
        Public Overrides Function ToString() As String
            ToString = loginId
        End Function

    End Class
    ''' <summary>
    ''' Holds one table's name, label, order, suppress value and table type, and the table type is
    ''' kept in h.
    ''' </summary>
    Public Class tableType
        Private tableOrder As Integer
        Private suppress As Integer
        Private h As Integer
        Private tableName As String
        Private tableLabel As String
        Public Sub New(ByVal _tableName As String, ByVal _tableLabel As String, ByVal _tableOrder As Integer, ByVal _suppress As Integer, ByVal _tableType As Integer)
            tableName = _tableName
            tableLabel = _tableLabel
            tableOrder = _tableOrder
            suppress = _suppress
            h = _tableType
        End Sub

        Function getTableOrder() As Integer
            getTableOrder = tableOrder
        End Function
        Function getTableLabel() As String
            getTableLabel = tableLabel
        End Function
        Function getTableName() As String
            getTableName = tableName
        End Function
        Function getTableType() As Integer
            getTableType = h
        End Function
        ''' <summary>
        ''' Builds a dot-filled line: the label padded to 55 characters, then "[type]", padded again
        ''' to 61, then "[order]". For example, "Invoices" with type 2 and order 5 gives "Invoices",
        ''' 47 dots, "[2]", 3 dots and "[5]", 64 characters in all.
        ''' </summary>
        Public Function getDisplay() As String
            Dim x As String
            x = tableLabel

            ' A label of 55 or more characters gets no dots, so the bracketed columns shift right.
            If Len(x) < 55 Then x = x & StrDup(55 - Len(x), ".")
            x = x & "[" & h & "]"

            If Len(x) < 61 Then x = x & StrDup(61 - Len(x), ".")
            x = x & "[" & tableOrder & "]"
            getDisplay = x

        End Function
        Sub setTableOrder(ByVal x As Integer)
            tableOrder = x
        End Sub
        Sub setTableType(ByVal x As Integer)
            h = x
        End Sub
        Sub setTableLabel(ByVal x As String)
            tableLabel = x
        End Sub
        Public Overrides Function ToString() As String
            ToString = tableName
        End Function
    End Class
    ''' <summary>
    ''' Groups the index entries of one table field under the table name, field name and table type.
    ''' </summary>
    Public Class tableValue

        Private tableName As String
        Private fieldName As String
        ''' <summary>
        ''' values is Nothing until a caller assigns the array, since the constructor does not
        ''' create it.
        ''' </summary>
        Public values() As indexType
        Private tableType As Integer
        Structure indexType
            Dim indexId As Integer
            Dim indexOrder As Integer
            Dim suppress As Integer
            Dim indexName As String
            Dim k As Integer
        End Structure
        Public Sub New(ByVal _tableName As String, ByVal _fieldName As String, ByVal _tableType As Integer)
            tableName = _tableName
            fieldName = _fieldName
            tableType = _tableType
        End Sub
        Function getTableName() As String
            getTableName = tableName
        End Function
        Function getTableType() As Integer
            getTableType = tableType
        End Function
        Function getFieldName() As String
            getFieldName = fieldName
        End Function

    End Class

End Class
