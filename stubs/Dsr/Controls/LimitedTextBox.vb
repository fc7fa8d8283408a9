' Stand-in for the maker's numeric text box (Dsr.Controls.LimitedTextBox): only a whole number
' of its InputTextType (Currency also takes the yen sign and thousands commas) within MinValue to
' MaxValue can be entered; a negative value is drawn in MinusColor.

Namespace Dsr.Controls

    Public Class LimitedTextBox
        Inherits TextBox

        Public Enum TextType
            Number
            Currency
        End Enum

        Public Property InputTextType As TextType = TextType.Number
        Public Property MinValue As Double = Double.MinValue
        Public Property MaxValue As Double = Double.MaxValue
        Public Property MinusColor As Color = SystemColors.WindowText

        Private lastText As String = ""

        ''' <summary>The text as a number without the yen sign and commas; "" and "-" while typing.</summary>
        Private Function Plain(ByVal s As String) As String
            s = s.Trim().Replace(",", "")
            If InputTextType = TextType.Currency Then s = s.Replace("\", "").Replace("¥", "").Replace("￥", "")
            Return s
        End Function

        Private Function Acceptable(ByVal s As String) As Boolean
            Dim p As String = Plain(s)
            If p = "" Then Return True
            If p = "-" Then Return MinValue < 0
            If Not System.Text.RegularExpressions.Regex.IsMatch(p, "^-?[0-9]+$") Then Return False
            ' Only the bound on the value's own side is checked while typing, so that 1 may still
            ' become 15 where MinValue is 10; OnLeave brings the rest into range.
            Dim v As Double = CDbl(p)
            Return v <= Math.Max(MaxValue, 0) AndAlso Math.Min(MinValue, 0) <= v
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not Acceptable(Text) Then
                Dim pos As Integer = Math.Max(0, SelectionStart - (Text.Length - lastText.Length))
                Text = lastText
                SelectionStart = Math.Min(pos, Text.Length)
                Return
            End If
            lastText = Text
            Dim p As String = Plain(Text)
            ForeColor = If(p <> "" AndAlso p <> "-" AndAlso CDbl(p) < 0, MinusColor, SystemColors.WindowText)
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Dim p As String = Plain(Text)
            If p = "-" Then
                Text = ""
            ElseIf p <> "" AndAlso CDbl(p) < MinValue Then
                Text = CStr(MinValue)
            ElseIf p <> "" AndAlso CDbl(p) > MaxValue Then
                Text = CStr(MaxValue)
            End If
            MyBase.OnLeave(e)
        End Sub

    End Class

End Namespace
