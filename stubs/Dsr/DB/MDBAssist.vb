' Stand-in for the maker's Access (Jet) helper Dsr.DB.MDBAssist (also spelt Fensavex.DB.MDBAssist in the
' program): the members the program calls, doing the work on the SQLite file at DataBasePath through
' Mono.Data.Sqlite, with the program's Jet SQL and values brought to SQLite as Jet treated them (JetSql.vb).
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Dsr.DB

    Public Class MDBAssist
        Implements IDisposable

        ''' <summary>How the database is opened: only the modes whose behaviour differs.</summary>
        <Flags()>
        Public Enum OpenMode
            ''' <summary>Reading only; a write fails.</summary>
            [ReadOnly] = 0
            ''' <summary>Reading and writing; each statement is committed at once.</summary>
            ReadWrite = 1
            ''' <summary>Reading and writing in one transaction that Commit ends; disposing without Commit
            ''' rolls it back. It includes ReadWrite, so ReadWrite Or Transaction is this mode.</summary>
            Transaction = 3
        End Enum

        ''' <summary>The database file every new MDBAssist opens.</summary>
        Public Shared Property DataBasePath As String = ""

        Private ReadOnly _connection As SqliteConnection
        Private _transaction As SqliteTransaction
        Private _command As SqliteCommand
        Private _reader As SqliteDataReader
        Private _sql As String = ""
        Private _columns As Dictionary(Of String, Integer)
        Private _qualified As Dictionary(Of String, Integer)
        Private ReadOnly _types As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetVal))
            SqliteFunction.RegisterFunction(GetType(JetLeft))
        End Sub

        Public Sub New(Optional ByVal mode As OpenMode = OpenMode.ReadOnly)
            Dim cs As New SqliteConnectionStringBuilder()
            cs.DataSource = NativePath(DataBasePath)
            cs.FailIfMissing = True
            ' Mono's Open sets the journal mode the string names, DELETE when it names none, and waits for
            ' that while another object has a reader open; its builder knows no WAL, so it is written here.
            _connection = New SqliteConnection(cs.ConnectionString & ";Journal Mode=WAL")
            _connection.Open()
            Try
                ' WAL lets one object read while another writes and commits.
                Run("PRAGMA journal_mode=WAL")
            Catch ex As SqliteException
            End Try
            If mode = OpenMode.ReadOnly Then Run("PRAGMA query_only=ON")
            If mode = OpenMode.Transaction Then _transaction = _connection.BeginTransaction()
        End Sub

        ''' <summary>A path as SQLite needs it: the program writes Windows "\" separators.</summary>
        Private Shared Function NativePath(ByVal path As String) As String
            Return If(System.IO.Path.DirectorySeparatorChar = "/"c, path.Replace("\"c, "/"c), path)
        End Function

        ''' <summary>Runs a query; the reader of the query before it on this object is closed.</summary>
        Public Sub ExecuteReader(ByVal sql As String, Optional ByVal params As Dictionary(Of String, Object) = Nothing)
            CloseReader()
            _command = NewCommand(sql, params)
            _reader = _command.ExecuteReader()
            _sql = _command.CommandText
            _columns = New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            _qualified = Nothing
            For i As Integer = 0 To _reader.FieldCount - 1
                If Not _columns.ContainsKey(_reader.GetName(i)) Then _columns.Add(_reader.GetName(i), i)
            Next
        End Sub

        Public Function Read() As Boolean
            Return _reader IsNot Nothing AndAlso _reader.Read()
        End Function

        ''' <summary>A column of the current row (also "alias.COL" for a column a join has twice);
        ''' defaultValue when it is NULL.</summary>
        Default Public ReadOnly Property Item(ByVal name As String, Optional ByVal defaultValue As Object = Nothing) As Object
            Get
                Dim value As Object = JetSql.ReadValue(_reader, Ordinal(name))
                Return If(value Is DBNull.Value, defaultValue, value)
            End Get
        End Property

        Public Function DbValue(ByVal name As String, ByVal defaultValue As Object) As Object
            Return Item(name, defaultValue)
        End Function

        ''' <summary>The first column of the first row of sql; defaultValue when there is none or it is NULL.</summary>
        Public Function ExecuteScalar(ByVal sql As String, ByVal params As Dictionary(Of String, Object), ByVal defaultValue As Object) As Object
            Using cmd As SqliteCommand = NewCommand(sql, params), r As SqliteDataReader = cmd.ExecuteReader()
                If Not r.Read() Then Return defaultValue
                Dim value As Object = JetSql.ReadValue(r, 0)
                Return If(value Is DBNull.Value, defaultValue, value)
            End Using
        End Function

        ''' <summary>field of the first row of table (where and orderBy may be empty).</summary>
        Public Function ExecuteScalar(ByVal field As String, ByVal table As String, ByVal where As String, ByVal orderBy As String, ByVal defaultValue As Object) As Object
            Dim sql As String = "SELECT TOP 1 " & field & " FROM " & table
            If where <> "" Then sql &= " WHERE " & where
            If orderBy <> "" Then sql &= " ORDER BY " & orderBy
            Return ExecuteScalar(sql, Nothing, defaultValue)
        End Function

        Public Function Exists(ByVal table As String, ByVal where As String) As Boolean
            Return ExecuteScalar("1", table, where, "", Nothing) IsNot Nothing
        End Function

        ''' <summary>Inserts one row; the keys of values are column names. The two flags of the maker's
        ''' helper are kept for the callers; the open mode decides the committing.</summary>
        Public Sub InsertData(ByVal table As String, ByVal values As Dictionary(Of String, Object), ByVal flag1 As Boolean, ByVal flag2 As Boolean)
            Dim cmd As SqliteCommand = NewCommand("", Nothing)
            Dim names As New List(Of String)
            For Each p In values
                names.Add(Bind(cmd, table, p, "@v"))
            Next
            cmd.CommandText = "INSERT INTO " & table & " (" & String.Join(", ", values.Keys) & ") VALUES (" & String.Join(", ", names) & ")"
            Execute(cmd)
        End Sub

        ''' <summary>Sets values in the rows that match every column = value of where (all rows when it is empty).</summary>
        Public Sub UpdateData(ByVal table As String, ByVal values As Dictionary(Of String, Object), ByVal where As Dictionary(Of String, Object), ByVal flag1 As Boolean, ByVal flag2 As Boolean)
            Dim cmd As SqliteCommand = NewCommand("", Nothing)
            cmd.CommandText = "UPDATE " & table & " SET " & String.Join(", ", values.Select(Function(p) p.Key & " = " & Bind(cmd, table, p, "@v"))) & WhereText(cmd, table, where)
            Execute(cmd)
        End Sub

        ''' <summary>Sets values in the rows that match the where text (all rows when it is empty).</summary>
        Public Sub UpdateData(ByVal table As String, ByVal values As Dictionary(Of String, Object), ByVal where As String, ByVal flag1 As Boolean, ByVal flag2 As Boolean)
            Dim cmd As SqliteCommand = NewCommand("", Nothing)
            Dim sql As String = "UPDATE " & table & " SET " & String.Join(", ", values.Select(Function(p) p.Key & " = " & Bind(cmd, table, p, "@v")))
            cmd.CommandText = JetSql.Translate(sql & If(where = "", "", " WHERE " & where), New List(Of String))
            Execute(cmd)
        End Sub

        ''' <summary>Deletes the rows that match every column = value of where (all rows when it is empty).</summary>
        Public Sub DeleteData(ByVal table As String, ByVal where As Dictionary(Of String, Object), ByVal flag1 As Boolean, ByVal flag2 As Boolean)
            Dim cmd As SqliteCommand = NewCommand("", Nothing)
            cmd.CommandText = "DELETE FROM " & table & WhereText(cmd, table, where)
            Execute(cmd)
        End Sub

        ''' <summary>Ends the transaction of OpenMode.Transaction, keeping what it wrote.</summary>
        Public Sub Commit()
            CloseReader()
            If _transaction Is Nothing Then Return
            _transaction.Commit()
            _transaction = Nothing
        End Sub

        ''' <summary>Closes the database; an uncommitted transaction is rolled back.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            CloseReader()
            If _transaction IsNot Nothing Then
                _transaction.Rollback()
                _transaction = Nothing
            End If
            _connection.Dispose()
        End Sub

        Private Sub CloseReader()
            If _reader IsNot Nothing Then _reader.Dispose()
            If _command IsNot Nothing Then _command.Dispose()
            _reader = Nothing
            _command = Nothing
        End Sub

        Private Sub Run(ByVal sql As String)
            Using cmd As New SqliteCommand(sql, _connection)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Private Sub Execute(ByVal cmd As SqliteCommand)
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>A command for the Jet SQL; each @name takes the value of the dictionary key of that
        ''' name, or else (as Jet bound them) the value at its position of first appearance.</summary>
        Private Function NewCommand(ByVal sql As String, ByVal params As Dictionary(Of String, Object)) As SqliteCommand
            Dim names As New List(Of String)
            Dim cmd As New SqliteCommand(JetSql.Translate(sql, names), _connection)
            cmd.Transaction = _transaction
            If params Is Nothing Then Return cmd
            Dim entries As List(Of KeyValuePair(Of String, Object)) = params.ToList()
            For i As Integer = 0 To names.Count - 1
                Dim name As String = names(i)
                Dim k As Integer = entries.FindIndex(Function(p) String.Equals(p.Key, name, StringComparison.OrdinalIgnoreCase))
                If k < 0 AndAlso i < entries.Count Then k = i
                If k >= 0 Then cmd.Parameters.Add(New SqliteParameter(name, JetSql.ToDb(entries(k).Value)))
            Next
            Return cmd
        End Function

        ''' <summary>Adds the value of a column as a parameter, converted for the column's type; returns its name.</summary>
        Private Function Bind(ByVal cmd As SqliteCommand, ByVal table As String, ByVal p As KeyValuePair(Of String, Object), ByVal prefix As String) As String
            Dim name As String = prefix & cmd.Parameters.Count.ToString(CultureInfo.InvariantCulture)
            Dim declaredType As String = ""
            ColumnTypes(table).TryGetValue(p.Key, declaredType)
            cmd.Parameters.Add(New SqliteParameter(name, JetSql.ToColumn(p.Value, If(declaredType, ""))))
            Return name
        End Function

        Private Function WhereText(ByVal cmd As SqliteCommand, ByVal table As String, ByVal where As Dictionary(Of String, Object)) As String
            If where Is Nothing OrElse where.Count = 0 Then Return ""
            Return " WHERE " & String.Join(" AND ", where.Select(Function(p) p.Key & " = " & Bind(cmd, table, p, "@w")))
        End Function

        ''' <summary>The declared type of each column of table.</summary>
        Private Function ColumnTypes(ByVal table As String) As Dictionary(Of String, String)
            If Not _types.ContainsKey(table) Then
                Dim types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Using cmd As New SqliteCommand("SELECT name, type FROM pragma_table_info(@t)", _connection)
                    cmd.Parameters.Add(New SqliteParameter("@t", table))
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        While r.Read()
                            types(r.GetString(0)) = If(r.IsDBNull(1), "", r.GetString(1))
                        End While
                    End Using
                End Using
                _types(table) = types
            End If
            Return _types(table)
        End Function

        ''' <summary>The column called name; a name written alias.COL is found through the tables of the
        ''' query's FROM clause, the way Jet named a column that a join has twice.</summary>
        Private Function Ordinal(ByVal name As String) As Integer
            If _reader Is Nothing Then Throw New InvalidOperationException("ExecuteReader has not been called.")
            If _columns.ContainsKey(name) Then Return _columns(name)
            If _qualified Is Nothing Then _qualified = QualifiedNames()
            If _qualified.ContainsKey(name) Then Return _qualified(name)
            Throw New IndexOutOfRangeException("The query has no column " & name & ".")
        End Function

        Private Function QualifiedNames() As Dictionary(Of String, Integer)
            Dim aliases As New List(Of KeyValuePair(Of String, String))
            Dim words As String = "^(LEFT|RIGHT|INNER|OUTER|CROSS|JOIN|ON|WHERE|ORDER|GROUP|HAVING|LIMIT|UNION)$"
            For Each m As Match In Regex.Matches(_sql, "\b(?:FROM|JOIN)[\s(]+(\w+)(?:\s+(?:AS\s+)?(\w+))?", RegexOptions.IgnoreCase)
                Dim a As String = m.Groups(2).Value
                If a = "" OrElse Regex.IsMatch(a, words, RegexOptions.IgnoreCase) Then a = m.Groups(1).Value
                aliases.Add(New KeyValuePair(Of String, String)(m.Groups(1).Value, a))
            Next
            Dim result As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            Dim seen As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            For Each row As Data.DataRow In _reader.GetSchemaTable().Rows
                Dim table As String = row("BaseTableName").ToString(), column As String = row("BaseColumnName").ToString()
                If table = "" Then Continue For
                Dim key As String = table & "." & column
                seen(key) = If(seen.ContainsKey(key), seen(key) + 1, 0)
                Dim mine As List(Of String) = aliases.Where(Function(p) p.Key.Equals(table, StringComparison.OrdinalIgnoreCase)).Select(Function(p) p.Value).ToList()
                Dim a As String = If(seen(key) < mine.Count, mine(seen(key)), table)
                Dim qualified As String = a & "." & _reader.GetName(CInt(row("ColumnOrdinal")))
                If Not result.ContainsKey(qualified) Then result.Add(qualified, CInt(row("ColumnOrdinal")))
            Next
            Return result
        End Function

    End Class

End Namespace
