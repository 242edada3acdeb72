' Stand-in for System.Data.OleDb with the Jet 4.0 provider: Mono's OleDb only throws "OleDb is not
' implemented" and there is no Jet engine here. It holds the members the program calls and hands
' the work to SQLite (Mono.Data.Sqlite): the Data Source of the connection string is a SQLite file.
' The program's Jet SQL is run as written: DELETE * FROM, FROM(Table), double-quoted literals and
' format(text, 'dd/mm/yyyy') (the date as its pattern writes it) are turned into SQLite's forms,
' ? placeholders bind by position, and values meant for a DATETIME column (parameters or quoted
' literals) are stored as sortable 'yyyy-MM-dd HH:mm:ss' text, which Mono.Data.Sqlite reads back
' as a Date, as Jet does.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        VarWChar = 202
        LongVarWChar = 203
    End Enum

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String = ""
        Friend Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Friend ReadOnly Property State As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        ''' <summary>The SQLite file named by the Jet connection string's Data Source.</summary>
        Friend ReadOnly Property DataSource As String
            Get
                Dim m = Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
                Return m.Groups(1).Value.Trim().Replace("\", "/")
            End Get
        End Property

        Public Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Sqlite = New SqliteConnection("Data Source=" & DataSource & ";Version=3;FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Sqlite.BeginTransaction())
        End Function

        ' Closing with a transaction still open rolls it back, as SQLite does.
        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbTransaction
        Private ReadOnly Sqlite As SqliteTransaction

        Friend Sub New(ByVal sqlite As SqliteTransaction)
            Me.Sqlite = sqlite
        End Sub

        Public Sub Commit()
            Sqlite.Commit()
        End Sub

        Public Sub Rollback()
            Sqlite.Rollback()
        End Sub
    End Class

    ' Parameters bind by position, so a parameter's name and type are not kept.
    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            Add(p)
            Return p
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            Me.Transaction = transaction
        End Sub

        Public Function ExecuteNonQuery() As Integer
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("ExecuteNonQuery requires an open and available Connection.")
            End If
            Using cmd = JetSql.ToSqlite(Me, Connection.Sqlite)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            Me.New(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        ' Like the real adapter, a closed connection is opened for the fill and closed after it.
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim cnn = SelectCommand.Connection
            Dim wasClosed = cnn.State <> ConnectionState.Open
            If wasClosed Then cnn.Open()
            Try
                Using cmd = JetSql.ToSqlite(SelectCommand, cnn.Sqlite), adapter As New SqliteDataAdapter(cmd)
                    Return adapter.Fill(dataTable)
                End Using
            Finally
                If wasClosed Then cnn.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Turns a Jet statement and its positional parameters into a SQLite command.</summary>
    Friend Module JetSql
        Private ReadOnly Tokens As New Regex("'(?:[^']|'')*'|""[^""]*""|(?:\[[^\]]*\]|\w+)(?:\.(?:\[[^\]]*\]|\w+))*|<>|<=|>=|\S", RegexOptions.Compiled)
        Private ReadOnly ColumnTypes As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        Private Const IsoFormat As String = "yyyy-MM-dd HH:mm:ss"

        Friend Function ToSqlite(ByVal source As OleDbCommand, ByVal sqlite As SqliteConnection) As SqliteCommand
            Dim toks As New List(Of String)
            For Each m As Match In Tokens.Matches(source.CommandText)
                toks.Add(m.Value)
            Next
            ' Jet forms SQLite lacks: DELETE * FROM, FROM(Table), "literal", format('date', 'dd/mm/yyyy').
            For i = toks.Count - 1 To 0 Step -1
                Dim t = toks(i)
                If t = "*" AndAlso i > 0 AndAlso Eq(toks(i - 1), "DELETE") Then
                    toks.RemoveAt(i)
                ElseIf t.StartsWith("""") Then
                    toks(i) = Quote(t.Substring(1, t.Length - 2))
                ElseIf Eq(t, "FROM") AndAlso i + 3 < toks.Count AndAlso toks(i + 1) = "(" AndAlso toks(i + 3) = ")" AndAlso IsName(toks(i + 2)) Then
                    toks.RemoveAt(i + 3)
                    toks.RemoveAt(i + 1)
                ElseIf Eq(t, "format") AndAlso i + 5 < toks.Count AndAlso toks(i + 1) = "(" AndAlso toks(i + 5) = ")" AndAlso toks(i + 2).StartsWith("'") Then
                    toks(i) = ToDateLiteral(toks(i + 2), toks(i + 4))
                    toks.RemoveRange(i + 1, 5)
                End If
            Next

            Dim types = TypesOf(sqlite)
            Dim table As String = Nothing
            If toks.Count > 2 AndAlso (Eq(toks(0), "UPDATE") OrElse Eq(toks(0), "INSERT")) Then
                table = Unbracket(If(Eq(toks(0), "UPDATE"), toks(1), toks(2)))
            Else
                Dim f = toks.FindIndex(Function(x) Eq(x, "FROM"))
                If f >= 0 AndAlso f + 1 < toks.Count Then table = Unbracket(toks(f + 1))
            End If
            Dim targets = TargetColumns(toks)

            Dim cmd = sqlite.CreateCommand()
            Dim n = 0
            For i = 0 To toks.Count - 1
                Dim colType = TypeOfColumn(types, table, targets(i))
                If toks(i) = "?" Then
                    Dim value As Object = If(n < source.Parameters.Count, source.Parameters(n).Value, Nothing)
                    cmd.Parameters.Add(New SqliteParameter With {.Value = ToStored(value, colType)})
                    n += 1
                ElseIf toks(i).StartsWith("'") AndAlso colType = "DATETIME" Then
                    toks(i) = ToDateLiteral(toks(i))
                End If
            Next
            cmd.CommandText = String.Join(" ", toks)
            Return cmd
        End Function

        ''' <summary>
        ''' The column each value token is written to or compared with: INSERT's column list pairs
        ''' with its VALUES; elsewhere a value follows "column =" (or another comparison) or BETWEEN.
        ''' </summary>
        Private Function TargetColumns(ByVal toks As List(Of String)) As String()
            Dim targets(toks.Count - 1) As String
            Dim valuesAt = toks.FindIndex(Function(x) Eq(x, "VALUES"))
            If Eq(toks(0), "INSERT") AndAlso valuesAt > 0 Then
                Dim cols = toks.Skip(4).Take(valuesAt - 5).Where(Function(x) x <> ",").ToList()
                Dim col = 0, depth = 0
                For i = valuesAt + 2 To toks.Count - 1
                    If toks(i) = "(" Then depth += 1
                    If toks(i) = ")" Then depth -= 1
                    If toks(i) = "," AndAlso depth = 0 Then col += 1
                    If col < cols.Count Then targets(i) = cols(col)
                Next
            End If
            For i = 2 To toks.Count - 1
                If targets(i) IsNot Nothing Then Continue For
                If {"=", "<>", "<", ">", "<=", ">="}.Contains(toks(i - 1)) OrElse Eq(toks(i - 1), "BETWEEN") Then
                    targets(i) = toks(i - 2)
                ElseIf i >= 4 AndAlso Eq(toks(i - 1), "AND") AndAlso Eq(toks(i - 3), "BETWEEN") Then
                    targets(i) = toks(i - 4)
                End If
            Next
            Return targets
        End Function

        ''' <summary>Declared column types of every table of the file, read once per file.</summary>
        Private Function TypesOf(ByVal sqlite As SqliteConnection) As Dictionary(Of String, String)
            SyncLock ColumnTypes
                Dim types As Dictionary(Of String, String) = Nothing
                If ColumnTypes.TryGetValue(sqlite.ConnectionString, types) Then Return types
                types = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Dim tables As New List(Of String)
                Using cmd = sqlite.CreateCommand()
                    cmd.CommandText = "SELECT name FROM sqlite_master WHERE type = 'table'"
                    Using r = cmd.ExecuteReader()
                        While r.Read()
                            tables.Add(r.GetString(0))
                        End While
                    End Using
                    For Each t In tables
                        cmd.CommandText = "PRAGMA table_info([" & t & "])"
                        Using r = cmd.ExecuteReader()
                            While r.Read()
                                Dim colType = r.GetString(2).ToUpperInvariant()
                                types(t & "." & r.GetString(1)) = colType
                                ' A bare column name takes the type of the first table that has it.
                                If Not types.ContainsKey(r.GetString(1)) Then types(r.GetString(1)) = colType
                            End While
                        End Using
                    Next
                End Using
                ColumnTypes(sqlite.ConnectionString) = types
                Return types
            End SyncLock
        End Function

        Private Function TypeOfColumn(ByVal types As Dictionary(Of String, String), ByVal table As String, ByVal column As String) As String
            If column Is Nothing OrElse Not IsName(column) Then Return ""
            Dim parts = column.Split("."c).Select(AddressOf Unbracket).ToArray()
            Dim found As String = Nothing
            If parts.Length = 2 AndAlso types.TryGetValue(parts(0) & "." & parts(1), found) Then Return found
            If table IsNot Nothing AndAlso types.TryGetValue(table & "." & parts.Last(), found) Then Return found
            If types.TryGetValue(parts.Last(), found) Then Return found
            Return ""
        End Function

        ''' <summary>A value as Jet would store it in a column of the given declared type.</summary>
        Private Function ToStored(ByVal value As Object, ByVal colType As String) As Object
            If value Is Nothing Then Return DBNull.Value
            If colType = "DATETIME" AndAlso TypeOf value Is String Then
                If CStr(value).Trim() = "" Then Return DBNull.Value
                If IsDate(value) Then Return ToIso(CDate(value))
            ElseIf TypeOf value Is Date Then
                If colType = "TEXT" Then Return CStr(value)
                Return ToIso(CDate(value))
            End If
            Return value
        End Function

        ''' <summary>
        ''' A quoted date in the current culture's format as a quoted sortable date; with a format()
        ''' pattern, the date that pattern's text reads back as ('dd/mm/yy' keeps two year digits).
        ''' </summary>
        Private Function ToDateLiteral(ByVal literal As String, Optional ByVal pattern As String = Nothing) As String
            Dim text = literal.Substring(1, literal.Length - 2).Replace("''", "'")
            If Not IsDate(text) Then Return literal
            If pattern IsNot Nothing Then text = CDate(text).ToString(pattern.Trim("'"c).Replace("m", "M"))
            If Not IsDate(text) Then Return Quote(text)
            Return Quote(ToIso(CDate(text)))
        End Function

        ' A time with no date is Jet's day zero, 30/12/1899.
        Private Function ToIso(ByVal value As Date) As String
            If value.Date = Date.MinValue Then value = New Date(1899, 12, 30) + value.TimeOfDay
            Return value.ToString(IsoFormat, CultureInfo.InvariantCulture)
        End Function

        Private Function Quote(ByVal text As String) As String
            Return "'" & text.Replace("'", "''") & "'"
        End Function

        Private Function Unbracket(ByVal name As String) As String
            Return name.Trim("["c, "]"c)
        End Function

        Private Function IsName(ByVal token As String) As Boolean
            Return token.Length > 0 AndAlso (Char.IsLetter(token(0)) OrElse token(0) = "["c OrElse token(0) = "_"c)
        End Function

        Private Function Eq(ByVal a As String, ByVal b As String) As Boolean
            Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
        End Function
    End Module
End Namespace
