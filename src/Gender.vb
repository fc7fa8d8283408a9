Option Strict Off
Option Explicit On

Public Class Gender

    ''' <summary>
    ''' Enum values match the string codes "1" to "3" used by the two functions below.
    ''' </summary>
    Public Enum Types
        Male = 1
        Female = 2
        Other = 3
    End Enum

    ''' <summary>
    ''' Maps a code to its display label; any other code, including an empty string, yields an empty
    ''' string.
    ''' </summary>
    Public Shared Function GetGenderStr(ByVal code As String) As String
        Select Case code
            Case "1"
                Return "男性"
            Case "2"
                Return "女性"
            Case "3"
                Return "その他（企業など）"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Reverse lookup that accepts both the short and the long third label; unrecognised text gives
    ''' "0", not an empty string.
    ''' </summary>
    Public Shared Function GetGenderCode(ByVal str As String) As String
        Select Case str
            Case "男性"
                Return "1"
            Case "女性"
                Return "2"
            Case "その他", "その他（企業など）"
                Return "3"
            Case Else
                Return "0"
        End Select
    End Function
End Class
