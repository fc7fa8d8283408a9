' Shows scheduled events in two views. The first lists a customer's event definitions from T_EVENT
' in dgvEvent1. The second searches dated occurrences in T_EVENT_DATA, joined with customer and
' writer names, and shows them in dgvEvent2. Load picks the starting view from TargetCustomerId or
' TargetEventId, and each tab change resets the controls through InitializeControls and re-runs
' the search for tpSearch. Each grid's SelectionChanged handler copies the chosen row's cells into
' a detail panel and turns toolbar buttons on or off. tsbFunction_Click opens edit dialogs and
' reloads the active list when a dialog returns OK, while the Initializing flag holds loading back
' during resets.
Imports Dsr.DB
Imports ActiveReports
Imports Dsr.Win
Imports TelreLin.Utility

Public Class FormEvent
    ''' <summary>
    ''' Starts True, so change events raised before Load calls InitializeControls are ignored.
    ''' InitializeControls sets it True again while it clears the controls.
    ''' uscCustomer_SelectionCustomerChanged and Ps_GetEventDataList both return at once while it is
    ''' True.
    ''' </summary>
    Private Initializing As Boolean = True

    ''' <summary> 
    ''' 設定一覧の概要・内容欄の表示幅を取得する(不定期表示時)
    ''' </summary>
    Private ReadOnly Property IrregularWidth() As Integer
        Get

            ' A group box narrower than the offset would give a negative width, which becomes 1.
            Dim lngWidth As Integer = Me.gbAlermData.Width - 286

            If lngWidth < 0 Then
                lngWidth = 1
            End If

            Return lngWidth

        End Get
    End Property

    ''' <summary> 
    ''' 設定一覧の概要・内容欄の表示幅を取得する(それ以外)
    ''' </summary>
    Private ReadOnly Property RegularWidth() As Integer
        Get

            ' Uses the same clamp as IrregularWidth with a smaller offset, so the regular layout
            ' gets wider boxes. For example, a 500-pixel group box gives 436 here and 214 in
            ' IrregularWidth.
            Dim lngWidth As Integer = Me.gbAlermData.Width - 64

            If lngWidth < 0 Then
                lngWidth = 1
            End If

            Return lngWidth

        End Get
    End Property

    ''' <summary>
    ''' -1 means no customer was given. Load opens the customer tab only for values greater than
    ''' zero.
    ''' </summary>
    Private _targetCustomerId As Long = -1
    ''' <summary>Event登録時対象となる顧客ID</summary>
    Public Property TargetCustomerId() As Long
        Get
            Return _targetCustomerId
        End Get
        Set(ByVal value As Long)
            _targetCustomerId = value
        End Set
    End Property

    ''' <summary>
    ''' -1 means no event was given. Load uses a positive value together with TargetEventDate to
    ''' pick a row on the search tab.
    ''' </summary>
    Private _targetEventId As Long = -1
    ''' <summary>対象となるEventId</summary>
    Public Property TargetEventId() As Long
        Get
            Return _targetEventId
        End Get
        Set(ByVal value As Long)
            _targetEventId = value
        End Set
    End Property

    ''' <summary>
    ''' Read only when TargetEventId is positive, and compared with the raw SDATE cell of each
    ''' dgvEvent2 row.
    ''' </summary>
    Private _targetEventDate As DateTime
    ''' <summary>対象となるEvent日付</summary>
    Public Property TargetEventDate() As DateTime
        Get
            Return _targetEventDate
        End Get
        Set(ByVal value As DateTime)
            _targetEventDate = value
        End Set
    End Property


    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化処理を追加します。
        Me.EscapeButton = tsbExit

    End Sub

    Private Sub FormEvent_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Must run first, because it is what sets Initializing to False. Without it, the search
        ' call below would return without loading anything.
        Call Me.InitializeControls()
        ' The combo is filled before any search so that cmbTantou.SelectedValue can be set and
        ' used as a filter below.
        DataBase.Master.InitTantouComboBox(cmbTantou, "")


        ' There are three entry modes: a given customer, a given event occurrence, or neither,
        ' which opens an empty detail search.
        If TargetCustomerId > 0 Then
            ' 顧客別データEventリスト選択 + 新規登録処理
            tc.SelectedTab = tpCustomer

            ' A change of tab goes through tc_Selecting, which clears the controls first. The
            ' customer list is then filtered to this single customer id.
            uscCustomer.GetCustomerList("MC.CUSTOMER_ID = " & TargetCustomerId.ToString())
        Else

            If TargetEventId > 0 Then
                ' EventNo指定の場合
                tc.SelectedTab = tpSearch
                ' Runs with the defaults left by InitializeControls, so only STATUS = 0
                ' occurrences are listed, up to 500 if chkLimit is checked.
                Call Me.Ps_GetEventDataList()

                ' Both date and id must match, because one event id can appear on several dates.
                ' If the target row is excluded by the status filter or the row limit, the loop
                ' ends with nothing selected.
                For Each row As DataGridViewRow In Me.dgvEvent2.Rows
                    dgvEvent2.ClearSelection()
                    If row.Cells(Me.colEvent2SDate.Index).Value = Me.TargetEventDate AndAlso
                        row.Cells(Me.colEvent2Id.Index).Value = Me.TargetEventId Then

                        row.Selected = True
                        ' Scrolls the grid so the matched row is the first one visible.
                        dgvEvent2.FirstDisplayedScrollingRowIndex = row.Index
                        Exit For
                    End If
                Next row


            Else

                ' InitializeControls leaves cmbTantou alone, so this preselection survives the tab
                ' change and the search then filters by the current user.
                If Ini.Event.FirstCondition = 1 Then
                    Me.cmbTantou.SelectedValue = User.Current.Id
                End If
                '詳細検索
                Me.tc.SelectedTab = tpSearch
            End If
        End If

    End Sub

    Private Sub FormEvent_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Limitter.CountOpenWindow(WindowTypes.AlermList)
    End Sub

    ''' <summary>
    ''' Private Sub FormEvent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    ''' </summary>
    Private Sub FormEvent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '戻るボタンの状態によってフォームのクローズできるか否かを決定
        e.Cancel = Not (tsbExit.Enabled)
    End Sub

#Region " サブルーチン"

    ''' <summary>
    ''' Private Sub InitializeControls()
    ''' </summary>
    Private Sub InitializeControls()
        ' Raised so that change events fired by the resets below, such as a cleared customer
        ' selection, do not start a query.
        Initializing = True

        dttSDateS.Text = ""
        dttSDateE.Text = ""
        txtKeywordTitle.Text = ""
        txtKeywordDetail.Text = ""
        ' This pair of settings makes the default search return only STATUS = 0 rows (see the
        ' status filter in Ps_GetEventDataList).
        chkStatus0.Checked = True
        chkStatus1.Checked = False

        uscCustomer.Clear()

        ' Update and delete stay disabled until a dgvEvent1 row is selected;
        ' _dgvEvent1_SelectionChanged turns them on again.
        tsbUpdate.Enabled = False
        tsbDelete.Enabled = False

        dgvEvent1.Rows.Clear()
        dgvEvent2.Rows.Clear()

        Format.SetLabelCount(lblEvent1Count, 0)
        Format.SetLabelCount(lblEvent2Count, 0)

        Initializing = False
    End Sub

    ''' <summary>
    ''' Private Sub tc_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tc.Selecting
    ''' </summary>
    Private Sub tc_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tc.Selecting
        ' Every tab change clears dates, keywords and both grids. Search criteria therefore do not
        ' carry over between tabs, but the cmbTantou choice does.
        Call Me.InitializeControls()

        Select Case True
            ' No load happens for tpCustomer; its grid fills only when a customer is picked in
            ' uscCustomer.
            Case e.TabPage Is tpCustomer
            Case e.TabPage Is tpSearch
                Call Me.Ps_GetEventDataList()
        End Select
    End Sub

    ''' <summary>
    ''' Private Sub uscCustomer_SelectionCustomerChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uscCustomer.SelectionCustomerChanged
    ''' </summary>
    Private Sub uscCustomer_SelectionCustomerChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uscCustomer.SelectionCustomerChanged
        If Initializing Then Exit Sub

        ' A negative id means no customer is selected, so the event grid is emptied instead of
        ' queried.
        If uscCustomer.SelectionCustomerData.CustomerId < 0 Then
            dgvEvent1.Rows.Clear()
            Exit Sub
        End If

        Call Ps_GetEventList(uscCustomer.SelectionCustomerData.CustomerId)

    End Sub

    ''' <summary>
    ''' Private Sub Ps_GetEventList(ByVal customer_id As Long)
    ''' </summary>
    Private Sub Ps_GetEventList(ByVal customer_id As Long)

        ' Loads one customer's event definitions into dgvEvent1. It turns the stored codes into
        ' display text, sorts the rows with dgvEvent1_SortCompare, renumbers them and selects the
        ' first row.
        Dim strSQL As String = ""

        strSQL &= " SELECT"
        strSQL &= "   *"
        strSQL &= " FROM"
        strSQL &= "   T_EVENT"
        strSQL &= " WHERE"
        strSQL &= "   CUSTOMER_ID = @wh_CUSTOMER_ID"
        strSQL &= " ORDER BY"
        strSQL &= "   SDATE ASC"
        strSQL &= " "

        Dim Params As New Dictionary(Of String, Object)
        Params("@wh_CUSTOMER_ID") = customer_id

        ' Clears the grid and sets the count to 0 before the query, so a customer with no events
        ' shows an empty grid and a zero count.
        dgvEvent1.Rows.Clear()
        Format.SetLabelCount(lblEvent1Count, dgvEvent1.Rows.Count)

        ' A second read-only connection lets GetTantouNames look up names while the reader on ma
        ' is still open.
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Using ma2 As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                ma.ExecuteReader(strSQL, Params)

                Dim Data As New List(Of Object)
                While ma.Read

                    Data.Clear()

                    ' TANTOU_ID can hold several ids; the resolved names are joined with ", " into
                    ' one cell.
                    Dim strID As String = CStr(ma("TANTOU_ID", ""))
                    Dim tantous() = DataBase.Master.GetTantouNames(ma2, strID)

                    Dim strTantouNames As String = String.Join(", ", tantous)

                    ' A missing SDATE falls back to the current time, and a missing CALL_RANGE to
                    ' -1, which keeps the notice label hidden later.
                    Dim dtmDate As DateTime = ma("SDATE", Now)
                    Dim lngRepeatMode As Integer = CInt(ma("REPEAT_MODE", 0))
                    Dim strRepeat As String = ""
                    Dim lngLastDay As Integer = CInt(ma("LAST_DAY", 0))
                    Dim lngCallRange As Integer = CInt(ma("CALL_RANGE", -1))
                    Dim lngRepeatInterval As Integer = CInt(ma("REPEAT_INTERVAL", 0))

                    Dim strFormat As String

                    ' Fixed modes map to a fixed label. The Constant* modes prefix the interval,
                    ' so ConstantMonth with interval 3 shows "3ヶ月毎". A mode not listed here leaves
                    ' the text empty.
                    Select Case CType(lngRepeatMode, RepeatMode)
                        Case RepeatMode.None
                            strRepeat = "なし"
                        Case RepeatMode.EveryDay
                            strRepeat = "毎日"
                        Case RepeatMode.EveryWeek
                            strRepeat = "毎週"
                        Case RepeatMode.EveryMonth
                            strRepeat = "毎月"
                        Case RepeatMode.EveryYear
                            strRepeat = "毎年"
                        Case RepeatMode.ConstantWeek
                            strRepeat = lngRepeatInterval & "週間毎"
                        Case RepeatMode.ConstantMonth
                            strRepeat = lngRepeatInterval & "ヶ月毎"
                        Case RepeatMode.ConstantYear
                            strRepeat = lngRepeatInterval & "年毎"
                        Case RepeatMode.SelectMonth
                            strRepeat = "指定月日毎"
                        Case RepeatMode.Irregular
                            strRepeat = "不定期"
                    End Select

                    ' When LAST_DAY is positive, the date shows as the month end (末日) whatever day
                    ' SDATE holds. dgvEvent1_SortCompare relies on the 末 character to recognise
                    ' these rows.
                    strFormat = "yyyy年MM月dd日"
                    If 0 < lngLastDay Then
                        strFormat = "yyyy年MM月末日"
                    End If

                    ' Values are added by position and must follow dgvEvent1's column order, 14 in
                    ' all. The hidden mode, id and interval columns feed the sort and the detail
                    ' panel.
                    Data.Add(ma("EVENT_ID", -1))
                    Data.Add(ma("CUSTOMER_ID", -1))
                    Data.Add(lngRepeatMode)
                    ' This is only a provisional number; it is rewritten after the sort below.
                    Data.Add(dgvEvent1.Rows.Count + 1)
                    Data.Add(ma("TITLE", ""))
                    Data.Add(dtmDate.ToString(strFormat))
                    Data.Add(ma("DETAIL", ""))
                    Data.Add(strTantouNames)
                    Data.Add(strRepeat)
                    Data.Add(ma("REPEAT_END_DATE", Now))
                    Data.Add(ma("IRREGULAR", ""))
                    Data.Add(lngLastDay)
                    Data.Add(lngCallRange)
                    Data.Add(lngRepeatInterval)

                    dgvEvent1.Rows.Add(Data.ToArray)

                End While
            End Using
        End Using

        ' The sort runs through dgvEvent1_SortCompare, which ranks rows by repeat mode rather than
        ' by the repeat text shown.
        dgvEvent1.Sort(colEvent1Repeat, System.ComponentModel.ListSortDirection.Ascending)

        ' Numbering runs after the sort so that No matches the displayed order. The first row is
        ' selected so the detail panel is filled. Mono selects it while adding it, before its cells
        ' hold values, so the selection is cleared first to raise SelectionChanged again.
        dgvEvent1.ClearSelection()
        For Each row As DataGridViewRow In dgvEvent1.Rows
            If row.Index = 0 Then
                row.Selected = True
            End If
            row.Cells(Me.colEvent1No.Index).Value = row.Index + 1
        Next row


        Format.SetLabelCount(lblEvent1Count, dgvEvent1.Rows.Count)

    End Sub

    ''' <summary>
    ''' Private Sub dgvEvent1_CellDoubleClick(sender, e) Handles dgvEvent1.CellDoubleClick
    ''' </summary>
    Private Sub dgvEvent1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEvent1.CellDoubleClick

        ' A double-click on the header row (index -1) is ignored.
        If 0 > e.RowIndex Then Exit Sub
        If dgvEvent1.SelectedRows.Count <= 0 Then Exit Sub

        ' Reuses the update path of tsbFunction_Click, so a double-click behaves like pressing the
        ' update button.
        Me.tsbUpdate.PerformClick()

    End Sub

    ''' <summary>
    ''' Private Sub dgvEvent1_SortCompare(sender, e) Handles dgvEvent1.SortCompare
    ''' </summary>
    Private Sub dgvEvent1_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles dgvEvent1.SortCompare

        ' Only the repeat column gets custom ordering; other columns keep the grid's default
        ' comparison.
        If e.Column.Index <> colEvent1Repeat.Index Then
            Exit Sub
        End If

        Dim date1 As Date
        Dim date2 As Date

        ' Reads the hidden mode column and the formatted date text of both rows, because the
        ' repeat text itself does not sort usefully.
        Dim RepeatMode1 As Integer = CInt(dgvEvent1(colEvent1RepeatMode.Index, e.RowIndex1).Value)
        Dim RepeatMode2 As Integer = CInt(dgvEvent1(colEvent1RepeatMode.Index, e.RowIndex2).Value)

        Dim SDate1 As String = CStr(dgvEvent1(colEvent1SDate.Index, e.RowIndex1).Value)
        Dim SDate2 As String = CStr(dgvEvent1(colEvent1SDate.Index, e.RowIndex2).Value)


        Dim sort1 As Integer = 99
        Dim sort2 As Integer = 99

        ' A month-end date is parsed as the 1st of that month, then moved one month ahead and back
        ' one day. A month-2 value therefore becomes the 28th or 29th, depending on the year.
        If SDate1.Contains("末") Then
            date1 = CDate(SDate1.Replace("末", "01")).AddMonths(1).AddDays(-1)
        Else
            date1 = CDate(SDate1)
        End If

        If SDate2.Contains("末") Then
            date2 = CDate(SDate2.Replace("末", "01")).AddMonths(1).AddDays(-1)
        Else
            date2 = CDate(SDate2)
        End If

        sort1 = GetSortValue(RepeatMode1)
        sort2 = GetSortValue(RepeatMode2)

        ' The mode rank decides first. For example, an EveryDay row (rank 1) sorts before a None
        ' row (rank 8) whatever their dates.
        If sort1 <> sort2 Then
            e.SortResult = sort1.CompareTo(sort2)
            e.Handled = True
            Exit Sub
        End If

        ' Within the same rank, rows run from the earliest date to the latest.
        e.SortResult = date1.CompareTo(date2)
        e.Handled = True

    End Sub

    ''' <summary>
    ''' Private Function GetSortValue(rMode As Integer) As Integer
    ''' </summary>
    Private Function GetSortValue(rMode As Integer) As Integer

        ' Ranks run: daily 1, weekly 2, monthly 3, yearly 4, then the constant-interval modes 5 to
        ' 7. Next come no repeat 8, SelectMonth 9 and Irregular 10. Any unknown mode gets 99 and
        ' sorts last.
        Select Case rMode
            Case RepeatMode.None : Return 8
            Case RepeatMode.EveryDay : Return 1
            Case RepeatMode.EveryWeek : Return 2
            Case RepeatMode.EveryMonth : Return 3
            Case RepeatMode.EveryYear : Return 4

            Case RepeatMode.ConstantWeek : Return 5
            Case RepeatMode.ConstantMonth : Return 6

            Case RepeatMode.ConstantYear : Return 7

            Case RepeatMode.SelectMonth : Return 9

            Case RepeatMode.Irregular : Return 10

        End Select
        Return 99

    End Function


    ''' <summary>
    ''' Private Sub _dgvEvent1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvEvent1.SelectionChanged
    ''' </summary>
    Private Sub _dgvEvent1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvEvent1.SelectionChanged

        ' Every field and button is reset before the selection is checked, so an empty selection
        ' leaves a blank panel with update, delete and move disabled.
        Try
            ' Layout is suspended during the many changes below. The Finally block resumes it on
            ' every exit, including the early Exit Sub lines.
            gbAlermData.SuspendLayout()
            txtSDate.Text = ""
            txtRepeat.Text = ""
            txtEndRepeat.Text = ""
            txtTitle.Text = ""
            txtDetail.Text = ""
            txtTantouNames.Text = ""
            lblCallRange.Visible = False
            lblEndRepeat.Visible = False
            txtEndRepeat.Visible = False

            lblIrregular.Visible = False
            dgvIrregular.Visible = False

            ' Boxes go back to the regular width here and are narrowed only for the SelectMonth
            ' and Irregular modes, which also show dgvIrregular.
            txtTitle.Width = RegularWidth
            txtDetail.Width = RegularWidth

            dgvIrregular.Rows.Clear()

            tsbUpdate.Enabled = False
            tsbDelete.Enabled = False
            tsbMove.Enabled = False
            If dgvEvent1.SelectedRows.Count <= 0 Then Exit Sub

            tsbUpdate.Enabled = True
            tsbDelete.Enabled = True
            tsbMove.Enabled = True

            With dgvEvent1.SelectedRows(0)
                txtSDate.Text = CStr(.Cells(colEvent1SDate.Index).Value)
                txtRepeat.Text = CStr(.Cells(colEvent1Repeat.Index).Value)
                txtEndRepeat.Text = CStr(.Cells(colEvent1EndRepeat.Index).Value)
                txtTitle.Text = CStr(.Cells(colEvent1Title.Index).Value)
                txtDetail.Text = CStr(.Cells(colEvent1Detail.Index).Value)
                txtTantouNames.Text = CStr(.Cells(colEvent1TantouNames.Index).Value)

                With .Cells(colEvent1CallRange.Index)
                    Dim value = .Value
                    ' CALL_RANGE is -1 by default and 0 is also hidden, so only a positive value
                    ' such as 3 shows "3日前から通知する".
                    If IsNumeric(value) AndAlso CInt(value) > 0 Then
                        lblCallRange.Visible = True
                        lblCallRange.Text = String.Format("通知設定：{0}日前から通知する", value)
                    End If
                End With


                Dim lngRepeatMode As Integer = CInt(.Cells(colEvent1RepeatMode.Index).Value)

                ' None shows no end date. Fixed and constant-interval repeats show the end date.
                ' SelectMonth shows the end date and the date list. Irregular shows the date list
                ' only.
                Select Case CType(lngRepeatMode, RepeatMode)
                    Case RepeatMode.None
                        Exit Sub
                    Case RepeatMode.EveryDay, _
                        RepeatMode.EveryWeek, _
                        RepeatMode.EveryMonth, _
                        RepeatMode.EveryYear, _
                        RepeatMode.ConstantWeek, _
                        RepeatMode.ConstantMonth, _
                        RepeatMode.ConstantYear
                        lblEndRepeat.Visible = True
                        txtEndRepeat.Visible = True
                        Exit Sub
                    Case RepeatMode.SelectMonth
                        lblEndRepeat.Visible = True
                        txtEndRepeat.Visible = True

                        lblIrregular.Visible = True
                        dgvIrregular.Visible = True
                        txtTitle.Width = IrregularWidth
                        txtDetail.Width = IrregularWidth

                        ' IRREGULAR holds lines separated by LF, each a date, a TAB and a text.
                        ' ReDim Preserve forces two fields, so a line without a TAB becomes {line,
                        ' empty}, and any field after the second is dropped.
                        Dim strIrregular As String = CStr(.Cells(colEvent1Irregular.Index).Value)
                        If Not String.IsNullOrEmpty(strIrregular) Then
                            For Each strCell As String In strIrregular.Split(vbLf)
                                Dim strSplit() = strCell.Split(vbTab)
                                ReDim Preserve strSplit(1)
                                strSplit(0) = If(strSplit(0) IsNot Nothing, strSplit(0), String.Empty)
                                strSplit(1) = If(strSplit(1) IsNot Nothing, strSplit(1), String.Empty)
                                ' SelectMonth entries carry no year, so a year is prefixed only to
                                ' test the month and day. Because 2012 is a leap year, a 2/29
                                ' entry is accepted.
                                If IsDate("2012/" & strSplit(0)) Then
                                    dgvIrregular.Rows.Add(strSplit)
                                End If
                            Next
                        End If

                    Case RepeatMode.Irregular
                        lblIrregular.Visible = True
                        dgvIrregular.Visible = True
                        txtTitle.Width = IrregularWidth
                        txtDetail.Width = IrregularWidth


                        Dim strIrregular As String = CStr(.Cells(colEvent1Irregular.Index).Value)
                        If Not String.IsNullOrEmpty(strIrregular) Then
                            For Each strCell As String In strIrregular.Split(vbLf)
                                Dim strSplit() = strCell.Split(vbTab)
                                ReDim Preserve strSplit(1)
                                strSplit(0) = If(strSplit(0) IsNot Nothing, strSplit(0), String.Empty)
                                strSplit(1) = If(strSplit(1) IsNot Nothing, strSplit(1), String.Empty)
                                ' Irregular entries must already be full dates; a line that does
                                ' not parse is skipped.
                                If IsDate(strSplit(0)) Then
                                    dgvIrregular.Rows.Add(strSplit)
                                End If
                            Next
                        End If
                End Select

            End With

        Catch ex As Exception
            If ex Is Nothing = False Then
                Throw
            End If
        Finally
            gbAlermData.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Private Sub Ps_GetEventDataList()
    ''' </summary>
    Private Sub Ps_GetEventDataList()

        ' Skipped while controls are being reset, so clearing the search fields never starts a
        ' query.
        If Initializing Then Exit Sub

        Dim Params As Dictionary(Of String, Object)

        '----------------------------------------------------------------
        ' SQL
        '----------------------------------------------------------------
        Dim strSQL As String = _
                " SELECT {0}" & _
                "   TED.EVENT_ID" & _
                "  ,TE.CUSTOMER_ID" & _
                "  ,TED.SDATE" & _
                "  ,MC.CUSTOMER_NAME" & _
                "  ,TE.TITLE" & _
                "  ,TE.DETAIL" & _
                "  ,TED.IRREGULAR_MEMO" & _
                "  ,TED.STATUS" & _
                "  ,TE.REPEAT_MODE" & _
                "  ,TE.TANTOU_ID" & _
                "  ,TED.FINISH_DATE" & _
                "  ,TED.MEMO1" & _
                "  ,MT.TANTOU_NAME AS WRITER_NAME" & _
                " FROM" & _
                "   ( ( T_EVENT_DATA TED" & _
                "       LEFT OUTER JOIN" & _
                "       T_EVENT TE" & _
                "       ON TED.EVENT_ID = TE.EVENT_ID" & _
                "     ) LEFT OUTER JOIN" & _
                "     M_CUSTOMER MC" & _
                "     ON TE.CUSTOMER_ID = MC.CUSTOMER_ID" & _
                "   ) LEFT OUTER JOIN" & _
                "   M_TANTOU MT" & _
                "   ON TED.WRITER_ID = MT.TANTOU_ID   " & _
                " WHERE" & _
                "   {1}" & _
                " ORDER BY" & _
                "   TED.SDATE ASC" & _
                "  "
        ' The string is formatted in two stages. {0} receives "TOP 500" or nothing, and {1} is
        ' written back as "{0}" so that the second Format below can insert the WHERE text.
        If chkLimit.Checked Then
            strSQL = String.Format(strSQL, "TOP 500", "{0}")
        Else
            strSQL = String.Format(strSQL, "", "{0}")
        End If

        Dim strSearch As String = ""
        Dim Search As New List(Of String)
        Params = New Dictionary(Of String, Object)

        ' Keeps the WHERE clause valid when no filter is set, and gives the AND join a first term.
        Search.Add("1 = 1")
        If dttSDateS.IsDate Then
            ' #-delimited date literals cover the start day from 00:00:00 and the end day up to
            ' 23:59:59, so both end days are included.
            strSearch = "#{0:yyyy/MM/dd} 00:00:00# <= TED.SDATE"
            strSearch = String.Format(strSearch, CDate(dttSDateS.Text))
            Search.Add(strSearch)
        End If

        If dttSDateE.IsDate Then
            strSearch = "TED.SDATE <= #{0:yyyy/MM/dd} 23:59:59#"
            strSearch = String.Format(strSearch, CDate(dttSDateE.Text))
            Search.Add(strSearch)
        End If

        ' The trimmed text is written back, so the box shows exactly what was searched. A box that
        ' holds only spaces adds no filter.
        txtKeywordTitle.Text = txtKeywordTitle.Text.Trim
        If txtKeywordTitle.Text <> "" Then
            ' The title keyword also matches the occurrence memo, which is shown appended to the
            ' title in the grid.
            Search.Add("(TITLE LIKE @wh_TITLE OR IRREGULAR_MEMO LIKE @wh_TITLE)")
            Params("@wh_TITLE") = "%" & txtKeywordTitle.Text & "%"
        End If

        txtKeywordDetail.Text = txtKeywordDetail.Text.Trim
        If txtKeywordDetail.Text <> "" Then
            Search.Add("DETAIL LIKE @wh_DETAIL")
            Params("@wh_DETAIL") = "%" & txtKeywordDetail.Text & "%"
        End If

        ' A status filter is added only when exactly one box is checked. With both checked or both
        ' unchecked, every status is listed; the InitializeControls state gives STATUS = 0.
        If chkStatus0.Checked <> chkStatus1.Checked Then
            Search.Add("STATUS = " & IIf(chkStatus0.Checked, "0", "1"))
        End If

        ' A SelectedValue that is not positive adds no filter.
        If cmbTantou.SelectedValue IsNot Nothing Then
            If 0 < cmbTantou.SelectedValue Then
                ' Ids in TANTOU_ID are wrapped in angle brackets, so '%<5>%' matches id 5 but not
                ' 15.
                Search.Add(String.Format("TE.TANTOU_ID LIKE '%<{0}>%'", cmbTantou.SelectedValue))
            End If
        End If

        strSearch = String.Join(" AND ", Search.ToArray)
        strSQL = String.Format(strSQL, strSearch)

        dgvEvent2.Rows.Clear()

        '----------------------------------------------------------------
        ' 実行
        '----------------------------------------------------------------
        Using ma1 As New MDBAssist(MDBAssist.OpenMode.ReadOnly)

            Using ma2 As New MDBAssist(MDBAssist.OpenMode.ReadOnly)

                ma1.ExecuteReader(strSQL, Params)

                Dim Data As New List(Of Object)
                While ma1.Read

                    Data.Clear()

                    '----------------------------------------------------------------
                    ' データ整形
                    '----------------------------------------------------------------
                    Dim strID As String = CStr(ma1("TANTOU_ID", ""))
                    ' A second connection resolves names while the reader on ma1 stays open, as in
                    ' Ps_GetEventList.
                    Dim tantous() = DataBase.Master.GetTantouNames(ma2, strID)
                    Dim strTantouNames As String = String.Join(", ", tantous)
                    Dim irregularMemo As String = CStr(ma1("IRREGULAR_MEMO", ""))
                    Dim dtm As Date = ma1("SDATE", Now)
                    Dim title As String = ma1("TITLE", "")
                    ' STATUS 1 is shown as a checked status cell. A negative REPEAT_MODE sets the
                    ' isIrregular flag column.
                    Dim isComplete As Boolean = (ma1("STATUS", 0) = 1)
                    Dim isIrregular As Boolean = (ma1("REPEAT_MODE", 0) < 0)
                    '----------------------------------------------------------------
                    ' データ格納
                    '----------------------------------------------------------------
                    Data.Add(ma1("EVENT_ID", -1))
                    Data.Add(ma1("CUSTOMER_ID", -1))
                    ' The raw SDATE is kept in colEvent2SDate for matching, status updates and the
                    ' detail panel. Year, month and day are split into padded display text, so
                    ' month 3 becomes " 3月".
                    Data.Add(ma1("SDATE", Now))
                    Data.Add(isComplete)
                    Data.Add(dtm.Year.ToString.PadLeft(4) & "年")
                    Data.Add(dtm.Month.ToString.PadLeft(2) & "月")
                    Data.Add(dtm.Day.ToString.PadLeft(2) & "日")
                    Data.Add(ma1("CUSTOMER_NAME", ""))
                    Data.Add(strTantouNames)
                    ' A non-empty occurrence memo is shown in parentheses after the title, as
                    ' "title(memo)".
                    If irregularMemo = "" Then
                        Data.Add(title)
                    Else
                        Data.Add(String.Format("{0}({1})", title, irregularMemo))
                    End If
                    Data.Add(ma1("DETAIL", ""))
                    Data.Add(ma1("WRITER_NAME", ""))
                    Data.Add(isIrregular)
                    ' A missing FINISH_DATE stays Nothing, which _dgvEvent2_SelectionChanged shows
                    ' as an empty box.
                    Data.Add(ma1("FINISH_DATE", Nothing))
                    Data.Add(ma1("MEMO1", ""))

                    dgvEvent2.Rows.Add(Data.ToArray)

                End While

            End Using

        End Using

        ' Repeated date parts are blanked so that each year, month and day is shown once per run.
        ' A month is blanked only when the year also repeats, and a day only when the month also
        ' repeats. The prev values keep the original text, not the blanked cells.
        Dim prevYear As String = ""
        Dim prevMonth As String = ""
        Dim prevDay As String = ""
        Dim Year As String
        Dim Month As String
        Dim Day As String
        For Each row As DataGridViewRow In dgvEvent2.Rows

            Year = CStr(row.Cells(Me.colEvent2Year.Index).Value)
            Month = CStr(row.Cells(Me.colEvent2Month.Index).Value)
            Day = CStr(row.Cells(Me.colEvent2Day.Index).Value)

            If row.Index > 0 Then
                If prevYear = Year Then
                    row.Cells(Me.colEvent2Year.Index).Value = ""

                    If prevMonth = Month Then
                        row.Cells(Me.colEvent2Month.Index).Value = ""

                        If prevDay = Day Then
                            row.Cells(Me.colEvent2Day.Index).Value = ""
                        End If
                    End If
                End If
            End If

            prevYear = Year
            prevMonth = Month
            prevDay = Day

        Next row

        ' Mono selects the first row while adding it, before its cells hold values; selecting it
        ' again fills the detail panel with it.
        If 0 < dgvEvent2.Rows.Count Then
            dgvEvent2.ClearSelection()
            dgvEvent2.Rows(0).Selected = True
        End If

        Format.SetLabelCount(lblEvent2Count, dgvEvent2.Rows.Count)

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Ps_GetEventDataList()
    End Sub

    ''' <summary>
    ''' Unlike InitializeControls, this checks both status boxes, so the next search lists every
    ''' status. It does not run the search, and it leaves chkLimit as it is.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click

        dttSDateS.Text = ""
        dttSDateE.Text = ""
        txtKeywordTitle.Text = ""
        txtKeywordDetail.Text = ""
        chkStatus0.Checked = True
        chkStatus1.Checked = True
        ' Index 0 is chosen directly; no filter is added only if that entry's value is not
        ' positive.
        cmbTantou.SelectedIndex = 0

    End Sub

#End Region

    ''' <summary>
    ''' Private Sub _dgvEvent2_SelectionChanged(sender As Object, e As EventArgs) Handles dgvEvent2.SelectionChanged
    ''' </summary>
    Private Sub _dgvEvent2_SelectionChanged(sender As Object, e As EventArgs) Handles dgvEvent2.SelectionChanged

        ' The panel is reset first, so an empty selection shows blank fields and disables tsbMove.
        Me.txtEvent2SDate.Text = ""
        Me.txtEvent2Title.Text = ""
        Me.txtEvent2Detail.Text = ""
        Me.txtEvent2Memo.Text = ""
        Me.txtEvent2FinishDate.Text = ""
        Me.txtEvent2WriterName.Text = ""
        Me.txtEvent2TantouNames.Text = ""

        ' tsbMove is also switched by the dgvEvent1 handler, so it follows whichever grid changed
        ' its selection last.
        tsbMove.Enabled = False

        If dgvEvent2.SelectedRows.Count <= 0 Then Exit Sub

        tsbMove.Enabled = True

        With dgvEvent2.SelectedRows(0)
            ' colEvent2SDate holds the DateTime from the query, not the split display text.
            Me.txtEvent2SDate.Text = CDate(.Cells(Me.colEvent2SDate.Index).Value).ToString("yyyy年MM月dd日")
            Me.txtEvent2Title.Text = CStr(.Cells(Me.colEvent2Title.Index).Value)
            Me.txtEvent2Detail.Text = CStr(.Cells(Me.colEvent2Detail.Index).Value)
            Me.txtEvent2Memo.Text = CStr(.Cells(Me.colEvent2Memo.Index).Value)

            ' The cell holds Nothing when FINISH_DATE is missing, which leaves the nullable date
            ' empty.
            Dim dt As Date? = .Cells(Me.colEvent2FinishDate.Index).Value
            If dt Is Nothing Then
                Me.txtEvent2FinishDate.Text = ""
            Else
                Me.txtEvent2FinishDate.Text = dt.Value.ToString("yyyy/MM/dd(ddd) HH:mm")
            End If
            Me.txtEvent2WriterName.Text = CStr(.Cells(Me.colEvent2WriterName.Index).Value)

            Me.txtEvent2TantouNames.Text = CStr(.Cells(Me.colEvent2TantouName.Index).Value)

        End With

    End Sub

    ''' <summary>
    ''' Private Sub dgvEvent2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEvent2.CellContentClick
    ''' </summary>
    Private Sub dgvEvent2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEvent2.CellContentClick

        If e.RowIndex < 0 Then Exit Sub

        ' Only clicks on the status check box cell are handled here.
        If e.ColumnIndex <> Me.colEvent2Status.Index Then Exit Sub

        With dgvEvent2.Rows(e.RowIndex)

            Dim id As Long = .Cells(Me.colEvent2Id.Index).Value
            Dim date1 As Date = .Cells(Me.colEvent2SDate.Index).Value

            ' During a content click the cell's Value is not yet committed, so the new check state
            ' is read from the edited formatted value.
            Dim status As Boolean = CBool(.Cells(Me.colEvent2Status.Index).GetEditedFormattedValue(.Index, DataGridViewDataErrorContexts.Display))

            ' Each occurrence is keyed by event id and date, so only the clicked date's status
            ' changes.
            Utility.Update.SetEventStatus(id, date1, status)

            ' The grid is updated locally instead of re-querying. An admin user leaves the writer
            ' name blank.
            If status Then
                .Cells(Me.colEvent2FinishDate.Index).Value = Now
                .Cells(Me.colEvent2WriterName.Index).Value = If(User.Current.IsAdmin, "", User.Current.Name)
            Else
                .Cells(Me.colEvent2FinishDate.Index).Value = Nothing
                .Cells(Me.colEvent2WriterName.Index).Value = ""
            End If

            ' Toggling the row's selection raises SelectionChanged, which refreshes the detail
            ' panel with the new finish date and writer.
            .Selected = False
            .Selected = True

        End With

    End Sub

#Region "FormShow"

    ''' <summary>
    ''' Private Sub dgvEvent2_CellDoubleClick(sender, e) Handles dgvEvent2.CellDoubleClick
    ''' </summary>
    Private Sub dgvEvent2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEvent2.CellDoubleClick

        ' Double-clicking an occurrence jumps to its customer on the customer tab.
        If 0 > e.RowIndex Then Exit Sub

        Dim customerId As Long
        Dim eventId As Long

        With dgvEvent2.Rows(e.RowIndex)

            customerId = CLng(.Cells(Me.colEvent2CustomerId.Index).Value)
            eventId = CLng(.Cells(Me.colEvent2Id.Index).Value)

            '顧客タブを選択状態にして、該当顧客をselect状態にする
            Me.tc.SelectedTab = Me.tpCustomer

            ' The customer list is filtered to one id. If dgvEvent1 then holds the event, that row
            ' is selected; otherwise nothing stays selected.
            Me.uscCustomer.GetCustomerList("MC.CUSTOMER_ID = " & customerId.ToString)
            dgvEvent1.ClearSelection()
            For Each row As DataGridViewRow In dgvEvent1.Rows
                If row.Cells(colEvent1Id.Index).Value = eventId Then
                    row.Selected = True

                    Exit Sub
                End If
            Next

        End With
    End Sub

    ''' <summary>
    ''' Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    '''    Handles tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click, tsbExit.Click, tsbMove.Click, tsbSetting.Click
    ''' </summary>
    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click, tsbExit.Click, tsbMove.Click, tsbSetting.Click

        Dim CustomerId As Long
        Dim EventId As Long

        Dim frm As Form = Nothing
        Dim needRead As Boolean = False

        ' The event id always comes from dgvEvent1, whichever tab is active, with -1 when nothing
        ' is selected. The customer id comes from uscCustomer.
        EventId = If(0 < dgvEvent1.SelectedRows.Count, dgvEvent1.SelectedRows(0).Cells(Me.colEvent1Id.Index).Value, -1)
        CustomerId = uscCustomer.SelectionCustomerData.CustomerId

        Select Case True
            Case sender Is tsbInsert

                If Not Limitter.CheckEvnetCount(CustomerId) Then Exit Sub

                ' Insert passes -1 as the event id together with the selected customer.
                frm = New FormEditEvent(EditMode.Insert, -1, CInt(CustomerId))
                needRead = True

            Case sender Is tsbUpdate

                If EventId < 0 Then Exit Sub

                frm = New FormEditEvent(EditMode.Update, CInt(EventId))
                needRead = True

            Case sender Is tsbDelete

                If EventId < 0 Then Exit Sub

                frm = New FormEditEvent(EditMode.Delete, CInt(EventId))
                needRead = True

            Case sender Is tsbMove

                ' Move reads the customer from the grid of the active tab and stops on any other
                ' tab or on an empty selection.
                CustomerId = -1

                If tc.SelectedTab Is tpCustomer Then
                    If dgvEvent1.SelectedRows.Count <= 0 Then Exit Sub

                    CustomerId = CLng(dgvEvent1.SelectedRows(0).Cells(Me.colEvent1CustomerId.Index).Value)
                ElseIf tc.SelectedTab Is tpSearch Then
                    If dgvEvent2.SelectedRows.Count <= 0 Then Exit Sub

                    CustomerId = CLng(dgvEvent2.SelectedRows(0).Cells(Me.colEvent2CustomerId.Index).Value)
                Else
                    Exit Sub
                End If

                If CustomerId < 0 Then Exit Sub


                Dim editCustomerForm =
                    New FormEditCustomer(EditMode.Update, CustomerId)
                editCustomerForm.SelectedTabIndex = CustomerTabIndex.Event
                frm = editCustomerForm

                ' The customer form is only queued in MoveForm.List and never shown here. This
                ' form then closes with Cancel.
                MoveForm.List.Add(frm)

                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub

            Case sender Is tsbSetting

                ' Accepting the settings dialog falls through with no form and needRead False, so
                ' nothing more happens.
                Using setting As New DialogOption(DialogOption.TabKind.Event)

                    If setting.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

                End Using

            Case sender Is tsbExit
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
        End Select

        ' Cancelling the edit dialog skips the reload below.
        If Not (frm Is Nothing) Then
            Using frm
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End Using
        End If

        If needRead Then
            ' Index 0 reloads the customer's definitions. Index 1 re-runs the search with the
            ' current criteria through btnSearch.
            Select Case tc.SelectedIndex
                Case 0
                    Call Ps_GetEventList(CustomerId)
                Case 1
                    Call btnSearch.PerformClick()
            End Select
        End If

    End Sub

#End Region
    Private Sub uscCustomer_CustomerDoubleClicked(sender As Object, e As EventArgs) Handles uscCustomer.CustomerDoubleClicked
        ' Double-clicking a customer starts a new event for that customer through the insert path.
        Call Me.tsbInsert.PerformClick()
    End Sub

    ''' <summary>
    ''' Private Sub btnEditEvent2_Click(sender As Object, e As EventArgs) Handles btnEditEvent2.Click
    ''' </summary>
    Private Sub btnEditEvent2_Click(sender As Object, e As EventArgs) Handles btnEditEvent2.Click
        ' Edits a single occurrence, keyed by event id and date, and re-runs the search only when
        ' the dialog returns OK.
        If dgvEvent2.SelectedRows.Count <= 0 Then Exit Sub

        Dim EventId As Long
        Dim dataDate As DateTime

        With dgvEvent2.SelectedRows(0)
            EventId = CLng(.Cells(Me.colEvent2Id.Index).Value)
            dataDate = CDate(.Cells(Me.colEvent2SDate.Index).Value)
        End With

        Using frm As New FormEditEvent2(EventId, dataDate)
            If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        End Using
        Call btnSearch.PerformClick()
    End Sub

End Class
