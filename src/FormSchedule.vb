Imports Dsr.DB
Imports TelreLin.Utility

''' <summary>
''' スケジュール一覧（メイン画面のスケジュールボタン、ナビゲーションから開く）。
''' 基準日を含む月か週（環境設定の起動時の表示）のスケジュールのうち、自分が担当者のものと共有のものを表示する。
''' </summary>
Public Class FormSchedule

    ''' <summary>表示する期間の基準日</summary>
    Private baseDate As Date = Today

    ''' <summary>表示後に選択するスケジュールID</summary>
    Private targetScheduleId As Integer = -1

    ''' <summary>表示中の期間</summary>
    Private startDate, endDate As Date

    ''' <summary>表示中のスケジュール（行と同じ並び）</summary>
    Private schedules As New List(Of Schedule)

    Public Sub New()
        Me.New(-1)
    End Sub

    ''' <summary>指定のスケジュールを含む期間を表示し、そのスケジュールを選択する</summary>
    Public Sub New(ByVal scheduleId As Integer)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.EscapeButton = tsbExit
        ' A non-negative id moves the base date to that schedule's start day, so the period Search
        ' shows contains it.
        targetScheduleId = scheduleId
        If 0 <= scheduleId Then
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                Dim s As String = Utility.Format.ToLongDateString(CStr(ma.ExecuteScalar("START_DATE", "T_SCHEDULE", "SCHEDULE_ID = " & scheduleId, "", "")))
                ' START_DATE is stored as digit text and converted first; if the result is not a
                ' date, baseDate stays at today.
                If IsDate(s) Then baseDate = CDate(s).Date
            End Using
        End If
    End Sub

    ''' <summary>フォームロード時</summary>
    Private Sub FormSchedule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''// 月表示・週表示は環境設定の起動時の表示から（選ぶと再表示する）
        cmbView.SelectedIndex = If(Ini.Schedule.StartUpView = 0, 0, 1)
    End Sub

    Private Sub cmbView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbView.SelectedIndexChanged
        ' The first list appears when Load sets SelectedIndex; every later change of view reloads
        ' the list.
        Search()
    End Sub

    ''' <summary>[前へ][今日][次へ]ボタンクリック時</summary>
    Private Sub btnMove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click, btnToday.Click, btnNext.Click
        ' Prev gives -1; Next and Today give +1, and Today ignores it.
        Dim stepSign As Integer = If(sender Is btnPrev, -1, 1)
        If sender Is btnToday Then
            baseDate = Today
        ElseIf IsWeekView() Then
            ' Steps from the start of the period rather than from baseDate.
            baseDate = startDate.AddDays(7 * stepSign)
        Else
            ' Moving from the first of the month avoids AddMonths clamping the day, which would
            ' happen when stepping from a 31st into a shorter month.
            baseDate = startDate.AddMonths(stepSign)
        End If
        Search()
    End Sub

    Private Function IsWeekView() As Boolean
        Return cmbView.SelectedIndex = 1
    End Function

    ''' <summary>基準日を含む期間のスケジュールを表示する</summary>
    Private Sub Search()
        If IsWeekView() Then
            ''// 週は日曜日から土曜日
            startDate = baseDate.AddDays(-baseDate.DayOfWeek)
            endDate = startDate.AddDays(6)
        Else
            startDate = New Date(baseDate.Year, baseDate.Month, 1)
            ' Last day of the month: the first day of the next month minus one day.
            endDate = startDate.AddMonths(1).AddDays(-1)
        End If
        lblPeriod.Text = String.Format("{0:yyyy/MM/dd(ddd)}～{1:yyyy/MM/dd(ddd)}", startDate, endDate)

        ' Read again from the database for the logged-in user on every move.
        schedules = GetSchedules(startDate, endDate, User.Current.Id)

        dgv.Rows.Clear()
        For Each s As Schedule In schedules
            Dim rNo As Integer = dgv.Rows.Add(s.StartDate.ToString("MM/dd(ddd)"), s.TimeText, s.CustomerName, s.Title,
                                              String.Join(", ", DataBase.Master.GetTantouNames(s.TantouIds)),
                                              If(s.Shared, "共有", ""), If(s.Done, "済", "未"))
            Dim row As DataGridViewRow = dgv.Rows(rNo)
            row.Tag = s.ScheduleId
            If s.Done Then row.DefaultCellStyle.ForeColor = Color.Gray
            If s.ScheduleId = targetScheduleId Then
                row.Selected = True
                dgv.CurrentCell = row.Cells(0)
            End If
        Next
        ' Clears the default first-row selection when there is no target or the target is outside
        ' the period.
        If targetScheduleId < 0 OrElse Not schedules.Any(Function(s) s.ScheduleId = targetScheduleId) Then dgv.ClearSelection()
    End Sub

    ''' <summary>
    ''' 期間内に始まるスケジュールのうち、ユーザーが担当者のものと共有のもの（開始日時順）
    ''' </summary>
    Friend Shared Function GetSchedules(ByVal fromDate As Date, ByVal toDate As Date, ByVal userId As Integer) As List(Of Schedule)
        Dim sql As String = ""
        sql &= " SELECT TS.*, MC.CUSTOMER_NAME AS MC_CUSTOMER_NAME"
        sql &= " FROM T_SCHEDULE TS LEFT OUTER JOIN M_CUSTOMER MC ON TS.CUSTOMER_ID = MC.CUSTOMER_ID"
        ' Dates are compared as yyyyMMddHHmm text; the suffixes 0000 and 9999 bracket every time
        ' on the first and the last day.
        sql &= " WHERE START_DATE BETWEEN @wh_START1 AND @wh_START2"
        ' TANTOU_ID holds ids wrapped in angle brackets, so the pattern %<5>% matches user 5 but
        ' not user 15 or 51.
        sql &= "   AND (TS.TANTOU_ID LIKE @wh_TANTOU_ID OR SHARE_TYPE = 1)"
        sql &= " ORDER BY START_DATE, SCHEDULE_ID"
        Dim param As New Dictionary(Of String, Object)
        param("@wh_START1") = fromDate.ToString("yyyyMMdd0000")
        param("@wh_START2") = toDate.ToString("yyyyMMdd9999")
        param("@wh_TANTOU_ID") = String.Format("%<{0}>%", userId)

        Dim list As New List(Of Schedule)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql, param)
            Do While ma.Read
                Dim s As New Schedule
                s.ScheduleId = CInt(ma("SCHEDULE_ID", -1))
                s.StartDate = CDate(Utility.Format.ToLongDateString(CStr(ma("START_DATE", "999999999999"))))
                Dim endText As String = Utility.Format.ToLongDateString(CStr(ma("END_DATE", "")))
                ' With no readable end date, the schedule ends at its start.
                s.EndDate = If(IsDate(endText), CDate(endText), s.StartDate)
                s.AllDay = 0 < CInt(ma("ALL_DAY_SETTING", 0))
                ' Uses the customer name from the master when the join finds one, and falls back
                ' to the schedule's own CUSTOMER_NAME otherwise.
                s.CustomerName = CStr(ma("MC_CUSTOMER_NAME", ma("CUSTOMER_NAME", "")))
                s.Title = CStr(ma("TITLE", ""))
                s.TantouIds = CStr(ma("TANTOU_ID", "<-1>"))
                s.Shared = CInt(ma("SHARE_TYPE", 0)) = 1
                s.Done = CInt(ma("STATUS", 0)) = 1
                list.Add(s)
            Loop
        End Using
        Return list
    End Function

    ''' <summary>[追加][修正][削除]ボタンクリック時</summary>
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click
        Dim selected As Schedule = SelectedSchedule()
        Dim form As FormEditSchedule
        If sender Is tsbInsert Then
            ''// 選択した行の日、なければ基準日（期間外なら期間の初日）に追加する
            Dim sdate As Date = If(selected IsNot Nothing, selected.StartDate.Date,
                                   If(startDate <= baseDate AndAlso baseDate <= endDate, baseDate, startDate))
            form = New FormEditSchedule(EditMode.Insert, sdate, -1, -1)
        Else
            If selected Is Nothing Then
                MsgBox("スケジュールを選択してください。", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            form = New FormEditSchedule(If(sender Is tsbUpdate, EditMode.Update, EditMode.Delete), Now, selected.ScheduleId, -1)
        End If

        Using form
            ' Only OK reloads the list. The returned ScheduleId becomes the row to select, so a
            ' new or edited schedule stays selected if it falls inside the period.
            If form.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            targetScheduleId = form.ScheduleId
        End Using
        Search()
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        tsbUpdate.PerformClick()
    End Sub

    Private Function SelectedSchedule() As Schedule
        If dgv.SelectedRows.Count <= 0 Then Return Nothing
        ' Takes the first selected row. Row indexes match schedules because Search adds the rows
        ' in list order.
        Return schedules(dgv.SelectedRows(0).Index)
    End Function

    ''' <summary>[戻る]ボタンクリック時</summary>
    Private Sub tsbExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        Me.Close()
    End Sub

    ''' <summary>一覧の１件</summary>
    Friend Class Schedule
        Public Property ScheduleId As Integer
        Public Property StartDate As Date
        Public Property EndDate As Date
        Public Property AllDay As Boolean
        Public Property CustomerName As String
        Public Property Title As String
        Public Property TantouIds As String
        Public Property [Shared] As Boolean
        Public Property Done As Boolean

        ''' <summary>時間の表示（終日、または開始～終了。終了が別の日なら日付も）</summary>
        Public ReadOnly Property TimeText As String
            Get
                If AllDay Then
                    ' An all-day schedule shows 終日 alone when it starts and ends on the same day,
                    ' or 終日～ followed by the end date.
                    Return If(EndDate.Date = StartDate.Date, "終日", "終日～" & EndDate.ToString("MM/dd"))
                End If
                ' From 09:00 to 10:30 on the same day gives 09:00～10:30; if it ends on a later
                ' day, the end also shows its MM/dd.
                Return StartDate.ToString("HH:mm") & "～" & EndDate.ToString(If(EndDate.Date = StartDate.Date, "HH:mm", "MM/dd HH:mm"))
            End Get
        End Property
    End Class

End Class
