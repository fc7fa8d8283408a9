Option Strict On
Option Explicit On 

Namespace Utility
    Public Class Format
        ''' <summary>
        ''' Template for the row-count label; the number is padded to CountLength characters so the
        ''' label width stays steady.
        ''' </summary>
        Public Const CountFormat As String = "表示件数 {0} 件"
        Public Const CountLength As Integer = 9

        Public Shared Sub SetLabelCount(ByVal lbl As System.Windows.Forms.Label, ByVal count As Integer)
            ' N0 adds group separators before padding, so 1234 becomes "1,234" and then gets four
            ' leading spaces to fill 9 characters; counts longer than 9 characters are not
            ' truncated.
            Dim s = String.Format(CountFormat, count.ToString("N0").PadLeft(CountLength))

            lbl.Text = s
        End Sub

        ''' <summary>
        ''' Stringの日付をStringのyyyy/MM/dd型にします
        ''' cf.YYYYMMDDタイプを遠慮なく渡してください。
        ''' </summary>
        ''' <param name="str"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function ToShortDateString(ByVal str As String) As String
            ' Anything that IsDate accepts is reformatted here; compact digit strings fail IsDate
            ' and reach the slicing below.
            If IsDate(str) = True Then
                Return CDate(str).ToString("yyyy/MM/dd")
            End If

            If str.Length < 8 Then
                Return ""
            End If

            ' Characters 0 to 3, 4 to 5 and 6 to 7 are taken as year, month and day without
            ' checking that they are digits, and anything after the eighth character is ignored.
            Dim yyyy As String = str.Substring(0, 4)
            Dim MM As String = str.Substring(4, 2)
            Dim dd As String = str.Substring(6, 2)
            Dim result As String = String.Format("{0}/{1}/{2}", yyyy, MM, dd)

            Return result
        End Function

        Public Shared Function ToLongDateString(ByVal str As String) As String
            ' Seconds are always written as 00 in both branches.
            If IsDate(str) = True Then
                Dim dt As Date = CDate(str)
                Return dt.ToString("yyyy/MM/dd HH:mm:00")
            End If

            ' The compact form needs 12 characters: year, month, day, hour and minute start at
            ' positions 0, 4, 6, 8 and 10.
            If str.Length < 12 Then
                Return ""
            End If
            Dim yyyy As String = str.Substring(0, 4)
            Dim MM As String = str.Substring(4, 2)
            Dim dd As String = str.Substring(6, 2)
            Dim HH As String = str.Substring(8, 2)
            Dim min As String = str.Substring(10, 2)
            Dim result As String = String.Format("{0}/{1}/{2} {3}:{4}:00", yyyy, MM, dd, HH, min)

            Return result
        End Function

        Public Shared Function CSVEscape(ByVal str As String) As String
            ' Doubles any embedded quotes and then wraps the whole value in quotes, so a"b becomes
            ' "a""b".
            Dim s As String = """"

            str = str.Replace(s, s & s)
            str = s & str & s

            Return str
        End Function

        Public Shared Function ToHtmlEncode(ByVal str As String) As String
            Dim r As String = System.Web.HttpUtility.HtmlEncode(str)

            Return r
        End Function

        ''' <summary>
        ''' Normalises an hour combo box on Leave: numeric text is clamped to 0 to 23 and rounded by
        ''' CInt, so "30" gives "23", "-5" gives "00" and "7.6" gives "08"; non-numeric text becomes
        ''' "00".
        ''' </summary>
        Public Shared Sub HourComboBoxLeave(ByVal sender As Object, ByVal e As System.EventArgs)
            If TypeOf (sender) Is System.Windows.Forms.ComboBox Then
                Dim cmb As System.Windows.Forms.ComboBox _
                    = CType(sender, System.Windows.Forms.ComboBox)

                Dim str As String = cmb.Text
                Dim n As Integer = 0
                If IsNumeric(str) = True Then
                    n = CInt(Math.Max(0, Math.Min(23, CDbl(str))))
                End If

                Dim r = n.ToString("00")

                cmb.Text = r
            End If
        End Sub


        ''' <summary>
        ''' Same as the hour handler but with a range of 0 to 59, so "5" becomes "05" and "75"
        ''' becomes "59".
        ''' </summary>
        Public Shared Sub MinuteComboBoxLeave(ByVal sender As Object, ByVal e As System.EventArgs)
            If TypeOf (sender) Is System.Windows.Forms.ComboBox Then
                Dim cmb As System.Windows.Forms.ComboBox _
                    = CType(sender, System.Windows.Forms.ComboBox)

                Dim str As String = cmb.Text
                Dim n As Integer = 0
                If IsNumeric(str) = True Then
                    n = CInt(Math.Max(0, Math.Min(59, CDbl(str))))
                End If

                Dim r = n.ToString("00")

                cmb.Text = r
            End If
        End Sub
    End Class
End Namespace
