' Builds a notification list in one DataGridView from schedules, announcements, contact history,
' the daily report status and its comments, project details and project comments, and updates
' optional ToolStripButtons with counts, colors and tooltips. Search is the entry point: it clears
' the grid, picks categories from the Check* properties and the four show checkboxes, calls each
' get* method to append rows, and then sorts all rows by the text in colSortKey. Each row stores
' its NaviTypes value in a type column and an identifier in Tag. A double-click reads both back,
' dispatches to a run* method that queues a form on MoveForm.List, and raises NeedReload. Changing
' any show checkbox runs Search again.
Option Explicit On

Imports System.ComponentModel
Imports Dsr.DB
Imports TelreLin.ComConst
Imports TelreLin.Utility

''' <summary>
''' ナビゲーションを表すコントロール
''' </summary>
''' <remarks></remarks>
Public Class ucNavigation
  ''' <summary>
  ''' All four filter checkboxes share one handler, so toggling any of them reruns the whole Search
  ''' at once.
  ''' </summary>
  Public Sub New()

    ' この呼び出しは、Windows フォーム デザイナに必要です。
    InitializeComponent()

    ' InitializeComponent() 呼び出しの後で初期化を追加します。
    AddHandler chkShowSchedule.CheckedChanged, AddressOf chkShow_CheckedChanged
    AddHandler chkShowProject.CheckedChanged, AddressOf chkShow_CheckedChanged
    AddHandler chkShowEvent.CheckedChanged, AddressOf chkShow_CheckedChanged
    AddHandler chkShowContact.CheckedChanged, AddressOf chkShow_CheckedChanged
  End Sub
#Region "列挙体"
  ''' <summary>
  ''' Each value is written into the third cell of a grid row when the row is added.
  ''' _dgv_CellDoubleClick casts it back with CInt to choose the run* method for that row.
  ''' </summary>
  Private Enum NaviTypes
    ''' <summary>スケジュール</summary>
    Schedule
    ''' <summary>お知らせ</summary>
    [Event]
    ''' <summary>対応履歴</summary>
    Contact
    ''' <summary>日報</summary>
    Report
    ''' <summary>日報コメント</summary>
    Comment
    Project
    ProjectComment
  End Enum
#End Region
#Region "プロパティー"
  ''' <summary>
  ''' The Check* flags decide whether Search queries a category at all, independent of the show
  ''' checkboxes. All of them default to True.
  ''' </summary>
  Private _checkContact As Boolean = True
  ''' <summary>
  ''' 対応履歴の通知情報を検索するかどうか
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  <Category("動作")> _
  <Description("対応履歴の通知情報を検索するかどうか")> _
  <DefaultValue(True)> _
  Public Property CheckContact() As Boolean
    Get
      Return Me._checkContact
    End Get
    Set(ByVal value As Boolean)
      Me._checkContact = value
    End Set
  End Property
  Private _checkSchedule As Boolean = True
  ''' <summary>
  ''' スケジュールの通知情報を検索するかどうか
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  <Category("動作")> _
  <Description("スケジュールの通知情報を検索するかどうか")> _
  <DefaultValue(True)> _
  Public Property CheckSchedule() As Boolean
    Get
      Return Me._checkSchedule
    End Get
    Set(ByVal value As Boolean)
      Me._checkSchedule = value
    End Set
  End Property
  Private _checkEvent As Boolean = True
  ''' <summary>
  ''' お知らせの通知情報を検索するかどうか
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  <Category("動作")> _
  <Description("お知らせの通知情報を検索するかどうか")> _
  <DefaultValue(True)> _
  Public Property CheckEvent() As Boolean
    Get
      Return Me._checkEvent
    End Get
    Set(ByVal value As Boolean)
      Me._checkEvent = value
    End Set
  End Property
  ''' <summary>
  ''' Reports have no show checkbox. This flag applies only in whole-display mode, which Search uses
  ''' when no show checkbox is checked.
  ''' </summary>
  Private _checkReport As Boolean = True
  ''' <summary>
  ''' 日報の通知情報を検索するかどうか
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  <Category("動作")> _
  <Description("日報の通知情報を検索するかどうか")> _
  <DefaultValue(True)> _
  Public Property CheckReport() As Boolean
    Get
      Return Me._checkReport
    End Get
    Set(ByVal value As Boolean)
      Me._checkReport = value
    End Set
  End Property
  Private _checkProject As Boolean = True
  ''' <summary>
  ''' 案件の通知情報を検索するかどうか
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  <Category("動作")> _
  <Description("案件の通知情報を検索するかどうか")> _
  <DefaultValue(True)> _
  Public Property CheckProject() As Boolean
    Get
      Return Me._checkProject
    End Get
    Set(ByVal value As Boolean)
      Me._checkProject = value
    End Set
  End Property
  ''' <summary>
  ''' The buttons are optional. Every get* method checks for Nothing before it resets or labels its
  ''' button.
  ''' </summary>
  Private _contactButton As ToolStripButton = Nothing
  ''' <summary>対応一覧ボタン</summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  <Category("ボタン")> _
  <Description("対応一覧ボタン")> _
  Public Property ContactButton() As ToolStripButton
    Get
      Return Me._contactButton
    End Get
    Set(ByVal value As ToolStripButton)
      Me._contactButton = value
    End Set
  End Property
  Private _scheduleButton As ToolStripButton = Nothing
  ''' <summary>スケジュールボタン</summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  <Category("ボタン")> _
  <Description("スケジュールボタン")> _
  Public Property ScheduleButton() As ToolStripButton
    Get
      Return Me._scheduleButton
    End Get
    Set(ByVal value As ToolStripButton)
      Me._scheduleButton = value
    End Set
  End Property
  Private _eventButton As ToolStripButton = Nothing
  ''' <summary>お知らせボタン</summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  <Category("ボタン")> _
  <Description("お知らせボタン")> _
  Public Property EventButton() As ToolStripButton
    Get
      Return Me._eventButton
    End Get
    Set(ByVal value As ToolStripButton)
      Me._eventButton = value
    End Set
  End Property
  Private _reportButton As ToolStripButton = Nothing
  ''' <summary>日報ボタン</summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  <Category("ボタン")> _
  <Description("日報ボタン")> _
  Public Property ReportButton() As ToolStripButton
    Get
      Return Me._reportButton
    End Get
    Set(ByVal value As ToolStripButton)
      Me._reportButton = value
    End Set
  End Property
  Private _projectButton As ToolStripButton = Nothing
  ''' <summary>案件一覧ボタン</summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  <Category("ボタン")> _
  <Description("案件一覧ボタン")> _
  Public Property ProjectButton() As ToolStripButton
    Get
      Return Me._projectButton
    End Get
    Set(ByVal value As ToolStripButton)
      Me._projectButton = value
    End Set
  End Property
  ''' <summary>
  ''' Set to False near the start of getReportInformation and to True only when no report is found
  ''' for today. If Search skips getReportInformation, for example because a show checkbox is
  ''' checked, the value from the previous run remains.
  ''' </summary>
  Private _needDailyReport As Boolean = False
  ''' <summary>日報の報告が必要かどうかを取得します</summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Property NeedDailyReport() As Boolean
    Get
      Return Me._needDailyReport
    End Get
    Set(ByVal value As Boolean)
      Me._needDailyReport = value
    End Set
  End Property
  ''' <summary>
  ''' The Show* properties forward to the checkboxes. Setting one to a new value raises
  ''' CheckedChanged and therefore runs Search, so setting several in a row runs several searches.
  ''' </summary>
  Public Property ShowSchedule() As Boolean
    Get
      Return Me.chkShowSchedule.Checked
    End Get
    Set(ByVal value As Boolean)
      Me.chkShowSchedule.Checked = value
    End Set
  End Property
  Public Property ShowEvent() As Boolean
    Get
      Return Me.chkShowEvent.Checked
    End Get
    Set(ByVal value As Boolean)
      Me.chkShowEvent.Checked = value
    End Set
  End Property
  Public Property ShowContact() As Boolean
    Get
      Return Me.chkShowContact.Checked
    End Get
    Set(ByVal value As Boolean)
      Me.chkShowContact.Checked = value
    End Set
  End Property
  Public Property ShowProject() As Boolean
    Get
      Return Me.chkShowProject.Checked
    End Get
    Set(ByVal value As Boolean)
      Me.chkShowProject.Checked = value
    End Set
  End Property
  ''' <summary>
  ''' -1 means no customer filter. Most queries apply the filter only when the value is greater than
  ''' 0. getProjectCommentInformation skips it only when the value is below 0, so 0 filters there.
  ''' </summary>
  Private _customerId As Integer = -1
  ''' <summary>フィルター（顧客ID）</summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  <Browsable(False)> _
  Public Property CustomerId() As Integer
    Get
      Return Me._customerId
    End Get
    Set(ByVal value As Integer)
      Me._customerId = value
    End Set
  End Property
#End Region
#Region "公開関数"
  ''' <summary>
  ''' 検索を行う
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub Search()
    'デザイン時は実行しない
    If Me.DesignMode = True Then
      ' At design time the grid and database calls must not run inside the designer.
      Exit Sub
    End If

    '終了時は実行しない
    If MySetting.ForceExit = True Then
      Exit Sub
    End If

    '
    '案内情報を画面にセットする
    '
    Me.dgv.Rows.Clear()

    '全体を表示するかどうかをセットする
    '※全てグレー（表示しない）の場合は全体表示するよう修正
    Dim IsWholeDisp As Boolean = If(Me.chkShowSchedule.Checked _
                                 OrElse Me.chkShowEvent.Checked _
                                 OrElse Me.chkShowContact.Checked _
                                 OrElse Me.chkShowProject.Checked _
                                 , False, True)

    'スケジュール情報を取得する
    If Me.CheckSchedule = True Then
      '全体表示チェックもしくは、スケジュールがチェックされていたらスケジュール情報を表示する
      If IsWholeDisp = True OrElse Me.chkShowSchedule.Checked = True Then
        ' Whole display means no show checkbox is checked, and then every category whose Check*
        ' flag is set is loaded. For example, with only chkShowEvent checked, only announcements
        ' load; schedules, contacts, projects and reports are skipped.
        Me.getScheduleInformation()
      End If
    End If

    'お知らせ情報を取得する
    If Me.CheckEvent = True Then
      '全体表示チェックもしくは、イベントがチェックされていたらイベント情報を表示する
      If IsWholeDisp = True OrElse Me.chkShowEvent.Checked = True Then
        Me.getEventInformation()
      End If
    End If

    '対応履歴情報を取得する
    If Me.CheckContact = True Then
      '全体表示チェックもしくは、対応が選択されていたら対応履歴情報を表示する
      If IsWholeDisp = True OrElse Me.chkShowContact.Checked = True Then
        Me.getContactInformation()
      End If
    End If

    '日報情報を取得する
    If Me.CheckReport = True Then
      '全体表示の場合のみ日報情報を表示する
      If IsWholeDisp = True Then
        ' Report rows depend only on whole display. Checking any show checkbox hides the
        ' missing-report reminder and the report comments.
        Me.getReportInformation()
      End If
    End If

    '案件情報を取得する
    If Me.CheckProject = True Then
      '全体表示チェックもしくは、案件が選択されていたら案件情報を表示する
      If IsWholeDisp = True OrElse Me.chkShowProject.Checked = True Then
        '案件
        Me.getProjectInformation()
        '案件コメント
        Me.getProjectCommentInformation()
      End If
    End If

    'ソートを行う
    Me.dgv.Sort(Me.colSortKey, System.ComponentModel.ListSortDirection.Ascending)

    ' Rows from all categories were appended in turn, and the sort above interleaves them by
    ' sort-key text. Clearing the selection leaves nothing highlighted until the user clicks,
    ' which the double-click handler depends on because it reads SelectedRows.
    Me.dgv.ClearSelection()
  End Sub

#End Region
#Region "スケジュール情報取得"
  ''' <summary>スケジュール情報取得する</summary>
  ''' <remarks></remarks>
  Private Sub getScheduleInformation()
    '初期化
    If Me.ScheduleButton IsNot Nothing Then
      ' Restoring the base text matters because the count is appended with &= further down.
      ' Without this reset, every Search would add another "(n)" suffix.
      Me.ScheduleButton.Text = "スケジュール"
      Me.ScheduleButton.BackColor = Nothing
      Me.ScheduleButton.ToolTipText = ""
    End If

    Dim nCnt As Integer = 0
    Dim sdate As String
    Dim sort_key As String
    Dim ma As MDBAssist
    Dim customerName As String
    Dim contactId As Long
    Dim title As String
    Dim detail As String
    Dim showText As String

    'SQL構築
    Dim Sql As String = ""
    ' The WHERE clause keeps a {0} placeholder, which the branch below fills with a customer,
    ' shared or per-user condition.
    Sql &= "" & vbLf & " SELECT"
    Sql &= "" & vbLf & "   *"
    Sql &= "" & vbLf & " FROM"
    Sql &= "" & vbLf & "   T_SCHEDULE TS"
    Sql &= "" & vbLf & "   LEFT OUTER JOIN"
    Sql &= "" & vbLf & "   M_CUSTOMER MC"
    Sql &= "" & vbLf & "   ON TS.CUSTOMER_ID = MC.CUSTOMER_ID"
    Sql &= "" & vbLf & " WHERE"
    ' START_DATE is compared as text on its first eight characters in yyyyMMdd form. Open
    ' schedules (STATUS 0) that start up to NaviRange days ahead qualify, including past ones.
    Sql &= "" & vbLf & "   LEFT(START_DATE, 8) <= @wh_START_DATE"
    Sql &= "" & vbLf & "   AND STATUS = 0"
    Sql &= "" & vbLf & "   AND {0}"
    Sql &= "" & vbLf & " ORDER BY"
    Sql &= "" & vbLf & "   START_DATE ASC"
    Sql &= "" & vbLf & " "
    ' A customer filter takes precedence: shared schedules (SHARE_TYPE 1) of that customer are
    ' shown. Admins without a filter see all shared schedules, and other users see those where
    ' they are listed in TANTOU_ID.
    If Me.CustomerId > 0 Then
      Sql = String.Format(Sql, "TS.CUSTOMER_ID = " & Me.CustomerId & " AND SHARE_TYPE = 1") '顧客軸から見た場合は共有スケジュールで検索
    ElseIf User.Current.IsAdmin = True Then
      Sql = String.Format(Sql, "SHARE_TYPE = 1") '管理者は共有スケジュールで検索
    Else
      'こちらはユーザースケジュールで検索
      Sql = String.Format(Sql, "TS.TANTOU_ID LIKE '%<{0}>%'")
      ' The first Format swaps the placeholder for a pattern that itself contains {0}, and this
      ' second Format inserts the user id. For user 5 the condition becomes TS.TANTOU_ID LIKE
      ' '%<5>%', which matches an id wrapped in angle brackets anywhere in the list.
      Sql = String.Format(Sql, User.Current.Id)
    End If
    Dim param As New Dictionary(Of String, Object)
    ' The cutoff is today plus Ini.Schedule.NaviRange days, formatted to match the eight-character
    ' prefix compared in the SQL.
    param("@wh_START_DATE") = Now.AddDays(Ini.Schedule.NaviRange).ToString("yyyyMMdd")
    '実行
    ma = New MDBAssist(MDBAssist.OpenMode.ReadOnly)
    Using ma
      ma.ExecuteReader(Sql, param)
      Do While ma.Read
        showText = ""
        sdate = ma.Item("START_DATE", "")
        contactId = ma.Item("SCHEDULE_ID", -1)
        ' The sort key is the raw START_DATE text, taken before sdate is reformatted for display,
        ' so schedules sort by their stored start value.
        sort_key = sdate
        customerName = ma.Item("CUSTOMER_RYAKU2", "")
        title = ma.Item("TITLE", "")
        detail = ma.Item("DETAIL", "")

        '顧客略称2、なければ顧客の正式名称を表示
        If String.IsNullOrEmpty(customerName) = True Then
          ' When the short customer name is empty, the full name is read through the
          ' table-qualified column instead.
          customerName = ma.Item("TS.CUSTOMER_NAME", "")
        End If

        ' Utility.Format.ToLongDateString converts the stored text. If the result does not parse
        ' as a date, it is displayed unchanged rather than as MM/dd(ddd) HH:mm.
        sdate = Utility.Format.ToLongDateString(sdate)
        If IsDate(sdate) Then
          sdate = CDate(sdate).ToString("MM/dd(ddd) HH:mm")
        End If

        'コンボボックスの表示テキスト編集
        showText = String.Format("{0}:{1}　{2}", sdate, customerName, title)
        showText = showText.Replace(":　", ":")


        ' Rows.Add returns the new row index. The three values fill the sort-key, display-text and
        ' type cells in that order.
        Dim rNo As Integer = Me.dgv.Rows.Add(New Object() {sort_key, showText, NaviTypes.Schedule})
        ' Details longer than 100 characters are cut to their first 70 plus "...". For example, a
        ' 150-character detail becomes 73 characters in the tooltip.
        If 100 < detail.Length Then
          detail = detail.Substring(0, 70) & "..."
        End If
        ' {0} is CRLF, so the tooltip shows date, customer, title and detail on separate lines.
        Me.dgv.Rows(rNo).Cells(1).ToolTipText = String.Format("{1}{0}{2}{0}{3}{0}{4}", vbCrLf, sdate, customerName, title, detail)
        Me.dgv.Rows(rNo).Cells(1).Style.BackColor = ComConst.FormColor.ScheduleColor
        Me.dgv.Rows(rNo).Cells(1).Style.SelectionBackColor = ComConst.FormColor.SelectionScheduleColor
        Me.dgv.Rows(rNo).Cells(1).Style.ForeColor = Color.Black
        Me.dgv.Rows(rNo).Cells(1).Style.SelectionForeColor = Color.Black
        ' Tag holds SCHEDULE_ID as a Long, which runSchedule converts with CInt.
        Me.dgv.Rows(rNo).Tag = contactId

        '件数
        nCnt += 1

      Loop
    End Using

    'ボタン制御
    If 0 < nCnt AndAlso Me.ScheduleButton IsNot Nothing Then
      ' The text was reset above, so this gives for example "スケジュール(3)". N0 adds thousands
      ' separators, so 1234 becomes 1,234.
      Me.ScheduleButton.Text &= String.Format("({0:N0})", nCnt)
      Me.ScheduleButton.BackColor = ComConst.FormColor.ScheduleColor
      Me.ScheduleButton.ToolTipText = String.Format("近日中に {0:N0}件のスケジュールがあります。", nCnt)
    End If

  End Sub
#End Region
#Region "お知らせ情報取得"
  ''' <summary>お知らせ情報取得する</summary>
  ''' <remarks></remarks>
  Private Sub getEventInformation()
    '初期化
    If Me.EventButton IsNot Nothing Then
      ' This reset is needed because the counts are appended to the text with &= below.
      Me.EventButton.Text = "お知らせ"
      Me.EventButton.BackColor = Nothing
      Me.EventButton.ToolTipText = ""
    End If

    Dim nCnt1 As Integer = 0
    Dim nCnt2 As Integer = 0
    Dim param As New Dictionary(Of String, Object)
    Dim sql1 As String = Me.getEventSql1
    Dim sql2 As String = Me.getEventSql2

    ' For admins or a customer filter, sql1 matches every row and sql2 is cleared. The global
    ' count is then not queried, and the button shows a single count.
    If User.Current.IsAdmin OrElse 0 < Me.CustomerId Then
      sql1 = String.Format(sql1, "1 = 1")
      sql2 = ""
    Else
      sql1 = String.Format(sql1, "TE.TANTOU_ID LIKE '%<{0}>%'")
      ' The same two-step Format as for schedules: the pattern first gains a {0}, which then
      ' receives the user id, for example '%<5>%'.
      sql1 = String.Format(sql1, User.Current.Id)
    End If
    ' The cutoff is the end of the day Ini.Event.NaviRange days ahead, passed as text in
    ' yyyy/MM/dd 23:59:59 form.
    param("@wh_SDATE") = Now.AddDays(Ini.Event.NaviRange).ToString("yyyy/MM/dd 23:59:59")

    Dim ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
    Using ma
      '自分宛の通知先
      ma.ExecuteReader(sql1, param)
      Do While ma.Read
        ' setEventData returns False for rows it skips because of CALL_RANGE. Only rows actually
        ' added to the grid are counted.
        If Me.setEventData(ma) Then
          nCnt1 += 1
        End If
      Loop

      ' sql2 is run only for non-admin users without a customer filter. It counts all users'
      ' announcements and adds no rows.
      If sql2 <> "" Then
        nCnt2 = 0
        '全体の通知先
        ma.ExecuteReader(sql2, param)
        Do While ma.Read
          Dim sdate As Date = ma.Item("SDATE", Now)
          Dim callRange As Integer = ma.Item("CALL_RANGE", -1)
          ' A row with no positive CALL_RANGE could only pass the SQL through SDATE <= @wh_SDATE,
          ' so it is already within the range and counts directly.
          If callRange <= 0 Then
            nCnt2 += 1
          Else
            ' A positive CALL_RANGE lets a row pass the SQL regardless of its date. It counts only
            ' if SDATE is no later than the end of the day CALL_RANGE days ahead. For example,
            ' CALL_RANGE 7 with SDATE 10 days ahead is skipped.
            Dim chkDate As Date = Now.AddDays(callRange).ToString("yyyy/MM/dd 23:59:59")
            If chkDate < sdate Then
              '継続
              Continue Do
            End If
            nCnt2 += 1
          End If
        Loop
      End If
    End Using

    'ボタン制御
    If 0 < nCnt1 OrElse 0 < nCnt2 Then
      If Me.EventButton IsNot Nothing Then
        If sql2 <> "" Then
          ' {0} becomes a line break, {1} the user's count and {2} the global count.
          Dim msg As String = "近日中にあなたのお知らせ情報が {1:N0}件あります。{0}全体のお知らせが {2:N0}件あります。"
          msg = String.Format(msg, vbLf, nCnt1, nCnt2)

          ' This gives for example "お知らせ(2 / 5)": own announcements / all announcements.
          Me.EventButton.Text &= String.Format("({0:N0} / {1:N0})", nCnt1, nCnt2)
          Me.EventButton.BackColor = ComConst.FormColor.EventColor
          Me.EventButton.ToolTipText = String.Format(msg, nCnt1)
        Else
          Me.EventButton.Text &= String.Format("({0:N0})", nCnt1)
          Me.EventButton.BackColor = ComConst.FormColor.EventColor
          Me.EventButton.ToolTipText = String.Format("近日中に {0:N0}件のお知らせがあります。", nCnt1)
        End If
      End If
    End If

  End Sub
  ''' <summary>
  ''' お知らせ情報を取得するためのSQL（その1）
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function getEventSql1() As String
    ' Returns a template whose {0} is filled by the caller with a user or match-all condition.
    Dim Sql As String = ""
    Sql &= "" & vbLf & " SELECT"
    Sql &= "" & vbLf & "   TED.EVENT_ID"
    Sql &= "" & vbLf & "  ,TED.SDATE"
    Sql &= "" & vbLf & "  ,CUSTOMER_NAME"
    Sql &= "" & vbLf & "  ,CUSTOMER_RYAKU2"
    Sql &= "" & vbLf & "  ,TE.TITLE"
    Sql &= "" & vbLf & "  ,TE.DETAIL"
    Sql &= "" & vbLf & "  ,IRREGULAR_MEMO"
    Sql &= "" & vbLf & "  ,CALL_RANGE"
    Sql &= "" & vbLf & " FROM"
    Sql &= "" & vbLf & "   ( T_EVENT_DATA TED"
    Sql &= "" & vbLf & "     INNER JOIN"
    Sql &= "" & vbLf & "     T_EVENT TE"
    Sql &= "" & vbLf & "     ON TED.EVENT_ID = TE.EVENT_ID"
    Sql &= "" & vbLf & "   ) INNER JOIN"
    Sql &= "" & vbLf & "   M_CUSTOMER MC"
    Sql &= "" & vbLf & "   ON TE.CUSTOMER_ID = MC.CUSTOMER_ID"
    Sql &= "" & vbLf & " WHERE"
    ' Rows due by the cutoff pass, and so does every row with a positive CALL_RANGE. Those rows
    ' are narrowed later in code against their own window.
    Sql &= "" & vbLf & "   (TED.SDATE <= @wh_SDATE OR 0 < TE.CALL_RANGE)"
    Sql &= "" & vbLf & "   AND TED.STATUS = 0"
    Sql &= "" & vbLf & "   AND {0}"
    Sql &= "" & vbLf & " ORDER BY"
    Sql &= "" & vbLf & "   TED.SDATE ASC"
    Sql &= "" & vbLf & " "
    Sql &= "" & vbLf & " "
    ' With a customer filter, {0} is replaced by the customer condition followed by a new {0}, so
    ' the caller's Format still has a placeholder. CustomerId 12 yields TE.CUSTOMER_ID = 12 AND 1
    ' = 1.
    If 0 < Me.CustomerId Then
      Sql = String.Format(Sql, "TE.CUSTOMER_ID = " & Me.CustomerId & " AND {0}")
    End If

    Return Sql
  End Function
  ''' <summary>
  ''' お知らせ情報を取得するためのSQL（全体のお知らせ）
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function getEventSql2() As String
    ' Selects the same source rows as getEventSql1 without a per-user condition, and only SDATE
    ' and CALL_RANGE, because the caller only counts them.
    Dim Sql As String = ""
    Sql &= "" & vbLf & " SELECT"
    Sql &= "" & vbLf & "   TED.SDATE"
    Sql &= "" & vbLf & "  ,CALL_RANGE"
    Sql &= "" & vbLf & " FROM"
    Sql &= "" & vbLf & "   ( T_EVENT_DATA TED"
    Sql &= "" & vbLf & "     INNER JOIN"
    Sql &= "" & vbLf & "     T_EVENT TE"
    Sql &= "" & vbLf & "     ON TED.EVENT_ID = TE.EVENT_ID"
    Sql &= "" & vbLf & "   ) INNER JOIN"
    Sql &= "" & vbLf & "   M_CUSTOMER MC"
    Sql &= "" & vbLf & "   ON TE.CUSTOMER_ID = MC.CUSTOMER_ID"
    Sql &= "" & vbLf & " WHERE"
    Sql &= "" & vbLf & "   (TED.SDATE <= @wh_SDATE OR 0 < TE.CALL_RANGE)"
    Sql &= "" & vbLf & "   AND TED.STATUS = 0"
    Sql &= "" & vbLf & " "
    Sql &= "" & vbLf & " "
    If 0 < Me.CustomerId Then
      Sql = String.Format(Sql, "TE.CUSTOMER_ID = " & Me.CustomerId & " AND {0}")
    End If

    Return Sql
  End Function
  ''' <summary>
  ''' Turns the reader's current row into one grid row; the caller owns the reader and advances it.
  ''' Returns False without adding anything when CALL_RANGE is positive and SDATE falls after the
  ''' end of the day CALL_RANGE days ahead.
  ''' </summary>
  Public Function setEventData(ByVal ma As MDBAssist) As Boolean
    Dim eventId As Long = ma.Item("EVENT_ID", -1)
    Dim sdate As Date = ma.Item("SDATE", Now)
    ' The key has day precision only, so events on the same day keep the order in which they were
    ' added relative to each other.
    Dim sort_key As String = sdate.ToString("yyyyMMdd0000")
    Dim showDate As String = sdate.ToString("MM/dd(ddd)")
    Dim title As String = ma.Item("TITLE", "")
    Dim detail As String = ma.Item("DETAIL", "")
    Dim irregularMemo As String = ma.Item("IRREGULAR_MEMO", "")
    Dim customerName As String = ma.Item("CUSTOMER_NAME", "")
    Dim customerRyaku As String = ma.Item("CUSTOMER_RYAKU2", "")
    ' The short name is preferred and the full name is used only when the short name is empty.
    Dim customer As String = If(customerRyaku = "", customerName, customerRyaku)
    Dim callRange As Integer = ma.Item("CALL_RANGE", -1)
    If 0 < callRange Then
      Dim chkDate As Date = Now.AddDays(callRange).ToString("yyyy/MM/dd 23:59:59")
      If chkDate < sdate Then
        '継続
        Return False
      End If
    End If

    Dim row As DataGridViewRow
    Dim cell As DataGridViewTextBoxCell
    Dim rNo As Integer
    ' A non-blank irregular memo is appended to the title in parentheses. For example, title
    ' "Visit" and memo "moved" become "Visit(moved)".
    If irregularMemo.Trim <> "" Then
      title &= "(" & irregularMemo & ")"
    End If
    'コンボボックスの表示テキスト編集
    Me.dgv.Rows.Add(New Object() {sort_key, showDate & ":" & customer & "　" & title, NaviTypes.[Event]})
    rNo = Me.dgv.Rows.Count - 1
    row = Me.dgv.Rows(rNo)
    ' Tag is the pair {eventId, sdate}. runEvent requires exactly two elements, a numeric id and a
    ' date.
    row.Tag = New Object() {eventId, sdate}
    cell = DirectCast(row.Cells(1), DataGridViewTextBoxCell)
    cell.ToolTipText = showDate & vbCrLf & customer & vbCrLf & title & vbCrLf & detail
    cell.Style.BackColor = ComConst.FormColor.EventColor
    cell.Style.SelectionBackColor = ComConst.FormColor.SelectionEventColor
    cell.Style.ForeColor = Color.Black
    cell.Style.SelectionForeColor = Color.Black

    Return True
  End Function
#End Region
#Region "対応履歴情報取得"
  ''' <summary>対応履歴情報取得する</summary>
  ''' <remarks></remarks>
  Private Sub getContactInformation()
    '初期化
    If Me.ContactButton IsNot Nothing Then
      ' This reset is needed because the counts are appended to the text with &= below.
      Me.ContactButton.Text = "対応一覧"
      Me.ContactButton.BackColor = Nothing
      Me.ContactButton.ToolTipText = ""
    End If

    Dim nCnt As Integer = 0
    ' Both counts stay 0 if their query returns no row.
    Dim nostatusCntAll As Integer
    Dim nostatusCntUser As Integer
    Dim param As New Dictionary(Of String, Object)
    Dim Sql1 As String = Me.getContactSql1
    Dim Sql2 As String = Me.getContactSql2
    ' getContactSql2 leaves {0} inside its LIKE pattern, and that placeholder receives the current
    ' user id here.
    Sql2 = String.Format(Sql2, User.Current.Id)

    Dim Sql3 As String = Me.getContactSql3

    '管理者以外は自身の対応のみに絞り込む
    If User.Current.IsAdmin = False Then
      ' getContactSql3 ends in its WHERE clause with no ORDER BY, so an appended AND condition
      ' joins that clause. Grid sorting supplies the order instead.
      Sql3 &= " AND TANTOU_ID LIKE '%<{0}>%'"
      Sql3 = String.Format(Sql3, User.Current.Id)
    End If

    Dim ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
    Using ma
      ma.ExecuteReader(Sql1)
      If ma.Read Then
        ' Each counting query returns a single row with CNT.
        nostatusCntAll = ma.Item("CNT", 0)
      End If
      ma.ExecuteReader(Sql2)
      If ma.Read Then
        nostatusCntUser = ma.Item("CNT", 0)
      End If

      ma.ExecuteReader(Sql3)
      Do While ma.Read

        Dim contactId As Long = ma.Item("CONTACT_ID", -1)
        ' The SQL excludes null LIMIT_DATE values, so the fallback to Now is not expected to
        ' apply.
        Dim limitDate As Date = ma.Item("LIMIT_DATE", Now)
        Dim sort_key As String = limitDate.ToString("yyyyMMdd0000")
        Dim customerRyaku As String = ma.Item("CUSTOMER_RYAKU2", "")
        Dim title As String = ma.Item("TITLE", "")
        Dim showDate As String = limitDate.ToString("MM/dd(ddd)")

        '顧客略称2、なければ顧客の正式名称を表示
        If String.IsNullOrEmpty(customerRyaku) = True Then
          customerRyaku = ma.Item("CUSTOMER_NAME", "")
        End If

        'コンボボックスの表示テキスト編集
        Dim rNo As Integer = Me.dgv.Rows.Add(New Object() {sort_key, showDate & ":" & customerRyaku & "　" & title, NaviTypes.Contact})
        Dim dgvRow As DataGridViewRow = Me.dgv.Rows(rNo)
        ' Tag is the contact id as a Long, which runContact opens.
        dgvRow.Tag = contactId
        Dim dgvCell As DataGridViewCell = dgvRow.Cells(1)
        dgvCell.ToolTipText = showDate & vbCrLf & customerRyaku & vbCrLf & title

        dgvCell.Style.BackColor = ComConst.FormColor.ContactColor
        dgvCell.Style.SelectionBackColor = ComConst.FormColor.SelectionContactColor
        dgvCell.Style.ForeColor = Color.Black
        dgvCell.Style.SelectionForeColor = Color.Black
      Loop
    End Using

    'ボタン制御
    If 0 < nostatusCntAll AndAlso Me.ContactButton IsNot Nothing Then
      If User.Current.IsAdmin = True Then
        Me.ContactButton.Text &= String.Format("({0:N0})", nostatusCntAll)
        Me.ContactButton.BackColor = ComConst.FormColor.ContactColor
        Me.ContactButton.ToolTipText = String.Format("未対応の対応履歴が{0:N0}件あります。", nostatusCntAll)
      Else
        Me.ContactButton.Text &= String.Format("({0:N0}/{1:N0})", nostatusCntUser, nostatusCntAll)
        Me.ContactButton.BackColor = ComConst.FormColor.ContactColor
        Me.ContactButton.ToolTipText = String.Format("あなたが未対応の対応履歴が{1:N0}件あります。{0}全体で未対応の対応履歴が{2:N0}件あります。", vbLf, nostatusCntUser, nostatusCntAll)
      End If
    End If
  End Sub
  ''' <summary>
  '''  対応履歴全体の件数を取得する
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function getContactSql1() As String
    ' Counts open contact heads (STATUS 0), limited to one customer when CustomerId is greater
    ' than 0.
    Dim Sql As String = ""
    Sql &= "" & vbLf & " SELECT"
    Sql &= "" & vbLf & "   COUNT(*) AS CNT"
    Sql &= "" & vbLf & " FROM"
    Sql &= "" & vbLf & "   T_CONTACT_HEAD"
    Sql &= "" & vbLf & " WHERE"
    Sql &= "" & vbLf & "   STATUS = 0"
    Sql &= "" & vbLf & " "
    If 0 < Me.CustomerId Then
      Sql &= " AND CUSTOMER_ID = " & Me.CustomerId & " "
    End If

    Return Sql
  End Function
  ''' <summary>
  ''' 対応履歴自分担当の件数を取得する
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function getContactSql2() As String
    ' Starts from the overall count query and adds a LIKE condition whose {0} the caller fills
    ' with the user id.
    Dim Sql As String = Me.getContactSql1
    Sql &= " AND TANTOU_ID LIKE '%<{0}>%'"
    If 0 < Me.CustomerId Then
      Sql &= " AND CUSTOMER_ID = " & Me.CustomerId & " "
    End If

    Return Sql
  End Function
  ''' <summary>
  ''' 通知対応履歴情報を取得する
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function getContactSql3() As String
    ' Lists open contacts that have a LIMIT_DATE. It has no ORDER BY, so the caller can append
    ' conditions.
    Dim Sql As String = ""
    Sql &= "" & vbLf & " SELECT"
    Sql &= "" & vbLf & "   CONTACT_ID"
    Sql &= "" & vbLf & "  ,LIMIT_DATE"
    Sql &= "" & vbLf & "  ,MC.CUSTOMER_ID"
    Sql &= "" & vbLf & "  ,CUSTOMER_NAME"
    Sql &= "" & vbLf & "  ,CUSTOMER_RYAKU2"
    Sql &= "" & vbLf & "  ,TITLE"
    Sql &= "" & vbLf & " FROM"
    Sql &= "" & vbLf & "   T_CONTACT_HEAD TCH"
    Sql &= "" & vbLf & "   LEFT OUTER JOIN"
    Sql &= "" & vbLf & "   M_CUSTOMER MC"
    Sql &= "" & vbLf & "   ON"
    Sql &= "" & vbLf & "     TCH.CUSTOMER_ID = MC.CUSTOMER_ID"
    Sql &= "" & vbLf & " WHERE"
    Sql &= "" & vbLf & "   LIMIT_DATE IS NOT NULL"
    Sql &= "" & vbLf & "   AND STATUS = 0"
    Sql &= "" & vbLf & " "
    If 0 < Me.CustomerId Then
      Sql &= " AND TCH.CUSTOMER_ID = " & Me.CustomerId & " "
    End If

    Return Sql
  End Function
  ''' <summary>
  ''' 通知情報の対応履歴情報を取得する
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function getContactSql4() As String
    Dim Sql As String = ""
    Sql &= "" & vbLf & " SELECT"
    Sql &= "" & vbLf & "   CONTACT_ID"
    Sql &= "" & vbLf & "  ,LIMIT_DATE"
    Sql &= "" & vbLf & "  ,MC.CUSTOMER_ID"
    Sql &= "" & vbLf & "  ,CUSTOMER_NAME"
    Sql &= "" & vbLf & "  ,CUSTOMER_RYAKU2"
    Sql &= "" & vbLf & "  ,TITLE"
    Sql &= "" & vbLf & " FROM"
    Sql &= "" & vbLf & "   T_CONTACT_HEAD TCH"
    Sql &= "" & vbLf & "   LEFT OUTER JOIN"
    Sql &= "" & vbLf & "   M_CUSTOMER MC"
    Sql &= "" & vbLf & "   ON"
    Sql &= "" & vbLf & "     TCH.CUSTOMER_ID = MC.CUSTOMER_ID"
    Sql &= "" & vbLf & " WHERE"
    Sql &= "" & vbLf & "   LIMIT_DATE IS NOT NULL"
    Sql &= "" & vbLf & "   AND STATUS = 0"
    Sql &= "" & vbLf & " "
    If 0 < Me.CustomerId Then
      Sql &= " AND TCH.CUSTOMER_ID = " & Me.CustomerId & " "
    End If

    Return Sql
  End Function
#End Region
#Region "日報情報取得"
  ''' <summary>日報情報を取得する</summary>
  ''' <remarks></remarks>
  Private Sub getReportInformation()
    '初期化
    If Me.ReportButton IsNot Nothing Then
      ' Restoring the base text removes the comment count from the previous run.
      Me.ReportButton.BackColor = Nothing
      Me.ReportButton.ToolTipText = ""
      Me.ReportButton.Text = "日報"
    End If

    ' The flag is cleared before the admin exit, so admins always end with False and see no report
    ' rows.
    Me.NeedDailyReport = False
    Dim Sql As String = ""

    Dim param As New Dictionary(Of String, Object)

    '管理人は対象外
    If User.Current.IsAdmin = True Then
      Exit Sub
    End If

    '実行日時分投稿していない場合は通知する
    If Ini.Report.Notify Then
      ' The query looks for any report by this user whose SDATE falls within today, using text
      ' bounds 00:00:00 to 23:59:59.
      Sql = "SELECT TANTOU_ID FROM T_REPORT WHERE TANTOU_ID = @wh_ID AND SDATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"
      Dim Id As Integer? = Nothing
      param("@wh_ID") = User.Current.Id
      param("@wh_SDATE1") = Now.ToString("yyyy/MM/dd 00:00:00")
      param("@wh_SDATE2") = Now.ToString("yyyy/MM/dd 23:59:59")

      Dim ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
      Using ma
        ' Id Is Nothing is treated as having no report today, which is the only case where the
        ' reminder row is added.
        Id = ma.ExecuteScalar(Sql, param, Nothing)
      End Using

      If Id Is Nothing Then
        ' Sort keys are compared as text. Events, contacts and projects end their keys in 0000 and
        ' schedules in their HHmm, so this row with suffix 9998 sorts after all of them on the same
        ' day, and report comments (9999) sort after it. For example, 202401150000 < 202401159998 <
        ' 202401159999.
        Dim sort_key As String = Now.ToString("yyyyMMdd9998")
        Dim rNo As Integer = Me.dgv.Rows.Add(New Object() {sort_key, Now.ToString("MM/dd(ddd)") & ":日報未報告", NaviTypes.Report})
        Dim row As DataGridViewRow = Me.dgv.Rows(rNo)
        Dim cell As DataGridViewCell = row.Cells(1)
        ' The reminder row carries no Tag. runReport ignores the Tag and opens a blank FormReport.
        row.Tag = Nothing
        cell.ToolTipText = "本日の日報が未報告です。"
        cell.Style.BackColor = ComConst.FormColor.DailyReportColor
        cell.Style.SelectionBackColor = ComConst.FormColor.SelectionDailyReportColor
        cell.Style.ForeColor = Color.Black
        cell.Style.SelectionForeColor = Color.Black

        ' Only the color and tooltip change here. The text stays "日報" unless report comments add a
        ' count below.
        If Me.ReportButton IsNot Nothing Then
          Me.ReportButton.BackColor = ComConst.FormColor.DailyReportColor
          Me.ReportButton.ToolTipText = "本日の日報が未報告です。"
        End If
        Me.NeedDailyReport = True
      End If
    End If

    Dim nCnt As Integer = 0

    'コメント取得
    Sql = "SELECT TRC.*, MT.TANTOU_NAME FROM T_REPORT_COMMENT TRC LEFT OUTER JOIN M_TANTOU MT ON TRC.FROM_TANTOU_ID = MT.TANTOU_ID WHERE TO_TANTOU_ID = @wh_ID AND STATUS = 0"
    ' The parameter dictionary from the reminder query is reused, and @wh_ID is assigned again for
    ' the comment query.
    param("@wh_ID") = User.Current.Id

    Dim maComment As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
    Using maComment
      maComment.ExecuteReader(Sql, param)
      Do While maComment.Read()
        nCnt += 1
        Dim commentId As Long = maComment.Item("COMMENT_ID", -1)
        ' A missing SDATE falls back to MySetting.MinDate, which gives the row the smallest sort
        ' key.
        Dim sdate As Date = maComment.Item("SDATE", MySetting.MinDate)
        Dim detail As String = maComment.Item("DETAIL", "")
        Dim tantouName As String = maComment.Item("TANTOU_NAME", "")

        Dim showDate As String = sdate.ToString("MM/dd(ddd)")
        Dim sort_key As String = sdate.ToString("yyyyMMdd9999")
        Dim showMsg As String = String.Format("{0}：{1}　{2}", showDate, tantouName, detail)

        Dim rNo As Integer = Me.dgv.Rows.Add(New Object() {sort_key, showMsg, NaviTypes.Comment})
        Dim row As DataGridViewRow = Me.dgv.Rows(rNo)
        Dim cell As DataGridViewCell = row.Cells(1)
        ' Tag is the comment id, which runComment passes to FormReport.
        row.Tag = commentId

        cell.ToolTipText = showDate & vbLf & tantouName & vbLf & detail

        cell.Style.BackColor = ComConst.FormColor.DailyReportColor
        cell.Style.SelectionBackColor = ComConst.FormColor.SelectionDailyReportColor
        cell.Style.ForeColor = Color.Black
        cell.Style.SelectionForeColor = Color.Black
      Loop
    End Using
    ' The count replaces the button text outright, for example "日報(2)".
    If 0 < nCnt AndAlso Me.ReportButton IsNot Nothing Then
      Me.ReportButton.Text = String.Format("日報({0:N0})", nCnt)
      Dim tip As String = Me.ReportButton.ToolTipText
      If String.IsNullOrEmpty(tip) Then
        tip = ""
      End If
      ' If the missing-report reminder set a tooltip, the comment line goes after it on a new
      ' line. Otherwise the comment line is the only text.
      If String.IsNullOrEmpty(tip) = False Then
        tip &= vbLf
      End If
      tip &= String.Format("日報に{0:N0}件のコメントがあります。", nCnt)
      Me.ReportButton.ToolTipText = tip
      Me.ReportButton.BackColor = ComConst.FormColor.DailyReportColor
    End If
  End Sub
#End Region
#Region "案件情報取得"
  ''' <summary>案件情報取得する</summary>
  ''' <remarks></remarks>
  Private Sub getProjectInformation()
    ' This method also guards against design mode itself, in addition to the check in Search.
    If Me.DesignMode = True Then
      Exit Sub
    End If

    Dim Sql As String = ""
    Dim param As New Dictionary(Of String, Object)

    'SQL構築
    Sql = ""
    Sql &= " SELECT"
    Sql &= "   TPD.*"
    Sql &= "  ,TP.TITLE AS TP_TITLE"
    Sql &= "  ,MC.CUSTOMER_RYAKU2"
    Sql &= "  ,MC.CUSTOMER_NAME"
    Sql &= " FROM"
    Sql &= "   ( T_PROJECT_DETAIL TPD"
    Sql &= "     LEFT OUTER JOIN"
    Sql &= "     T_PROJECT TP"
    Sql &= "     ON TPD.PROJECT_ID = TP.PROJECT_ID"
    Sql &= "   ) LEFT OUTER JOIN"
    Sql &= "   M_CUSTOMER MC"
    Sql &= "   ON TP.CUSTOMER_ID = MC.CUSTOMER_ID"
    Sql &= "   "
    Sql &= " WHERE"
    Sql &= "   DETAIL_STATUS = 0"
    Sql &= "   AND LIMIT_DATE IS NOT NULL"
    ' {0} is filled in up to two steps: first an optional customer condition, then the admin or
    ' user condition.
    Sql &= "   AND {0}"
    Sql &= " ORDER BY"
    Sql &= "   LIMIT_DATE ASC"
    Sql &= " "
    Sql &= " "

    If 0 < Me.CustomerId Then
      ' The customer condition carries a new {0}, so the next Format still has a target.
      ' CustomerId 7 for a non-admin gives TP.CUSTOMER_ID = 7 AND TANTOU_ID LIKE @wh_TANTOU_ID.
      Sql = String.Format(Sql, " TP.CUSTOMER_ID = " & Me.CustomerId & " AND {0}") '顧客軸から見た場合は目標案件数(案件)のため条件追加
    End If

    '管理者以外は自身の対応のみに絞り込む
    If User.Current.IsAdmin = True Then
      Sql = String.Format(Sql, "1 = 1")
    Else
      ' Unlike the other categories, the user pattern is passed as a parameter. User 5 gives the
      ' value %<5>%.
      Sql = String.Format(Sql, "TANTOU_ID LIKE @wh_TANTOU_ID")
      param("@wh_TANTOU_ID") = String.Format("%<{0}>%", User.Current.Id)
    End If

    Using Ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
      Ma.ExecuteReader(Sql, param)
      Do While Ma.Read
        Dim projectId As Integer = Ma.Item("PROJECT_ID", -1)
        Dim detailId As Integer = Ma.Item("DETAIL_ID", -1)
        Dim limit_date As Date? = Ma.Item("LIMIT_DATE", Nothing)
        Dim showDate As String = If(limit_date Is Nothing, "", CDate(limit_date).ToString("MM/dd(ddd)"))
        ' A null limit date would give the all-zero key and sort first, though the SQL already
        ' excludes null LIMIT_DATE.
        Dim sort_key As String = If(limit_date Is Nothing, "000000000000", CDate(limit_date).ToString("yyyyMMdd0000"))
        Dim customer As String = Ma.Item("CUSTOMER_RYAKU2", "")
        Dim project_title As String = Ma.Item("TP_TITLE", "")
        ' TITLE comes from TPD.* and is the detail's title, shown only in the tooltip. The project
        ' title is aliased TP_TITLE so the two do not clash.
        Dim item_type As String = Ma.Item("TITLE", "")

        '顧客略称2、なければ顧客の正式名称を表示
        If String.IsNullOrEmpty(customer) = True Then
          customer = Ma.Item("CUSTOMER_NAME", "")
        End If

        'コンボボックスの表示テキスト編集
        Dim rNo As Integer = Me.dgv.Rows.Add(New Object() {sort_key, showDate & ":" & customer & " " & project_title, NaviTypes.Project})
        Dim row As DataGridViewRow = Me.dgv.Rows(rNo)
        ' Tag is the pair {projectId, detailId}.
        row.Tag = New Object() {projectId, detailId}
        Dim cell As DataGridViewCell = row.Cells(1)
        cell.ToolTipText = showDate & " " & customer & vbCrLf & project_title & vbCrLf & item_type

        cell.Style.BackColor = ComConst.FormColor.ProjectColor
        cell.Style.SelectionBackColor = ComConst.FormColor.SelectionProjectColor
        cell.Style.ForeColor = Color.Black
        cell.Style.SelectionForeColor = Color.Black
      Loop
    End Using
  End Sub
#End Region
#Region "案件コメント情報取得"
  ''' <summary>
  ''' Loads open comment-status rows (STATUS 0) whose TANTOU_ID equals the current user id exactly,
  ''' with no LIKE pattern.
  ''' </summary>
  Private Sub getProjectCommentInformation()
    Dim Sql As String = ""
    Dim param As New Dictionary(Of String, Object)

    'SQL構築
    Sql = ""
    Sql &= " SELECT"
    Sql &= "   TPCS.*"
    Sql &= "  ,TPC.TITLE"
    Sql &= "  ,TPC.COMMENT_DATE"
    Sql &= "  ,MC.CUSTOMER_RYAKU2"
    Sql &= "  ,MC.CUSTOMER_NAME"
    Sql &= " FROM"
    Sql &= "   ( ( T_PROJECT_COMMENT_STATUS TPCS"
    Sql &= "       LEFT OUTER JOIN "
    Sql &= "       T_PROJECT_COMMENT TPC"
    Sql &= "       ON TPCS.PROJECT_ID = TPC.PROJECT_ID"
    Sql &= "          AND TPCS.COMMENT_ID = TPC.COMMENT_ID"
    Sql &= "     ) LEFT OUTER JOIN"
    Sql &= "     T_PROJECT TP"
    Sql &= "     ON TPCS.PROJECT_ID = TP.PROJECT_ID"
    Sql &= "   ) LEFT OUTER JOIN"
    Sql &= "   M_CUSTOMER MC"
    Sql &= "   ON TP.CUSTOMER_ID = MC.CUSTOMER_ID"
    Sql &= "   "
    Sql &= " WHERE"
    Sql &= "   TPCS.STATUS = 0"
    Sql &= "   AND TPCS.TANTOU_ID = @wh_ID"
    Sql &= "   AND {0}"
    Sql &= " ORDER BY"
    Sql &= "   COMMENT_DATE ASC"
    Sql &= " "
    Sql &= " "
    ' Only a negative CustomerId skips the customer condition, so the default -1 matches every
    ' row.
    If Me.CustomerId < 0 Then
      Sql = String.Format(Sql, "1 = 1")
    Else
      '顧客軸から見た場合は目標案件数(案件コメント)は顧客指定の案件で絞り込み
      Sql = String.Format(Sql, "TPC.CUSTOMER_ID = " & Me.CustomerId)
    End If
    param("@wh_ID") = User.Current.Id

    Using Ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
      Ma.ExecuteReader(Sql, param)
      Do While Ma.Read
        Dim projectId As Integer = Ma.Item("PROJECT_ID", -1)
        Dim commentId As Integer = Ma.Item("COMMENT_ID", -1)
        ' With the LEFT JOIN, a status row without a matching comment has no COMMENT_DATE and is
        ' dated and sorted as now.
        Dim comment_date As Date = Ma.Item("COMMENT_DATE", Now)
        Dim showDate As String = comment_date.ToString("MM/dd(ddd)")
        Dim sort_key As String = comment_date.ToString("yyyyMMdd0000")
        Dim customer As String = Ma.Item("CUSTOMER_RYAKU2", "")
        Dim own_title As String = Ma.Item("TITLE", "")

        '顧客略称2、なければ顧客の正式名称を表示
        If String.IsNullOrEmpty(customer) = True Then
          customer = Ma.Item("CUSTOMER_NAME", "")
        End If

        'コンボボックスの表示テキスト編集
        Dim rNo As Integer = Me.dgv.Rows.Add(New Object() {sort_key, showDate & ":" & customer & " " & own_title, NaviTypes.ProjectComment})
        Dim row As DataGridViewRow = Me.dgv.Rows(rNo)
        ' Tag is the pair {projectId, commentId}.
        row.Tag = New Object() {projectId, commentId}
        Dim cell As DataGridViewCell = row.Cells(1)
        cell.ToolTipText = showDate & vbCrLf & customer & vbCrLf & own_title

        cell.Style.BackColor = ComConst.FormColor.ProjectCommentColor
        cell.Style.SelectionBackColor = ComConst.FormColor.SelectionProjectCommentColor
        cell.Style.ForeColor = Color.Black
        cell.Style.SelectionForeColor = Color.Black
      Loop
    End Using
  End Sub
#End Region
#Region "非公開メソッド"
  Private Sub chkShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' Any checkbox change reruns the full query set, including the database calls.
    Me.Search()
  End Sub
  ''' <summary>
  ''' The project checkbox is hidden, so it stays unchecked unless ShowProject sets it. Project rows
  ''' then load only in whole-display mode.
  ''' </summary>
  Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    'フィルターチェックボックスの表示制御
    Me.chkShowContact.Visible = True
    Me.chkShowSchedule.Visible = True
    Me.chkShowEvent.Visible = True
    Me.chkShowProject.Visible = False
  End Sub
  ''' <summary>
  ''' NeedReload is raised after every double-click dispatch so the host can refresh.
  ''' </summary>
  Public Event NeedReload As System.EventHandler
  'モーダルウィンドウがアクティブで開かない
  Public Event NeedCloseAdvanceSearchDialog As System.EventHandler
  Private Sub _dgv_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
    ' RowIndex is -1 when the header is double-clicked.
    If e.RowIndex < 0 Then
      Exit Sub
    End If
    ' The handler acts on the first selected row rather than e.RowIndex, so it does nothing when
    ' there is no selection.
    If Me.dgv.SelectedRows.Count <= 0 Then
      Exit Sub
    End If
    Dim row As DataGridViewRow = Me.dgv.SelectedRows(0)
    ' The NaviTypes value stored when the row was added is read back from the type column.
    Dim infoType As Integer = CInt(row.Cells(Me.colType.Index).Value)

    'ナビゲーションから表示を行う際には検索ダイアログを閉じる
    RaiseEvent NeedCloseAdvanceSearchDialog(Me, EventArgs.Empty)

    Select Case infoType
      Case NaviTypes.Schedule
        Me.runSchedule(row)
      Case NaviTypes.[Event]
        Me.runEvent(row)
      Case NaviTypes.Report
        Me.runReport(row)
      Case NaviTypes.Comment
        Me.runComment(row)
      Case NaviTypes.Contact
        Me.runContact(row)
      Case NaviTypes.Project
        Me.runProject(row)
      Case NaviTypes.ProjectComment
        Me.runProjectComment(row)
    End Select

    ' Raised even when the run* method added no form, for example when a tag check failed.
    RaiseEvent NeedReload(Me, EventArgs.Empty)
  End Sub
  Private Sub runSchedule(ByVal row As DataGridViewRow)

    ' The schedule form opens only when the sort key has at least eight characters, which is the
    ' length of a yyyyMMdd prefix.
    Dim showStr As String = CStr(row.Cells(Me.colSortKey.Index).Value)
    Dim tag As Object = row.Tag

    If 8 <= showStr.Length Then
      Dim yyyymmdd As String = Utility.Format.ToShortDateString(showStr)

      ' Tag holds SCHEDULE_ID from getScheduleInformation, and CInt narrows it to Integer for
      ' FormSchedule.
      MoveForm.List.Add(New FormSchedule(CInt(tag)))
    End If

  End Sub
  Private Sub runEvent(ByVal row As DataGridViewRow)
    ' DirectCast throws if Tag is not an Object array. Only event rows set Tag this way, and only
    ' event rows reach this method.
    Dim tag As Object() = DirectCast(row.Tag, Object())

    ' Both elements are checked before the form is queued: a numeric event id and a date.
    If tag.Length = 2 Then
      If IsNumeric(tag(0)) = False Then
        Exit Sub
      End If
      If IsDate(tag(1)) = False Then
        Exit Sub
      End If
      MoveForm.List.Add(New FormEvent With {.TargetEventId = CLng(tag(0)), .TargetEventDate = CDate(tag(1))})
    End If

  End Sub
  Private Sub runReport(ByVal row As DataGridViewRow)

    ' Opens the report form with no id, which matches the reminder row that has no Tag.
    MoveForm.List.Add(New FormReport)

  End Sub
  Private Sub runComment(ByVal row As DataGridViewRow)
    Dim tag As Object = row.Tag

    ' Comment rows carry a numeric comment id. Rows without one are ignored.
    If tag IsNot Nothing AndAlso IsNumeric(tag) Then

      MoveForm.List.Add(New FormReport(CLng(tag)))

    End If

  End Sub
  Private Sub runContact(ByVal row As DataGridViewRow)
    Dim tag As Object = row.Tag
    ' Contact rows carry the contact id. Rows with a missing or non-numeric Tag are ignored.
    If tag IsNot Nothing AndAlso IsNumeric(tag) Then

      MoveForm.List.Add(New FormContact(CLng(tag)))

    End If

  End Sub
  Private Sub runProject(ByVal row As DataGridViewRow)

  End Sub
  Private Sub runProjectComment(ByVal row As DataGridViewRow)

  End Sub

#End Region

End Class
