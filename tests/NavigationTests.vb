Imports System.Reflection
Imports Dsr.DB
Imports TelreLin
Imports TelreLin.Tests.FormRunner
Imports TelreLin.Tests.StepRunner

''' <summary>
''' The navigation panel in the main window: a schedule of today and a received comment listed, a
''' double-click on each opening its list through the main window's queue; and the rules of what it lists
''' (the missing report while Ini.Report.Notify is on, whose schedules and notices a user and the admin see).
''' </summary>
Public Class NavigationTests
    Implements IDisposable

    Public Sub New()
        ReportData.Create("navigation")
        MySetting.ForceExit = False
        Ini.Basic.ConfirmBackup = False
        Ini.Report.Notify = True
        Ini.Report.SearchDataFlag = &HFF
        Ini.Schedule.NaviRange = 7
        Ini.Schedule.StartUpView = 1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        User.Current = New User()
        MySetting.ForceExit = False
    End Sub

    ''' <summary>The panel's rows as shown.</summary>
    Private Shared Function Rows(ByVal nav As ucNavigation) As List(Of String)
        Return Field(Of DataGridView)(nav, "dgv").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToList()
    End Function

    ''' <summary>The titles a new panel lists for the current user, after the date part of each row.</summary>
    Private Shared Function Seen() As String
        Using panel As New ucNavigation()
            panel.Search()
            Return String.Join(",", Rows(panel).Select(Function(r) r.Substring(r.IndexOf("　") + 1)))
        End Using
    End Function

    Private Shared Function Nav(ByVal main As FormMain) As ucNavigation
        Return Field(Of ucNavigation)(main, "nav")
    End Function

    ''' <summary>A step that double-clicks the panel's row holding text, as the user does (posted: it opens windows).</summary>
    Private Shared Function DoubleClickRow(ByVal text As String) As Func(Of Boolean)
        Return [On](Of FormMain)(
            Sub(main)
                Dim dgv As DataGridView = Field(Of DataGridView)(Nav(main), "dgv")
                Dim row As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value).Contains(text))
                dgv.ClearSelection()
                row.Selected = True
                Dim onDoubleClick As MethodInfo = GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
                main.BeginInvoke(New Action(Sub() onDoubleClick.Invoke(dgv, {New DataGridViewCellEventArgs(1, row.Index)})))
            End Sub,
            Function(main) Rows(Nav(main)).Any(Function(r) r.Contains(text)))
    End Function

    <Fact>
    Public Sub TodaysSchedule_IsListed_AndItsDoubleClickOpensFormScheduleOnIt()
        ReportData.LogIn(1)
        ReportData.Schedule(1, Today.AddHours(8), "<1>", False, "朝礼")
        ReportData.Schedule(2, Today.AddHours(10), "<1>", False, "テスト商事訪問")
        Dim button As String = ""
        Dim selected As String = ""
        Call New StepRunner().Run(New FormMain(),
            [On](Of FormMain)(Sub(main) button = Field(Of ToolStripItem)(main, "tsbSchedule").Text, Function(main) Rows(Nav(main)).Count > 0),
            DoubleClickRow("テスト商事訪問"),
            [On](Of FormSchedule)(Sub(f) selected = String.Join(",", Field(Of DataGridView)(f, "dgv").SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)))))
        Assert.Equal("スケジュール(2)", button)
        Assert.Equal("テスト商事訪問", selected)
    End Sub

    <Fact>
    Public Sub ReceivedComment_IsListed_AndItsDoubleClickOpensFormReportOnIt_WhichMarksItRead()
        ReportData.Report(1, 1, Today, "日報")
        ReportData.Comment(1, 2, 1, Today, "お疲れさまでした")
        ReportData.LogIn(1)
        Dim opened As String = ""
        Dim before, after As List(Of String)
        Call New StepRunner().Run(New FormMain(),
            [On](Of FormMain)(Sub(main) before = Rows(Nav(main)), Function(main) Rows(Nav(main)).Count > 0),
            DoubleClickRow("鈴木"),
            [On](Of FormEditComment)(Sub(edit)
                                         opened = Field(Of TextBox)(edit, "txtDetail").Text
                                         Click(edit, "tsbExit")
                                     End Sub),
            [On](Of FormReport)(Sub(f) Click(f, "tsbExit")),
            [On](Of FormMain)(Sub(main) after = Rows(Nav(main)), Function(main) Rows(Nav(main)).Count = 0))
        Assert.Equal({Today.ToString("MM/dd(ddd)") & "：鈴木　お疲れさまでした"}, before.ToArray())
        Assert.Equal("お疲れさまでした", opened)
        Assert.Empty(after)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Assert.Equal(1, CInt(ma.ExecuteScalar("STATUS", "T_REPORT_COMMENT", "COMMENT_ID = 1", "", -1)))
        End Using
    End Sub

    ''' <summary>The missing report of today: flagged for a user while Ini.Report.Notify is on and no report is written, never for the admin.</summary>
    <Fact>
    Public Sub MissingReport_IsFlaggedOnlyWhileNotifyIsOn_UntilItIsWritten_AndNeverForTheAdmin()
        Dim flagged As New List(Of Boolean)
        Dim check = Sub()
                        Using panel As New ucNavigation()
                            panel.Search()
                            flagged.Add(Rows(panel).Any(Function(r) r.EndsWith(":日報未報告")) AndAlso panel.NeedDailyReport)
                        End Using
                    End Sub
        ReportData.LogIn(1)
        check()
        Ini.Report.Notify = False
        check()
        Ini.Report.Notify = True
        ReportData.Report(1, 1, Today, "日報")
        check()
        User.Current = New User()
        check()
        Assert.Equal({True, False, False, False}, flagged.ToArray())
    End Sub

    ''' <summary>
    ''' Notices: the open occurrences up to Ini.Event.NaviRange days ahead, or up to the notice's own CALL_RANGE
    ''' when it has one; a user sees the notices they are staff of, the admin all.
    ''' </summary>
    <Fact>
    Public Sub Notices_OpenOnesWithinTheirRange_AUserTheirOwn_TheAdminAll()
        Ini.Report.Notify = False
        Ini.Event.NaviRange = 7
        For Each e In {New With {.Id = 1, .Staff = "<1>", .Range = 0, .Days = 2, .Status = 0, .Title = "定期点検"},
                       New With {.Id = 2, .Staff = "<1>", .Range = 0, .Days = 30, .Status = 0, .Title = "先の点検"},
                       New With {.Id = 3, .Staff = "<1>", .Range = 40, .Days = 30, .Status = 0, .Title = "契約更新"},
                       New With {.Id = 4, .Staff = "<2>", .Range = 0, .Days = 0, .Status = 0, .Title = "鈴木の点検"},
                       New With {.Id = 5, .Staff = "<1>", .Range = 0, .Days = 1, .Status = 1, .Title = "済んだ点検"}}
            TestDataBase.Insert("T_EVENT", "EVENT_ID", e.Id, "CUSTOMER_ID", 1, "TITLE", e.Title, "DETAIL", "", "TANTOU_ID", e.Staff, "CALL_RANGE", e.Range)
            TestDataBase.Insert("T_EVENT_DATA", "EVENT_ID", e.Id, "SDATE", Today.AddDays(e.Days).ToString("yyyy/MM/dd"), "STATUS", e.Status)
        Next
        ReportData.LogIn(1)
        Assert.Equal("定期点検,契約更新", Seen())
        User.Current = New User()
        Assert.Equal("鈴木の点検,定期点検,契約更新", Seen())
    End Sub

    ''' <summary>A user sees the schedules they are staff of, shared or not; the admin sees the shared ones.</summary>
    <Fact>
    Public Sub Schedules_AUserSeesTheirOwn_TheAdminTheSharedOnes()
        ReportData.Schedule(1, Today.AddHours(9), "<1>", False, "山田の予定")
        ReportData.Schedule(2, Today.AddHours(10), "<1><2>", True, "二人の共有予定")
        ReportData.Schedule(3, Today.AddHours(11), "<2>", True, "鈴木の共有予定")
        ReportData.Schedule(4, Today.AddHours(12), "<12>", False, "別人の予定")
        ReportData.LogIn(1)
        Ini.Report.Notify = False
        Assert.Equal("山田の予定,二人の共有予定", Seen())
        User.Current = New User()
        Assert.Equal("二人の共有予定,鈴木の共有予定", Seen())
    End Sub

End Class
