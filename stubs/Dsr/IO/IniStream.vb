' Stand-in for the maker's ini-file class (Dsr.IO.IniStream): reads and writes a plain
' "[section]" / "key=value" file, with the members Utility/Ini.vb calls.
Imports System.IO
Imports System.Text

Namespace Dsr.IO

    Public Class IniStream

        Private ReadOnly _fileName As String = ""
        Private ReadOnly _sections As New List(Of KeyValuePair(Of String, List(Of KeyValuePair(Of String, String))))

        Public Sub New()
        End Sub

        ''' <summary>Reads the file when it exists; Save("") writes back to it.</summary>
        Public Sub New(ByVal fileName As String)
            _fileName = fileName
            If Not File.Exists(fileName) Then Return
            Dim section As String = ""
            For Each raw As String In File.ReadAllLines(fileName, Encoding.UTF8)
                Dim line As String = raw.Trim()
                If line = "" OrElse line.StartsWith(";") Then Continue For
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    section = line.Substring(1, line.Length - 2).Trim()
                    Continue For
                End If
                Dim eq As Integer = line.IndexOf("="c)
                If eq < 0 Then Continue For
                Add(section, line.Substring(0, eq).Trim(), line.Substring(eq + 1))
            Next
        End Sub

        ''' <summary>Sets a key, replacing the value it had.</summary>
        Public Sub Add(ByVal section As String, ByVal key As String, ByVal value As String)
            Dim keys As List(Of KeyValuePair(Of String, String)) = FindSection(section)
            If keys Is Nothing Then
                keys = New List(Of KeyValuePair(Of String, String))
                _sections.Add(New KeyValuePair(Of String, List(Of KeyValuePair(Of String, String)))(section, keys))
            End If
            Dim i As Integer = keys.FindIndex(Function(k) String.Equals(k.Key, key, StringComparison.OrdinalIgnoreCase))
            Dim pair As New KeyValuePair(Of String, String)(key, If(value, ""))
            If i < 0 Then keys.Add(pair) Else keys(i) = pair
        End Sub

        Public Function GetValueToString(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
            Dim value As String = Nothing
            Return If(TryGetValue(section, key, value), value, defaultValue)
        End Function

        Public Function GetValueToInteger(ByVal section As String, ByVal key As String, ByVal defaultValue As Integer) As Integer
            Dim value As String = Nothing
            Dim result As Integer
            If TryGetValue(section, key, value) AndAlso Integer.TryParse(value.Trim(), result) Then Return result
            Return defaultValue
        End Function

        Public Function GetValueToDecimal(ByVal section As String, ByVal key As String, ByVal defaultValue As Decimal) As Decimal
            Dim value As String = Nothing
            Dim result As Decimal
            If TryGetValue(section, key, value) AndAlso Decimal.TryParse(value.Trim(), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, result) Then Return result
            Return defaultValue
        End Function

        Public Function GetValueToBoolean(ByVal section As String, ByVal key As String, ByVal defaultValue As Boolean) As Boolean
            Dim value As String = Nothing
            Dim result As Boolean
            If TryGetValue(section, key, value) AndAlso Boolean.TryParse(value.Trim(), result) Then Return result
            Return defaultValue
        End Function

        ''' <summary>Writes every section to fileName, or to the file this stream was opened on when it is empty.</summary>
        Public Sub Save(ByVal fileName As String)
            If String.IsNullOrEmpty(fileName) Then fileName = _fileName
            Dim sb As New StringBuilder()
            For Each s In _sections
                sb.Append("[").Append(s.Key).AppendLine("]")
                For Each k In s.Value
                    sb.Append(k.Key).Append("=").AppendLine(k.Value)
                Next
                sb.AppendLine()
            Next
            File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(False))
        End Sub

        Private Function FindSection(ByVal section As String) As List(Of KeyValuePair(Of String, String))
            For Each s In _sections
                If String.Equals(s.Key, section, StringComparison.OrdinalIgnoreCase) Then Return s.Value
            Next
            Return Nothing
        End Function

        Private Function TryGetValue(ByVal section As String, ByVal key As String, ByRef value As String) As Boolean
            Dim keys As List(Of KeyValuePair(Of String, String)) = FindSection(section)
            If keys Is Nothing Then Return False
            Dim i As Integer = keys.FindIndex(Function(k) String.Equals(k.Key, key, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Return False
            value = keys(i).Value
            Return True
        End Function

    End Class

End Namespace
