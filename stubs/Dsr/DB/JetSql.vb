' Part of the stand-in for the maker's Access (Jet) helper Dsr.DB.MDBAssist (see MDBAssist.vb): what Jet did
' with the program's SQL and values, done for SQLite.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Dsr.DB

    Friend Module JetSql

        ''' <summary>The one text form of a date in the database; text order is date order.</summary>
        Friend Const DateFormat As String = "yyyy'/'MM'/'dd HH':'mm':'ss"

        Private ReadOnly DateForms As String() = {"yyyy/M/d", "yyyy/M/d H:m", "yyyy/M/d H:m:s", "yyyy-M-d", "yyyy-M-d H:m", "yyyy-M-d H:m:s"}
        Private ReadOnly StoredDate As New Regex("^\d{4}/\d{2}/\d{2} \d{2}:\d{2}:\d{2}$")
        Private ReadOnly TopClause As New Regex("\G\s+TOP\s+(\d+)\b", RegexOptions.IgnoreCase)

        ''' <summary>A text that is wholly a date or date-time (2024/1/5, 2024/01/15 9:5:00) in the stored form.</summary>
        Friend Function ToDateText(ByVal s As String, ByRef result As String) As Boolean
            Dim d As Date
            If Not Date.TryParseExact(s, DateForms, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return False
            result = d.ToString(DateFormat, CultureInfo.InvariantCulture)
            Return True
        End Function

        ''' <summary>A value as it goes into SQLite: Nothing as NULL, dates and date texts in the stored form.</summary>
        Friend Function ToDb(ByVal value As Object) As Object
            If value Is Nothing Then Return DBNull.Value
            If TypeOf value Is Date Then Return CDate(value).ToString(DateFormat, CultureInfo.InvariantCulture)
            If TypeOf value Is Decimal Then Return CDbl(value)
            Dim s As String = TryCast(value, String), d As String = Nothing
            If s IsNot Nothing AndAlso ToDateText(s, d) Then Return d
            Return value
        End Function

        ''' <summary>A value as Jet stored it in a column of the given declared type: text written to a
        ''' numeric column becomes a number ("1,200", "￥1,200" → 1200; "" → NULL).</summary>
        Friend Function ToColumn(ByVal value As Object, ByVal declaredType As String) As Object
            Dim s As String = TryCast(value, String)
            If s Is Nothing OrElse Not IsNumericType(declaredType) Then Return ToDb(value)
            s = s.Replace("￥", "").Replace("¥", "").Replace("\", "").Trim()
            If s = "" Then Return DBNull.Value
            Dim n As Decimal
            If Not Decimal.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, n) Then Return value
            If n = Decimal.Truncate(n) AndAlso Math.Abs(n) <= Long.MaxValue Then Return CLng(n)
            Return CDbl(n)
        End Function

        ''' <summary>SQLite's numeric affinities, date columns left out.</summary>
        Private Function IsNumericType(ByVal declaredType As String) As Boolean
            Dim t As String = declaredType.ToUpperInvariant()
            If t = "" OrElse t.Contains("DATE") OrElse t.Contains("TIME") Then Return False
            Return Not (t.Contains("CHAR") OrElse t.Contains("CLOB") OrElse t.Contains("TEXT") OrElse t.Contains("BLOB"))
        End Function

        ''' <summary>A column value as Jet gave it back: NULL as DBNull, dates as Date, a whole number that
        ''' fits as Integer (Jet's Long Integer is 32 bits; `Dim id As Integer? = ma.ExecuteScalar(…)` needs it).</summary>
        Friend Function ReadValue(ByVal reader As SqliteDataReader, ByVal i As Integer) As Object
            If reader.IsDBNull(i) Then Return DBNull.Value
            Dim t As String = If(reader.GetDataTypeName(i), "").ToUpperInvariant()
            Dim value As Object
            If t.Contains("DATE") OrElse t.Contains("TIME") Then
                value = reader.GetString(i)
            Else
                value = reader.GetValue(i)
            End If
            Dim s As String = TryCast(value, String)
            If s IsNot Nothing AndAlso StoredDate.IsMatch(s) Then
                Return Date.ParseExact(s, DateFormat, CultureInfo.InvariantCulture)
            End If
            If TypeOf value Is Long AndAlso Integer.MinValue <= CLng(value) AndAlso CLng(value) <= Integer.MaxValue Then Return CInt(value)
            Return value
        End Function

        ''' <summary>
        ''' Brings Jet SQL to SQLite: #date# literals and date texts to the stored form, TOP n to LIMIT n,
        ''' LEFT( to JETLEFT(, &amp; to ||. String literals are left alone otherwise. names gets the
        ''' @names in the order they first appear (Jet bound them by that position).
        ''' </summary>
        Friend Function Translate(ByVal sql As String, ByVal names As List(Of String)) As String
            Dim sb As New StringBuilder()
            Dim limits As New Stack(Of String)
            limits.Push(Nothing)
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c OrElse c = """"c Then
                    Dim j As Integer = i + 1
                    While j < sql.Length
                        If sql(j) = c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = c Then j += 1 Else Exit While
                        End If
                        j += 1
                    End While
                    Dim literal As String = sql.Substring(i, Math.Min(j + 1, sql.Length) - i)
                    Dim d As String = Nothing
                    If c = "'"c AndAlso literal.Length >= 2 AndAlso ToDateText(literal.Substring(1, literal.Length - 2), d) Then literal = "'" & d & "'"
                    sb.Append(literal)
                    i = j + 1
                ElseIf c = "#"c Then
                    Dim j As Integer = sql.IndexOf("#"c, i + 1)
                    Dim d As String = Nothing
                    If j > i AndAlso ToDateText(sql.Substring(i + 1, j - i - 1), d) Then
                        sb.Append("'").Append(d).Append("'")
                        i = j + 1
                    Else
                        sb.Append(c)
                        i += 1
                    End If
                ElseIf c = "&"c Then
                    sb.Append("||")
                    i += 1
                ElseIf c = "("c Then
                    limits.Push(Nothing)
                    sb.Append(c)
                    i += 1
                ElseIf c = ")"c Then
                    If limits.Count > 1 Then
                        Dim n As String = limits.Pop()
                        If n IsNot Nothing Then sb.Append(" LIMIT ").Append(n)
                    End If
                    sb.Append(c)
                    i += 1
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c Then
                    Dim j As Integer = i + 1
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    Dim word As String = sql.Substring(i, j - i)
                    i = j
                    If c = "@"c Then
                        If Not names.Contains(word, StringComparer.OrdinalIgnoreCase) Then names.Add(word)
                    ElseIf word.Equals("SELECT", StringComparison.OrdinalIgnoreCase) Then
                        Dim m As Match = TopClause.Match(sql, i)
                        If m.Success Then
                            limits.Pop()
                            limits.Push(m.Groups(1).Value)
                            i += m.Length
                        End If
                    ElseIf word.Equals("LEFT", StringComparison.OrdinalIgnoreCase) AndAlso sql.Substring(i).TrimStart().StartsWith("(") Then
                        word = "JETLEFT"
                    End If
                    sb.Append(word)
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            If limits.Peek() IsNot Nothing Then sb.Append(" LIMIT ").Append(limits.Peek())
            Return sb.ToString()
        End Function

    End Module

    ''' <summary>Jet's VAL(): the number at the start of a text (VB's Val, which Jet shared), NULL stays NULL.</summary>
    <SqliteFunction(Name:="VAL", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetVal
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse args(0) Is DBNull.Value Then Return DBNull.Value
            Return Conversion.Val(Convert.ToString(args(0), CultureInfo.InvariantCulture))
        End Function
    End Class

    ''' <summary>Jet's LEFT(text, n) (LEFT is a join word in SQLite, so the SQL calls it JETLEFT).</summary>
    <SqliteFunction(Name:="JETLEFT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetLeft
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse args(0) Is DBNull.Value Then Return DBNull.Value
            Dim s As String = Convert.ToString(args(0), CultureInfo.InvariantCulture)
            Return s.Substring(0, Math.Min(Math.Max(CInt(args(1)), 0), s.Length))
        End Function
    End Class

End Namespace
