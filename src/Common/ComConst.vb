''' <summary>Colours and HTML pieces shared by the lists.</summary>
Public Class ComConst

    ''' <summary>Colours of the navigation's kinds of entries and of their selected rows.</summary>
    Public Class FormColor
        Public Shared ReadOnly Property ScheduleColor As Color = Color.FromArgb(221, 235, 255)
        Public Shared ReadOnly Property SelectionScheduleColor As Color = Color.FromArgb(160, 196, 245)
        Public Shared ReadOnly Property EventColor As Color = Color.FromArgb(255, 236, 214)
        Public Shared ReadOnly Property SelectionEventColor As Color = Color.FromArgb(250, 200, 150)
        Public Shared ReadOnly Property ContactColor As Color = Color.FromArgb(226, 245, 220)
        Public Shared ReadOnly Property SelectionContactColor As Color = Color.FromArgb(170, 220, 155)
        Public Shared ReadOnly Property DailyReportColor As Color = Color.FromArgb(240, 228, 250)
        Public Shared ReadOnly Property SelectionDailyReportColor As Color = Color.FromArgb(205, 180, 235)
        Public Shared ReadOnly Property ProjectColor As Color = Color.FromArgb(255, 250, 210)
        Public Shared ReadOnly Property SelectionProjectColor As Color = Color.FromArgb(240, 225, 140)
        Public Shared ReadOnly Property ProjectCommentColor As Color = Color.FromArgb(235, 235, 235)
        Public Shared ReadOnly Property SelectionProjectCommentColor As Color = Color.FromArgb(195, 195, 195)
    End Class

    ''' <summary>Row colours: the user's own open contacts, and the days of the report list.</summary>
    Public Class MyColor
        Public Shared ReadOnly Property Mine As Color = Color.FromArgb(255, 240, 240)
        Public Shared ReadOnly Property SelectionMine As Color = Color.FromArgb(240, 170, 170)
        Public Shared ReadOnly Property Everyday As Color = Color.White
        Public Shared ReadOnly Property Saturday As Color = Color.FromArgb(230, 240, 255)
        Public Shared ReadOnly Property Sunday As Color = Color.FromArgb(255, 230, 230)
        Public Shared ReadOnly Property Holiday As Color = Color.FromArgb(255, 230, 230)
    End Class

    Public Class ContactHtml
        ''' <summary>
        ''' One entry of a contact's body for the pages the contact lists show: its date and writer,
        ''' then its text; entries alternate between the pages' d1 and d2 styles.
        ''' </summary>
        Public Shared Function CreateDetailHtml(ByVal index As Integer, ByVal sdate As Date, ByVal writer As String, ByVal detail As String) As String
            Dim body As String = Utility.Format.ToHtmlEncode(If(detail, "")).Replace(vbCrLf, vbLf).Replace(vbLf, "<br>")
            Return String.Format("<div class=""{0}""><p><b>{1}</b>　記入者：{2}</p><p>{3}</p></div>",
                                 If(index Mod 2 = 0, "d1", "d2"),
                                 Utility.Format.ToHtmlEncode(sdate.ToString("yyyy/MM/dd(ddd) HH:mm")),
                                 Utility.Format.ToHtmlEncode(writer),
                                 body)
        End Function
    End Class

End Class
