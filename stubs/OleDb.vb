' Stand-in for the Microsoft Access OLE DB provider (Microsoft.ACE.OLEDB.12.0), which does not
' exist on Linux: Mono's System.Data.OleDb throws "OleDb is not implemented". It is compiled into
' the program only when not building on Windows, and it hands every call on to SQLite through
' Mono.Data.Sqlite. Only the members the program calls are here. The .accdb file named by
' "Data Source" is opened as an SQLite database; "?" parameters bind by position; the few
' statements in Access's own SQL that the program sends are carried in their SQLite form.
Imports Mono.Data.Sqlite
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Private connectionText As String = ""
        Friend sqlite As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(ValFunction))
            SqliteFunction.RegisterFunction(GetType(LenFunction))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            connectionText = connectionString
        End Sub

        Public Property ConnectionString() As String
            Get
                Return connectionText
            End Get
            Set(ByVal value As String)
                connectionText = value
            End Set
        End Property

        ''' <summary>
        ''' Provider, Mode and the database password have no SQLite meaning; only Data Source is
        ''' read. Its backslashes and the trailing space the program leaves on it are mapped.
        ''' </summary>
        Public Sub Open()
            Dim dataFile As String = ""
            For Each part As String In connectionText.Split(";"c)
                Dim pair As String() = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso String.Compare(pair(0).Trim(), "Data Source", True) = 0 Then
                    dataFile = pair(1).Trim().Replace("\", "/")
                End If
            Next
            sqlite = New SqliteConnection("Data Source=" & dataFile & ";FailIfMissing=True")
            sqlite.Open()
        End Sub

        Public Sub Close()
            If sqlite IsNot Nothing Then sqlite.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend values As New List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            values.Add(If(value, DBNull.Value))
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Friend Property CommandText As String
        Friend Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>
        ''' The rows are read at once, so a reader the program leaves open holds no lock on the
        ''' file and never blocks a later update.
        ''' </summary>
        Public Function ExecuteReader() As OleDbDataReader
            Using cmd As SqliteCommand = toSqlite(), dr As SqliteDataReader = cmd.ExecuteReader()
                Return New OleDbDataReader(dr)
            End Using
        End Function

        Public Function ExecuteNonQuery() As Integer
            Dim sql As String = CommandText.Trim()
            Dim m As Match = Regex.Match(sql, "^select\s+\*\s+into\s+(\w+)\s+from\s+(\w+)$", RegexOptions.IgnoreCase)
            If m.Success Then Return selectInto(m.Groups(1).Value, m.Groups(2).Value)
            m = Regex.Match(sql, "^alter\s+table\s+(\w+)\s+add\s+primary\s+key\s*\((\w+)\)$", RegexOptions.IgnoreCase)
            If m.Success Then Return addPrimaryKey(m.Groups(1).Value, m.Groups(2).Value)
            m = Regex.Match(sql, "^alter\s+table\s+(\w+)\s+alter\s+column\s+(\w+)\s+set\s+default\s+(.+)$", RegexOptions.IgnoreCase)
            If m.Success Then Return setDefault(m.Groups(1).Value, m.Groups(2).Value, m.Groups(3).Value.Trim())
            Using cmd As SqliteCommand = toSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = toSqlite()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>
        ''' Access joins text with +, SQLite with ||: the one such form the program sends is
        ''' ',' + field + ','. Each ? outside quotes takes the next parameter value.
        ''' </summary>
        Friend Function toSqlite() As SqliteCommand
            Dim sql As String = Regex.Replace(CommandText, "('[^']*')\s*\+\s*(\w+)\s*\+\s*('[^']*')", "$1 || $2 || $3")
            Dim cmd As New SqliteCommand(sql, Connection.sqlite)
            Dim marks As Integer = 0
            Dim quoted As Boolean = False
            For Each c As Char In sql
                If c = "'"c Then quoted = Not quoted
                If c = "?"c And Not quoted Then marks += 1
            Next
            For i As Integer = 0 To Math.Min(marks, Parameters.values.Count) - 1
                cmd.Parameters.Add(New SqliteParameter With {.Value = Parameters.values(i)})
            Next
            Return cmd
        End Function

        Private Function run(ByVal sql As String) As Integer
            Using cmd As New SqliteCommand(sql, Connection.sqlite)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Private Function tableSql(ByVal tableName As String) As String
            Using cmd As New SqliteCommand("select sql from sqlite_master where type = 'table' and name = ? collate nocase", Connection.sqlite)
                cmd.Parameters.Add(New SqliteParameter With {.Value = tableName})
                Return CStr(cmd.ExecuteScalar())
            End Using
        End Function

        ''' <summary>
        ''' SELECT * INTO makes the new table with the source's own definition, key included.
        ''' </summary>
        Private Function selectInto(ByVal newTable As String, ByVal source As String) As Integer
            Dim definition As String = Regex.Replace(tableSql(source), "^CREATE\s+TABLE\s+""?\w+""?", "CREATE TABLE " & newTable, RegexOptions.IgnoreCase)
            run(definition)
            Return run("INSERT INTO " & newTable & " SELECT * FROM " & source)
        End Function

        Private Function addPrimaryKey(ByVal tableName As String, ByVal column As String) As Integer
            Using cmd As New SqliteCommand("select count(*) from pragma_table_info('" & tableName & "') where pk > 0 and name = ? collate nocase", Connection.sqlite)
                cmd.Parameters.Add(New SqliteParameter With {.Value = column})
                If Convert.ToInt64(cmd.ExecuteScalar()) > 0 Then Return 0
            End Using
            Return run("CREATE UNIQUE INDEX " & tableName & "_" & column & " ON " & tableName & " (" & column & ")")
        End Function

        ''' <summary>
        ''' SQLite cannot alter a column; a new default leaves the stored rows as they are, so only
        ''' the text of the table's definition is changed. Access writes a text default in double
        ''' quotes.
        ''' </summary>
        Private Function setDefault(ByVal tableName As String, ByVal column As String, ByVal value As String) As Integer
            If value.StartsWith("""") Then value = "'" & value.Trim(""""c) & "'"
            Dim definition As String = Regex.Replace(tableSql(tableName), "(\b" & column & "\b[^,]*?\bDEFAULT\s+)('[^']*'|[^\s,)]+)", "${1}" & value, RegexOptions.IgnoreCase)
            Dim version As Long
            Using cmd As New SqliteCommand("PRAGMA schema_version", Connection.sqlite)
                version = Convert.ToInt64(cmd.ExecuteScalar())
            End Using
            run("PRAGMA writable_schema = ON")
            Using cmd As New SqliteCommand("update sqlite_master set sql = ? where type = 'table' and name = ? collate nocase", Connection.sqlite)
                cmd.Parameters.Add(New SqliteParameter With {.Value = definition})
                cmd.Parameters.Add(New SqliteParameter With {.Value = tableName})
                cmd.ExecuteNonQuery()
            End Using
            run("PRAGMA schema_version = " & (version + 1))
            run("PRAGMA writable_schema = OFF")
            Return 0
        End Function
    End Class

    Public Class OleDbDataReader
        Private names As New List(Of String)
        Private rows As New List(Of Object())
        Private current As Integer = -1

        Friend Sub New(ByVal dr As SqliteDataReader)
            For i As Integer = 0 To dr.FieldCount - 1
                names.Add(dr.GetName(i))
            Next
            While dr.Read()
                Dim values(dr.FieldCount - 1) As Object
                dr.GetValues(values)
                rows.Add(values)
            End While
        End Sub

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            If IsClosed Then Throw New InvalidOperationException("Invalid attempt to Read when reader is closed.")
            current += 1
            Return current < rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                If IsClosed Then Throw New InvalidOperationException("Invalid attempt to read when reader is closed.")
                For i As Integer = 0 To names.Count - 1
                    If String.Compare(names(i), name, True) = 0 Then Return rows(current)(i)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return rows(current)(index)
            End Get
        End Property

        Public Sub Close()
            IsClosed = True
        End Sub

        Public Property IsClosed As Boolean
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Public Property SelectCommand As OleDbCommand

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using adapter As New SqliteDataAdapter(SelectCommand.toSqlite())
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function

        ''' <summary>
        ''' As with OleDbCommandBuilder, the insert, update and delete commands are made from the
        ''' current SelectCommand, whose table must have a key.
        ''' </summary>
        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using adapter As New SqliteDataAdapter(SelectCommand.toSqlite()), builder As New SqliteCommandBuilder(adapter)
                Return adapter.Update(dataSet, srcTable)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Implements IDisposable
        Public Sub New(ByVal adapter As OleDbDataAdapter)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Access's Val, with Visual Basic's rules: the leading number of the text, 0 if none.
    ''' </summary>
    <SqliteFunction(Name:="val", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class ValFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse IsDBNull(args(0)) Then Return DBNull.Value
            Return Microsoft.VisualBasic.Conversion.Val(Convert.ToString(args(0), Globalization.CultureInfo.InvariantCulture))
        End Function
    End Class

    <SqliteFunction(Name:="len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class LenFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse IsDBNull(args(0)) Then Return DBNull.Value
            Return Convert.ToString(args(0), Globalization.CultureInfo.InvariantCulture).Length
        End Function
    End Class
End Namespace
