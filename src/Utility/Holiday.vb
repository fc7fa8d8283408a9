Option Strict On
Option Explicit On 

Imports Dsr.DB
Imports Dsr.DB.MDBAssist

Namespace Utility
    Public Class Holiday
        ''' <summary>
        ''' Holiday names keyed by date as a yyyyMMdd integer; the table is empty until Reload fills
        ''' it, so every lookup reports no holiday before then.
        ''' </summary>
        Private Shared _holidays As New Generic.Dictionary(Of Integer, String)
        ''' <summary>
        ''' Format Error出る可能性のあるstringを渡しても落ちない　汚いようでめちゃ便利
        ''' </summary>
        ''' <param name="dt"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsHoliday(ByVal dt As String) As Boolean
            ' Passing through ToShortDateString lets compact strings work, and unparseable input
            ' returns False instead of throwing.
            Dim str = Format.ToShortDateString(dt)
            If IsDate(str) = False Then Return False
            Return IsHoliday(CDate(str))
        End Function

        ''' <summary>
        ''' 祝日か調べる
        ''' </summary>
        ''' <param name="dt"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsHoliday(ByVal dt As Date) As Boolean
            ' Only the date part is used for the key; the time of day is ignored.
            Dim date_int As Integer = CInt(dt.ToString("yyyyMMdd"))
            If Holidays.ContainsKey(date_int) = True Then
                Return True
            End If

            Return False
        End Function

        ''' <summary>
        ''' Format Error出る可能性のあるstringを渡しても落ちない　汚いようでめちゃ便利
        ''' </summary>
        ''' <param name="dt"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared ReadOnly Property Names(ByVal dt As String) As String
            Get
                Dim str = Format.ToShortDateString(dt)
                If IsDate(str) = False Then Return ""
                Return Names(CDate(str))
            End Get
        End Property

        ''' <summary>
        ''' 祝日の名前を返す
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared ReadOnly Property Names(ByVal dt As Date) As String
            Get
                ' Uses the same key as IsHoliday; a date that is not in the table gives "".
                Dim date_int As Integer = CInt(dt.ToString("yyyyMMdd"))
                If Holidays.ContainsKey(date_int) = True Then
                    Return Holidays(date_int)
                End If

                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Returns the shared dictionary itself, so any change a caller makes affects every later
        ''' lookup.
        ''' </summary>
        Public Shared ReadOnly Property Holidays() As Generic.Dictionary(Of Integer, String)
            Get
                Return _holidays
            End Get
        End Property

        Public Shared Sub Reload()
            Dim sql As String = "SELECT * FROM M_HOLIDAY ORDER BY HOLIDAY_DATE"

            ' Cleared first so that deleted rows disappear; if the query throws, the table is left
            ' empty or only partly filled.
            Holidays.Clear()
            Using ma As New MDBAssist(OpenMode.ReadOnly)
                ma.ExecuteReader(sql)

                While ma.Read()
                    Dim d = CInt(ma("HOLIDAY_DATE", 0))
                    Dim key As String = d.ToString
                    Dim name As String = CStr(ma("HOLIDAY_NAME", ""))

                    ' The stored integer is reformatted and checked with IsDate, so rows whose
                    ' value is not a valid yyyyMMdd date, such as 0, are skipped.
                    key = Format.ToShortDateString(key)
                    If IsDate(key) = True Then
                        ' Assignment is used rather than Add, so a duplicate date keeps the name
                        ' from the last such row in HOLIDAY_DATE order.
                        Holidays(d) = name
                    End If
                End While
            End Using

        End Sub
    End Class
End Namespace
