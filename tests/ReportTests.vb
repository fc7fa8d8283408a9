Imports System.Reflection
Imports Dsr.DB
Imports TelreLin
Imports TelreLin.Tests.FormRunner
Imports TelreLin.Tests.StepRunner

''' <summary>
''' The daily report (FormReport) with its editors: what it lists for a user and a range, writing one's own
''' report, commenting on another's day and the receiver reading it, CSV and print; and the range, category
''' and who-may-write rules they rest on.
''' </summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts from a new "reports" database with two users and one customer. &amp;HFF
    ''' sets every category bit, so all six boxes start ticked. DateRangeType 2 opens on the current
    ''' Sunday-to-Saturday week, as the range test shows.
    ''' </summary>
    Public Sub New()
        ReportData.Create("reports")
        Ini.Report.SearchDataFlag = &HFF
        Ini.Report.DateRangeType = 2
        Ini.Report.ShowAllDetail = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Replaces the user that LogIn set, so no test inherits the previous test's user.
        User.Current = New User()
    End Sub

    Private Shared Function Listed(ByVal f As FormReport) As List(Of FormReport.BaseReportData)
        ' Reads the form's private "reports" list by reflection. It holds the entries the grid
        ' shows, including rows of kind None. If the field is renamed, GetField returns Nothing
        ' and GetValue throws.
        Return CType(GetType(FormReport).GetField("reports", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), List(Of FormReport.BaseReportData))
    End Function

    Private Shared Function Kinds(ByVal f As FormReport) As List(Of FormReport.DataTypes)
        ' Drops the None entries so comparisons see only data rows, in listed order.
        Return Listed(f).Select(Function(r) r.DataType).Where(Function(t) t <> FormReport.DataTypes.None).ToList()
    End Function

    ''' <summary>A step on FormReport once it has listed (its Shown lists after letting the window paint).</summary>
    Private Shared Function OnReport(ByVal act As Action(Of FormReport)) As Func(Of Boolean)
        ' The wait ends once the list has any entry. None entries count, so this works even on an
        ' empty database, as in the report-writing test.
        Return [On](Of FormReport)(act, Function(f) Listed(f).Count > 0)
    End Function

    ''' <summary>Sets the range and searches, as typed into the two date boxes.</summary>
    Private Shared Sub ShowRange(ByVal f As FormReport, ByVal fromDate As Date, ByVal toDate As Date)
        Field(Of TextBox)(f, "ctbStartDate").Text = fromDate.ToString("yyyy/MM/dd")
        Field(Of TextBox)(f, "ctbEndDate").Text = toDate.ToString("yyyy/MM/dd")
        ' The search reads the typed dates, so both boxes must be set before the click.
        Field(Of Button)(f, "btnSearch").PerformClick()
    End Sub

    ''' <summary>Selects the first row of the given kind on the day (None: the day's first row).</summary>
    Private Shared Sub SelectRow(ByVal f As FormReport, ByVal day As Date, Optional ByVal kind As FormReport.DataTypes = FormReport.DataTypes.None)
        Dim list As List(Of FormReport.BaseReportData) = Listed(f)
        ' Assumes the list and the grid share row order. FindIndex gives -1 when nothing matches,
        ' and Rows(-1) then throws.
        Dim i As Integer = list.FindIndex(Function(r) r.SDate.Date = day.Date AndAlso (kind = FormReport.DataTypes.None OrElse r.DataType = kind))
        Dim dgv As DataGridView = Field(Of DataGridView)(f, "dgvList")
        ' Clearing first leaves exactly one selected row for the toolbar buttons to act on.
        dgv.ClearSelection()
        dgv.Rows(i).Selected = True
    End Sub

    Private Shared Function Value(ByVal sql As String) As Object
        ' Opens a new read-only connection on each call, so it sees what the form has committed;
        ' ExecuteScalar returns the first column of the first row.
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Return ma.ExecuteScalar(sql, Nothing, Nothing)
        End Using
    End Function

    <Fact>
    Public Sub Timeline_ListsTheChosenUsersContactsSchedulesNoticesSalesReportsAndComments_InTheRange()
        ' User 1's rows use ids 1 upward and user 2's use ids from 11. Each OneOfEach comment is
        ' written by the other user, because 3 - 1 = 2 and 3 - 2 = 1.
        ReportData.OneOfEach(1, 1)
        ReportData.OneOfEach(2, 11)
        ' A schedule that is not shared, and a report one week after Day; neither may be listed.
        ReportData.Schedule(21, ReportData.Day.AddHours(15), "<1>", False, "個人の予定")
        ReportData.Report(22, 1, ReportData.Day.AddDays(7), "翌週の日報")
        ReportData.LogIn(1)
        Dim mine, hers As List(Of FormReport.BaseReportData)
        Call New StepRunner().Run(New FormReport(),
            OnReport(Sub(f)
                         ShowRange(f, New Date(2024, 1, 14), New Date(2024, 1, 20))
                         mine = Listed(f).ToList()
                         ' Choosing the user lists again at once, with no search click.
                         Field(Of ToolStripComboBox)(f, "tscbUser").SelectedItem = 2
                         hers = Listed(f).ToList()
                     End Sub))

        ' Sorted by enum value, so the order in which the form lists the kinds does not matter.
        Assert.Equal({FormReport.DataTypes.Contact, FormReport.DataTypes.Sales, FormReport.DataTypes.Schedule,
                      FormReport.DataTypes.EventFinish, FormReport.DataTypes.Report, FormReport.DataTypes.Comment},
                     mine.Select(Function(r) r.DataType).Where(Function(t) t <> FormReport.DataTypes.None).OrderBy(Function(t) t).ToArray())
        Assert.Equal(6, mine.Where(Function(r) r.DataType = FormReport.DataTypes.None).Count())
        Dim text As String = String.Join("|", mine.Select(Function(r) r.Detail))
        Assert.Contains("打合せ1", text)
        Assert.Contains("日報1", text)
        Assert.DoesNotContain("個人の予定", text)
        Assert.DoesNotContain("翌週の日報", text)
        ' The Contains check for 日報1 would also match 日報11, so user 2's report is excluded
        ' separately here.
        Assert.DoesNotContain("日報11", text)
        Assert.Contains("日報11", String.Join("|", hers.Select(Function(r) r.Detail)))
    End Sub

    <Fact>
    Public Sub WriteReport_StartsFromTheTemplate_AndTheSameDayOpensItAgainToEdit()
        ' The template is stored in the database, and the editor's text starts from it.
        DataBase.Master.SetDailyReportTemplate("【本日の業務】" & vbCrLf)
        ReportData.LogIn(1)
        Dim template, secondTitle, secondText As String
        Dim listed As List(Of FormReport.DataTypes) = Nothing
        Call New StepRunner().Run(New FormReport(),
            OnReport(Sub(f)
                         ' The default week range contains Today, so a row for Today exists even
                         ' with no data.
                         SelectRow(f, Today)
                         Click(f, "tsbReport")
                     End Sub),
            [On](Of FormEditReport)(Sub(edit)
                                        template = Field(Of TextBox)(edit, "txtDetail").Text
                                        Field(Of TextBox)(edit, "txtDetail").Text &= "テスト商事を訪問"
                                        Click(edit, "tsbSave")
                                    End Sub),
            [On](Of FormReport)(Sub(f)
                                    listed = Kinds(f)
                                    SelectRow(f, Today)
                                    Click(f, "tsbReport")
                                End Sub, Function(f) Kinds(f).Contains(FormReport.DataTypes.Report)),
            [On](Of FormEditReport)(Sub(edit)
                                        secondTitle = edit.Text
                                        secondText = Field(Of TextBox)(edit, "txtDetail").Text
                                    End Sub))

        Assert.Equal("【本日の業務】" & vbCrLf, template)
        Assert.Contains(FormReport.DataTypes.Report, listed)
        ' Opening the same day again gives the edit title and the saved text, and the row count
        ' below shows that no second row was inserted.
        Assert.Equal("日報－修正－", secondTitle)
        Assert.Equal("【本日の業務】" & vbCrLf & "テスト商事を訪問", secondText)
        Assert.Equal(1, TestDataBase.Count("T_REPORT"))
        Assert.Equal(1, CInt(Value("SELECT TANTOU_ID FROM T_REPORT")))
        Assert.Equal(Today, CDate(Value("SELECT SDATE FROM T_REPORT")))
    End Sub

    ''' <summary>A comment on another's day is unread; its writer opening it leaves it so, its receiver's opening marks it read.</summary>
    <Fact>
    Public Sub Comment_OnAnotherUsersDay_IsReadOnlyWhenItsReceiverOpensIt()
        ReportData.Report(1, 1, ReportData.Day, "日報1")
        ReportData.LogIn(2)
        Dim afterWriterOpened As Object = Nothing
        Call New StepRunner().Run(New FormReport(),
            OnReport(Sub(f)
                         ' Chosen before ShowRange, so the search runs for user 1's days while
                         ' user 2 is logged in.
                         Field(Of ToolStripComboBox)(f, "tscbUser").SelectedItem = 1
                         ShowRange(f, New Date(2024, 1, 14), New Date(2024, 1, 20))
                         SelectRow(f, ReportData.Day, FormReport.DataTypes.Report)
                         Click(f, "tsbComment")
                     End Sub),
            [On](Of FormEditComment)(Sub(edit)
                                         Field(Of TextBox)(edit, "txtDetail").Text = "お疲れさまでした"
                                         Click(edit, "tsbSave")
                                     End Sub),
            [On](Of FormReport)(Sub(f)
                                    SelectRow(f, ReportData.Day, FormReport.DataTypes.Comment)
                                    Click(f, "tsbOpen")
                                End Sub, Function(f) Kinds(f).Contains(FormReport.DataTypes.Comment)),
            [On](Of FormEditComment)(Sub(edit) afterWriterOpened = Value("SELECT STATUS FROM T_REPORT_COMMENT")))
        ' Traced: user 2 wrote to user 1 on Day, which is 2024/01/17.
        Assert.Equal("2,1,2024/01/17,お疲れさまでした", String.Join(",", Value("SELECT FROM_TANTOU_ID FROM T_REPORT_COMMENT"),
            Value("SELECT TO_TANTOU_ID FROM T_REPORT_COMMENT"), CDate(Value("SELECT SDATE FROM T_REPORT_COMMENT")).ToString("yyyy/MM/dd"),
            Value("SELECT DETAIL FROM T_REPORT_COMMENT")))
        Assert.Equal(0, CInt(afterWriterOpened))

        ReportData.LogIn(1)
        Dim opened As String = ""
        ' This constructor, given a comment id, goes straight to the comment editor; its only step
        ' is that editor.
        Call New StepRunner().Run(New FormReport(CLng(Value("SELECT COMMENT_ID FROM T_REPORT_COMMENT"))),
            [On](Of FormEditComment)(Sub(edit) opened = Field(Of TextBox)(edit, "txtDetail").Text))
        Assert.Equal("お疲れさまでした", opened)
        ' Only the receiver's opening sets the status to 1.
        Assert.Equal(1, CInt(Value("SELECT STATUS FROM T_REPORT_COMMENT")))
    End Sub

    <Fact>
    Public Sub Export_WritesTheShownRowsAsCsv()
        ReportData.OneOfEach(1, 1)
        ReportData.LogIn(1)
        Dim path As String = IO.Path.Combine(MySetting.ApplicationFolder, "日報.csv")
        ' Deleted first so the lines read below come from this run.
        If IO.File.Exists(path) Then IO.File.Delete(path)
        Dim shown As Integer
        ' The runner is given Yes and OK as answers for the questions the export asks.
        Call New StepRunner(DialogResult.Yes, DialogResult.OK).Run(New FormReport(),
            OnReport(Sub(f)
                         ShowRange(f, New Date(2024, 1, 14), New Date(2024, 1, 20))
                         shown = Listed(f).Count
                         Click(f, "tsbExport")
                     End Sub),
            SaveFileAs(path))

        Dim lines As String() = IO.File.ReadAllLines(path, MySetting.ShiftJisEncoding)
        ' shown counts None entries too, so each listed entry, data or not, writes one line
        ' starting with a quoted date.
        Assert.Equal(shown, lines.Where(Function(l) l.StartsWith("""2024年")).Count())
        Assert.Contains("""2024年01月17日(水)"",""日報"",""提出者：山田"","""","""",""日報1""", lines)
    End Sub

    ''' <summary>A step that answers Mono's save dialog with a full path.</summary>
    Friend Shared Function SaveFileAs(ByVal path As String) As Func(Of Boolean)
        Return Function()
                   ' dlg?. yields Nothing when no dialog is open, and OrElse then stops before
                   ' dlg.AcceptButton is read.
                   Dim dlg As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.GetType().Name = "DialogForm" AndAlso o.Visible)
                   ' The file name box gets the suggested name once the dialog has loaded.
                   Dim name As ComboBox = dlg?.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.Text.EndsWith(".csv"))
                   ' Returns False while the dialog is missing, not yet filled with a .csv name,
                   ' or lacks an accept button.
                   If name Is Nothing OrElse dlg.AcceptButton Is Nothing Then Return False
                   name.Text = path
                   dlg.AcceptButton.PerformClick()
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub Print_PreviewsTheShownRows_OnAsManyPagesAsTheyNeed()
        ' One day of data, but the range from Jan 1 to Mar 31, 2024 spans 31 + 29 + 31 = 91 days,
        ' so more than 90 entries are listed.
        ReportData.OneOfEach(1, 1)
        ReportData.LogIn(1)
        Dim pages As Integer
        Dim rows As Integer
        Call New StepRunner(DialogResult.Yes).Run(New FormReport(),
            OnReport(Sub(f)
                         ShowRange(f, New Date(2024, 1, 1), New Date(2024, 3, 31))
                         rows = Listed(f).Count
                         Click(f, "tsbPrint")
                     End Sub),
            [On](Of ComPrintLibrary.DialogPrint)(Sub(dlg)
                                                     Dim document = dlg.Controls.OfType(Of PrintPreviewControl).First().Document
                                                     ' Renders the pages into memory instead of sending
                                                     ' them to a printer; the length of the page info is
                                                     ' the page count.
                                                     Dim controller As New Drawing.Printing.PreviewPrintController()
                                                     document.PrintController = controller
                                                     document.Print()
                                                     pages = controller.GetPreviewPageInfo().Length
                                                 End Sub))
        Assert.True(rows > 90)
        Assert.InRange(pages, 2, 10)
    End Sub

    ''' <summary>日報記述 only for oneself, コメント only to another user; the admin writes no report.</summary>
    <Fact>
    Public Sub Buttons_OwnReportOnly_CommentsOnlyToOthers_NoReportForTheAdmin()
        Dim states As New List(Of String)
        ' V means the report button is visible, R that it is enabled, and C that the comment
        ' button is enabled.
        Dim record = Sub(f As FormReport) states.Add(String.Format("{0}{1}{2}", If(Field(Of ToolStripItem)(f, "tsbReport").Visible, "V", "-"),
                                                                   If(Field(Of ToolStripItem)(f, "tsbReport").Enabled, "R", "-"),
                                                                   If(Field(Of ToolStripItem)(f, "tsbComment").Enabled, "C", "-")))
        ReportData.LogIn(1)
        Call New StepRunner().Run(New FormReport(),
            OnReport(Sub(f)
                         record(f)
                         Field(Of ToolStripComboBox)(f, "tscbUser").SelectedItem = 2
                         record(f)
                     End Sub))
        User.Current = New User()
        Call New StepRunner().Run(New FormReport(),
            OnReport(Sub(f)
                         Field(Of ToolStripComboBox)(f, "tscbUser").SelectedItem = 1
                         record(f)
                     End Sub))
        ' Traced: user 1 on their own list gives VR-, user 1 viewing user 2 gives V-C, and a new
        ' User() viewing user 1 gives --C.
        Assert.Equal({"VR-", "V-C", "--C"}, states.ToArray())
    End Sub

    ''' <summary>The range: the default of Ini.Report.DateRangeType, then the day, week and month steps from the start date.</summary>
    <Fact>
    Public Sub Range_DefaultsToDayWeekOrMonth_AndTheStepsMoveIt()
        ReportData.LogIn(1)
        Dim ranges As New List(Of String)
        ' Value is read late-bound through Object, so the boxes' own date values are used instead
        ' of their text.
        Dim record = Sub(f As FormReport) ranges.Add(CDate(Field(Of Object)(f, "ctbStartDate").Value).ToString("MM/dd") & "-" &
                                                     CDate(Field(Of Object)(f, "ctbEndDate").Value).ToString("MM/dd"))
        For Each rangeType As Integer In {1, 2, 3}
            Ini.Report.DateRangeType = rangeType
            Call New StepRunner().Run(New FormReport(), OnReport(record))
        Next
        Call New StepRunner().Run(New FormReport(),
            OnReport(Sub(f)
                         ShowRange(f, ReportData.Day, ReportData.Day)
                         ' Each step moves from the current start. From 01/17, the next week is
                         ' 01/21-01/27 and the previous month is 12/01-12/31. From 12/01, the next
                         ' day is 01/01, the previous day is 12/31 and the next month is
                         ' 01/01-01/31. From 01/01, the previous week is 12/24-12/30.
                         For Each name As String In {"btnNextWeek", "btnPrevMonth", "btnNextDay", "btnPrevDay", "btnNextMonth", "btnPrevWeek"}
                             Field(Of Button)(f, name).PerformClick()
                             record(f)
                         Next
                     End Sub))

        ' Subtracting DayOfWeek gives this week's Sunday, matching the Sunday-to-Saturday week
        ' that type 2 shows.
        Dim sunday As Date = Today.AddDays(-Today.DayOfWeek)
        Dim first As New Date(Today.Year, Today.Month, 1)
        Assert.Equal({Today.ToString("MM/dd") & "-" & Today.ToString("MM/dd"),
                      sunday.ToString("MM/dd") & "-" & sunday.AddDays(6).ToString("MM/dd"),
                      first.ToString("MM/dd") & "-" & first.AddMonths(1).AddDays(-1).ToString("MM/dd"),
                      "01/21-01/27", "12/01-12/31", "01/01-01/01", "12/31-12/31", "01/01-01/31", "12/24-12/30"}, ranges.ToArray())
    End Sub

    ''' <summary>The categories: Ini.Report.SearchDataFlag ticks the boxes, and only ticked kinds are listed.</summary>
    <Fact>
    Public Sub Categories_TheSavedFlagTicksTheBoxes_AndOnlyTickedKindsAreListed()
        ReportData.OneOfEach(1, 1)
        ReportData.LogIn(1)
        ' &H30 sets the bits for the fifth and sixth boxes, giving "000011" in the order read
        ' below.
        Ini.Report.SearchDataFlag = &H10 Or &H20
        Dim boxes As String = ""
        Dim before, after As List(Of FormReport.DataTypes)
        Call New StepRunner().Run(New FormReport(),
            OnReport(Sub(f)
                         boxes = String.Concat({"chkContact", "chkSchedule", "chkEvent", "chkSales", "chkDailyReport", "chkComment"}.Select(Function(n) If(Field(Of CheckBox)(f, n).Checked, "1", "0")))
                         ShowRange(f, ReportData.Day, ReportData.Day)
                         before = Kinds(f)
                         Field(Of CheckBox)(f, "chkSchedule").Checked = True
                         Field(Of CheckBox)(f, "chkComment").Checked = False
                         Field(Of Button)(f, "btnSearch").PerformClick()
                         after = Kinds(f)
                     End Sub))
        Assert.Equal("000011", boxes)
        Assert.Equal({FormReport.DataTypes.Report, FormReport.DataTypes.Comment}, before.ToArray())
        ' Kinds is not sorted here, so on the same day a schedule is listed before a report.
        Assert.Equal({FormReport.DataTypes.Schedule, FormReport.DataTypes.Report}, after.ToArray())
    End Sub

End Class
