' Stand-in for the maker's calendar text box (Dsr.Controls.CalendarTextBox): a text box holding
' a date written in DateFormat; Value reads and writes that date (Nothing when the text is not a
' date), IsDate tells whether it is one.

Namespace Dsr.Controls

    Public Class CalendarTextBox
        Inherits TextBox

        Public Property DateFormat As String = "yyyy/MM/dd"

        Public ReadOnly Property IsDate As Boolean
            Get
                Return Information.IsDate(Text)
            End Get
        End Property

        Public Property Value As Object
            Get
                If IsDate Then Return CDate(Text)
                Return Nothing
            End Get
            Set(ByVal value As Object)
                Text = If(Information.IsDate(value), CDate(value).ToString(DateFormat), "")
            End Set
        End Property

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Dim d As Date? = DateText.Parse(Text)
            If d.HasValue Then Text = d.Value.ToString(DateFormat)
            MyBase.OnLeave(e)
        End Sub

    End Class

End Namespace
