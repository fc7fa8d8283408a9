' Stand-in for the maker's date text box (Dsr.Controls.DateTimeTextBox): a text box for a date
' that, on leaving, writes a date typed as 2024/1/5, 20240105 or 240105 in MaskedFormat; IsDate
' tells whether the text is a date.

Namespace Dsr.Controls

    Public Class DateTimeTextBox
        Inherits TextBox

        Public Property MaskedFormat As String = "yyyy/MM/dd"

        Public ReadOnly Property IsDate As Boolean
            Get
                Return Information.IsDate(Text)
            End Get
        End Property

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Dim d As Date? = DateText.Parse(Text)
            If d.HasValue Then Text = d.Value.ToString(MaskedFormat)
            MyBase.OnLeave(e)
        End Sub

    End Class

    ''' <summary>Reads a typed date: any date text of the culture, or digits yyyyMMdd / yyMMdd.</summary>
    Friend Module DateText

        Public Function Parse(ByVal text As String) As Date?
            Dim s As String = text.Trim()
            If s.Length = 6 AndAlso IsNumeric(s) Then s = "20" & s
            If s.Length = 8 AndAlso IsNumeric(s) Then s = s.Insert(6, "/").Insert(4, "/")
            If Information.IsDate(s) Then Return CDate(s)
            Return Nothing
        End Function

    End Module

End Namespace
