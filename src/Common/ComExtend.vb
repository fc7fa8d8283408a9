Imports System.Runtime.CompilerServices
Imports System.Text

''' <summary>Helpers for values read from the database and for Shift-JIS byte widths.</summary>
Public Module ComExtend

    Private Function SJis() As Encoding
        Return Encoding.GetEncoding("Shift_JIS")
    End Function

    Public Function IsNullOrEmptyOrDBNull(ByVal value As Object) As Boolean
        Return value Is Nothing OrElse TypeOf value Is DBNull OrElse value.ToString() = ""
    End Function

    ''' <summary>Width in Shift-JIS bytes: a full-width character counts 2.</summary>
    <Extension()>
    Public Function ByteCount(ByVal s As String) As Integer
        Return SJis.GetByteCount(s)
    End Function

    ''' <summary>The whole characters lying within length bytes from byte start.</summary>
    <Extension()>
    Public Function SubStringByte(ByVal s As String, ByVal start As Integer, ByVal length As Integer) As String
        Dim sb As New StringBuilder()
        Dim pos As Integer = 0
        For Each c As Char In s
            Dim w As Integer = SJis.GetByteCount(c.ToString())
            If start <= pos AndAlso pos + w <= start + length Then sb.Append(c)
            pos += w
            If start + length <= pos Then Exit For
        Next
        Return sb.ToString()
    End Function

End Module
