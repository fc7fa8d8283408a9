' Gathers one customer's contact history, contact completions, schedules, notices, sales, project
' details and estimates into a single dated list and shows it in a grid that pulls cell text on
' demand. GetDailyData drives loading. It clears the grid and the shared reports list, builds
' queries with GetSqlArray, lets GetData run them through the Set* readers that append records,
' then has SortReportData order, filter and trim the list before the row count is set.
' CellValueNeeded and CellPainting read reports by row index, so reports and the grid rows must
' stay the same length and order. Open, EditReport and EditComment show an editor for the selected
' row and raise NeedReload on OK; OutputCsv and Print export the same list.
Imports System.ComponentModel
Imports Dsr.Enums
Imports ComClassLibrary
Imports ComPrintLibrary

''' <summary>
''' 顧客サマリーリストコントロール
''' </summary>
Public Class ucSummaryList
#Region "定数"
    ''' <summary>
    ''' 表示用　日付（年／月／日）改行（曜日）の形式
    ''' </summary>
    Private Const YMDD_FORMAT As String = "yyyy/MM/dd" & vbCrLf & "(ddd)"
    ''' <summary>
    ''' 表示用　日付（年／月／日）の形式
    ''' </summary>
    Private Const YMD_FORMAT As String = "yyyy/MM/dd"
    ''' <summary>
    ''' 完了表示
    ''' </summary>
    Private Const COMPLETE As String = "（完）"
#End Region

#Region "イベント"
    ''' <summary>
    ''' Reload要求通知
    ''' </summary>
    Public Event NeedReload As EventHandler
#End Region

#Region "列挙"
    ''' <summary>
    ''' レポートデータ種類
    ''' </summary>
    Public Enum DataTypes
        ''' <summary>なし</summary>
        None
        ''' <Summary>対応履歴</Summary>
        Contact
        ''' <Summary>対応履歴作成日の期限終了</Summary>
        ContactLimit
        ''' <Summary>対応履歴終了レコード</Summary>
        ContactFinish
        ''' <Summary>売上記録</Summary>
        Sales
        ''' <Summary>スケジュール予定</Summary>
        Schedule
        ''' <Summary>お知らせ</Summary>
        [Event]
        ''' <Summary>お知らせ完了</Summary>
        EventFinish
        ''' <Summary>日報記録</Summary>
        Report
        ''' <Summary>日報コメント</Summary>
        Comment
        ''' <Summary>案件</Summary>
        Project
        ''' <Summary>見積記録</Summary>
        Mitsumori
    End Enum
#End Region

#Region "内部クラス"
    ''' <summary>
    ''' レポートデータ
    ''' </summary>
    Class BaseReportData
        ''' <summary>データ種類</summary>
        Public Property DataType As DataTypes = DataTypes.None
        ''' <summary>顧客ID</summary>
        Public Property CustomerId As Integer = -1
        ''' <summary>ソートキー</summary>
        ''' <remarks>一覧の並び順と内部ムービングの際の順番を決めるキー</remarks>
        Public Property SortKey As String = String.Empty
        ''' <summary>年月日</summary>
        ''' <remarks>初期化された場合には、或る日のレコードが存在していない事を示す</remarks>
        Public Property SDate As Date
        ''' <summary>
        ''' 一覧表示用年月日
        ''' </summary>
        Public Property DisplayDate() As String
            Get
                ' Rebuilt from SDate on every read, with no zero padding and the culture's short
                ' weekday name on a second line. CellValueNeeded compares these strings between
                ' neighbouring rows.
                Return SDate.ToString("yyyy/M/d" & vbCrLf & "(ddd)")
            End Get
            Set(ByVal value As String)
                _DisplayDate = value
            End Set
        End Property
        ''' <summary>表示用日付</summary>
        Private _DisplayDate As String = String.Empty
        ''' <summary>表示用時刻</summary>
        Public Property DisplayTime As String = String.Empty
        ''' <summary>後で表示用</summary>
        Public Property CustomerName As String = String.Empty
        ''' <summary>一覧表示用種別</summary>
        Public Property DataTypeName As String = String.Empty
        ''' <summary>一覧表示内容１</summary>
        Public Property Capture As String = String.Empty
        ''' <summary>一覧表示内容２(詳細)</summary>
        Public Property Detail As String = String.Empty
        ''' <summary>一覧表示内容３</summary>
        Public ReadOnly Property DisplayDetail(Optional all As Boolean = False) As String
            Get
                ' The wrapped text is cached on first read, so the all flag only counts on that
                ' first call. If the formatted result is empty, it is rebuilt on every read.
                If _DisplayDetail = "" Then
                    makeDisplayDetail(all)
                End If
                Return _DisplayDetail
            End Get
        End Property
        ''' <summary>
        ''' Cache for DisplayDetail; empty means not built yet.
        ''' </summary>
        Private _DisplayDetail As String = String.Empty
        ''' <summary>ツールチップ表示内容</summary>
        Public ReadOnly Property ToolTipText(Optional all As Boolean = False) As String
            Get
                ' Asking with all = True returns an empty tooltip; CellValueNeeded always asks
                ' with False.
                If all Then
                    Return ""
                End If
                ' Cached like DisplayDetail, but built with a 30-line limit instead of 3.
                If _ToolTipText = "" Then
                    makeToolTipText()
                End If
                Return _ToolTipText
            End Get
        End Property
        Private _ToolTipText As String = String.Empty

        ''' <summary>従業員名称(複数)</summary>
        Public Property TantouName As String = String.Empty
        ''' <summary>
        ''' Wraps at 78 by ByteCount and keeps 3 lines for the list view. A height of 0 means no
        ''' line limit, because formatString only trims when height is above zero.
        ''' </summary>
        Private Sub makeDisplayDetail(all As Boolean)
            Dim width As Integer = 78
            Dim height As Integer = 3
            If all Then
                height = 0
            End If
            _DisplayDetail = formatString(Detail, width, height)
        End Sub
        ''' <summary>
        ''' The tooltip keeps up to 30 wrapped lines, so it shows more than the 3-line cell.
        ''' </summary>
        Private Sub makeToolTipText()
            Dim width As Integer = 78
            Dim height As Integer = 30
            _ToolTipText = formatString(Detail, width, height)
        End Sub
        ''' <param name="text">書式文字列</param>
        ''' <param name="width">折り返し文字数</param>
        ''' <param name="height">表示行数</param>
        Private Function formatString(ByVal text As String, ByVal width As Integer, ByVal height As Integer) As String
            ' Collects the output lines, including pieces cut from long source lines.
            Dim sb As New List(Of String)

            ' Splits the record's Detail on carriage returns and then strips line feeds. CRLF and
            ' bare CR both break lines, while a bare LF is removed and joins its two sides.
            For Each line As String In Detail.Split(ControlChars.[Cr])
                line = line.Replace(ControlChars.Lf, String.Empty).Trim
                ' Blank or whitespace-only lines are dropped, so they never count toward the
                ' height limit.
                If line = String.Empty Then Continue For
                ' Cuts a piece of width by SubStringByte while the rest still measures at least
                ' width, then continues after that piece's character length. A line measuring
                ' exactly 78 gives one 78-wide piece and an empty rest, which is not added.
                Do While width <= line.ByteCount
                    Dim s As String = line.SubStringByte(0, width)
                    sb.Add(s)
                    line = line.Substring(s.Length)
                Loop
                If line <> String.Empty Then sb.Add(line)
                ' Once height lines exist, surplus pieces are removed and later source lines are
                ' not read. With height 3 and a first line that wraps into 5 pieces, only the
                ' first 3 pieces remain.
                If 0 < height AndAlso height <= sb.Count Then
                    Do While height < sb.Count
                        sb.RemoveAt(height)
                    Loop
                    Exit For
                End If
            Next line

            ' Lines are rejoined with CRLF; if Detail held only blank lines, the result is empty.
            text = String.Join(ControlChars.CrLf, sb.ToArray)
            Return text
        End Function
#Region "テキストCSV出力用"
        ''' <summary>
        ''' CSV用文字列配列
        ''' </summary>
        Public Function ConvertToCells() As String()
            ' VB bounds make this six cells, indexed 0 to 5. The order is date, time, customer,
            ' type name, caption, detail. Detail is written unwrapped, and OutputCsv escapes each
            ' cell.
            Dim rc(5) As String

            ' The CSV date uses Japanese year, month and day markers with the culture's weekday
            ' name, unlike the grid's slash form.
            rc(0) = Me.SDate.ToString("yyyy年MM月dd日(ddd)")
            rc(1) = Me.DisplayTime
            rc(2) = Me.CustomerName
            rc(3) = Me.DataTypeName
            rc(4) = Me.Capture
            rc(5) = Me.Detail

            Return rc
        End Function
#End Region
    End Class
    ''' <summary>
    ''' 対応履歴レポートデータ
    ''' </summary>
    Class ContactReportData
        Inherits BaseReportData
        ''' <summary>対応履歴ID</summary>
        Public Property ContactId As Integer = -1
        ''' <summary>対応内容ID</summary>
        Public Property BodyId As Integer = -1
    End Class
    ''' <summary>
    ''' スケジュールレポートデータ
    ''' </summary>
    Class ScheduleReportData
        Inherits BaseReportData
        ''' <summary>スケジュールID</summary>
        Public Property ScheduleId As Integer = -1
    End Class
    ''' <summary>
    ''' お知らせレポートデータ
    ''' </summary>
    Class EventReportData
        Inherits BaseReportData
        ''' <summary>お知らせID</summary>
        Public Property EventId As Integer = -1
        ''' <summary>お知らせから自動生成された日付</summary>
        Public Property EventDate() As Date
    End Class
    ''' <summary>
    ''' 売上報告クラス
    ''' </summary>
    Class SalesReportData
        Inherits BaseReportData
        ''' <summary>
        ''' Filled from SALES_ID by SetSales1 and passed to the sales editor by Open; -1 means not
        ''' read.
        ''' </summary>
        Public Property SalesId As Integer = -1
    End Class
    ''' <summary>
    ''' 日報記録クラス
    ''' </summary>
    Class DailyReportData
        Inherits BaseReportData
        Public Property ReportId As Integer = -1
    End Class
    ''' <summary>
    ''' 日報コメントデータ
    ''' </summary>
    Class CommentReportData
        Inherits BaseReportData
        Public Property CommentId As Integer = -1
    End Class

    ''' <summary>
    ''' Carries the project and project-detail IDs that SetProject1 reads and Open passes to
    ''' MakeFormEditProject.
    ''' </summary>
    Class ProjectReportData
        Inherits BaseReportData
        Public Property ProjectId As Integer = -1
        Public Property DetailId As Integer = -1
    End Class
    ''' <summary>
    ''' Carries MITSUMORI_ID from SetMitsumori1 for the estimate branch of Open.
    ''' </summary>
    Class EstimateReportData
        Inherits BaseReportData
        Public Property EstimateId As Integer = -1
    End Class
#End Region

#Region "変数"
    ''' <summary>一覧表示内容を制限するかを表すフラグ</summary>
    Private showFull As Boolean = False
    ''' <summary>一覧表示データ</summary>
    Private reports As New List(Of BaseReportData)
    ''' <summary>
    ''' Backing counts. DisplayCount is the number of records left after the limit, HitCount the
    ''' number after the keyword filter and before the limit, and AllCount the number of rows from
    ''' the unfiltered queries.
    ''' </summary>
    Private _DisplayCount As Long = 0
    Private _HitCount As Long = 0
    Private _AllCount As Long = 0
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' 対象顧客ID
    ''' </summary>
    Public Property CustomerId As Integer = -1
    ''' <summary>
    ''' 対応履歴を表示する事を示すフラグ
    ''' </summary>
    <DefaultValue(True)> _
    Public Property ShowContact As Boolean
    ''' <summary>
    ''' スケジュールを表示する事を示すフラグ
    ''' </summary>
    <DefaultValue(True)> _
    Public Property ShowSchedule As Boolean
    ''' <summary>
    ''' お知らせを表示する事を示すフラグ
    ''' </summary>
    <DefaultValue(True)> _
    Public Property ShowEvent As Boolean
    ''' <summary>
    ''' 売上を表示する事を示すフラグ
    ''' </summary>
    <DefaultValue(True)> _
    Public Property ShowSales As Boolean
    ''' <summary>
    ''' 案件を表示する事を示すフラグ
    ''' </summary>
    <DefaultValue(True)> _
    Public Property ShowProject As Boolean

    ''' <summary>
    ''' 見積を表示する事を示すフラグ
    ''' </summary>
    <DefaultValue(True)> _
    Public Property ShowEstimate As Boolean

    ''' <summary>
    ''' キーワード
    ''' </summary>
    <Browsable(False)> _
    Public Property Keyword As String
    ''' <summary>
    ''' 現在表示中の件数
    ''' </summary>
    ''' <returns>件数</returns>
    Public Property DisplayCount As Long
        Get
            Return _DisplayCount
        End Get
        Private Set(value As Long)
            _DisplayCount = value
        End Set
    End Property
    ''' <summary>
    ''' 条件に合致した件数
    ''' </summary>
    ''' <returns>件数</returns>
    Public Property HitCount As Long
        Get
            Return _HitCount
        End Get
        Private Set(value As Long)
            _HitCount = value
        End Set
    End Property
    ''' <summary>
    ''' 全件数
    ''' </summary>
    ''' <returns>件数</returns>
    Public Property AllCount As Long
        Get
            Return _AllCount
        End Get
        Private Set(value As Long)
            _AllCount = value
        End Set
    End Property
#End Region

#Region "ロード、設定"

    ''' <summary>
    ''' Load.
    ''' </summary>
    ''' <param name="sender">イベント発生源。</param>
    ''' <param name="e">イベント引数。</param>
    Private Sub ucSummaryList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' DataGridViewセルの再描画イベントハンドラー。
    ''' </summary>
    ''' <param name="sender">イベント発生源。</param>
    ''' <param name="e">イベント引数。</param>
    ''' <remarks>
    ''' 曜日・祝日に応じて行の背景色を設定し、同じ日付が続く場合は日付セルの下罫線を消す。
    ''' </remarks>
    Private Sub DataGridView_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvList.CellPainting
        ' Only data rows are handled, and only while the date cell is painted. The row colour and
        ' border are therefore decided once per row, from that row's date.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If e.ColumnIndex <> colDate.Index Then
            Exit Sub
        End If

        ' Rows past the grid's count are skipped. reports is indexed next, which relies on
        ' GetDailyData setting RowCount to reports.Count.
        If dgvList.RowCount <= e.RowIndex Then
            Exit Sub
        End If

        Dim rd As BaseReportData = reports(e.RowIndex)

        ' When the next record falls on the same calendar day, the bottom border is dropped.
        ' Together with the blank repeated dates from CellValueNeeded, this makes same-day date
        ' cells look merged.
        If e.RowIndex < reports.Count - 1 Then
            Dim rdNext As BaseReportData = reports(e.RowIndex + 1)
            If rd.SDate.ToString(YMD_FORMAT) = rdNext.SDate.ToString(YMD_FORMAT) Then
                e.AdvancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
            End If
        End If

        Dim everydayColor As Color = Color.White
        ' A holiday wins over the weekday colours. Its name goes into the date cell tooltip only
        ' while that tooltip is empty, so repaints don't reset it.
        If Utility.Holiday.IsHoliday(rd.SDate) Then
            '' 祝日「色」+「ツールチップ」
            everydayColor = ComConst.MyColor.Holiday
            Dim cell As DataGridViewCell = dgvList.Rows(e.RowIndex).Cells(colDate.Index)
            If String.IsNullOrEmpty(cell.ToolTipText) Then
                cell.ToolTipText = Utility.Holiday.Names(rd.SDate)
            End If
        Else
            Select Case rd.SDate.DayOfWeek
                Case DayOfWeek.Sunday
                    '' 日曜日「色」
                    everydayColor = ComConst.MyColor.Sunday
                Case DayOfWeek.Saturday
                    '' 土曜日「色」
                    everydayColor = ComConst.MyColor.Saturday
                Case Else
                    '' 全曜日「色」
                    everydayColor = ComConst.MyColor.Everyday
            End Select
        End If
        ' The colour is set on the row's default style, so every cell in the row takes the colour
        ' chosen while its date cell is painted.
        dgvList.Rows(e.RowIndex).DefaultCellStyle.BackColor = everydayColor

    End Sub

    ''' <summary>
    ''' Header double-clicks are ignored. Open acts on the first selected row, not on e.RowIndex.
    ''' </summary>
    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellDoubleClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Open()
    End Sub

    ''' <summary>
    ''' Values come from reports by row index. Requests for rows past the list, or for negative
    ''' indexes, leave the cell empty.
    ''' </summary>
    Private Sub DataGridView_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles dgvList.CellValueNeeded
        If e.ColumnIndex < 0 Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If reports.Count <= e.RowIndex Then
            Exit Sub
        End If
        Dim rd As BaseReportData = reports(e.RowIndex)
        Select Case e.ColumnIndex
            Case colDate.Index
                ' The date is given only when it differs from the previous row's DisplayDate.
                ' Three records on one day show the date on the first row and blanks on the next
                ' two.
                If 0 < e.RowIndex Then
                    Dim p As BaseReportData = reports(e.RowIndex - 1)
                    If p.DisplayDate <> rd.DisplayDate Then
                        e.Value = rd.DisplayDate
                    End If
                Else
                    e.Value = rd.DisplayDate
                End If
            Case colTime.Index
                e.Value = rd.DisplayTime
            Case colType.Index
                e.Value = rd.DataTypeName
            Case colCustomerName.Index
                e.Value = rd.CustomerName
            Case colTitle.Index
                e.Value = rd.Capture
            ' In full mode the cell gets every wrapped line and the tooltip is reassigned each
            ' time, although GetDailyData turns grid tooltips off in that mode. Otherwise the cell
            ' shows 3 lines and the 30-line tooltip is set once.
            Case colDisplayDetail.Index
                Dim cell As DataGridViewCell = dgvList(e.ColumnIndex, e.RowIndex)
                If showFull Then
                    e.Value = rd.DisplayDetail(True)
                    cell.ToolTipText = rd.ToolTipText(False)
                Else
                    e.Value = rd.DisplayDetail(False)
                    If String.IsNullOrEmpty(cell.ToolTipText) Then
                        cell.ToolTipText = rd.ToolTipText(False)
                    End If
                End If
            Case colTantouName.Index
                e.Value = rd.TantouName
        End Select

    End Sub

#End Region

#Region "コントロールイベントハンドラ"
    ''' <summary>
    ''' 編集中のセル上でのマウスホイール操作を抑止する。
    ''' </summary>
    ''' <param name="sender">イベント発生源オブジェクト。</param>
    ''' <param name="e">イベント引数オブジェクト。</param>
    Private Sub DataGridView_BeginMouseWheel(ByVal sender As Object, ByVal e As DoubleBufferedDataGridView.BeginMouseWheelEventArgs) Handles dgvList.BeginMouseWheel
        ' Only acts in full mode while a text box edits the current cell. A wheel inside the
        ' cell's content bounds cancels the event; elsewhere the edit is ended first.
        If Me.showFull = False Then
            Exit Sub
        End If
        If dgvList.IsCurrentCellInEditMode = False Then
            Exit Sub
        End If
        If TypeOf dgvList.EditingControl Is DataGridViewTextBoxEditingControl = False Then
            Exit Sub
        End If

        If dgvList.CurrentCell.ContentBounds.Contains(e.Location) Then
            e.Cancel = True
        Else
            dgvList.EndEdit()
        End If
    End Sub
    ''' <summary>
    ''' In full mode a click on the detail cell selects it and starts editing. BeginEdit(False)
    ''' leaves the text unselected, which pairs with the wheel handling above.
    ''' </summary>
    Private Sub dgvList_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvList.CellMouseClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        If Me.showFull = False Then
            Exit Sub
        End If
        If e.ColumnIndex <> colDisplayDetail.Index Then
            Exit Sub
        End If

        dgvList(e.ColumnIndex, e.RowIndex).Selected = True
        dgvList.BeginEdit(False)
    End Sub
#End Region

#Region "パブリック関数"
    ''' <summary>
    ''' Reloads the holiday data that CellPainting uses for colours and tooltip names; call it
    ''' before loading so those reflect current holidays.
    ''' </summary>
    Public Sub Initialize()
        Utility.Holiday.Reload()
    End Sub

    ''' <summary>
    ''' 選択したレポートデータに応じた編集画面を開く
    ''' </summary>
    Public Sub Open()
        ' Uses the first selected row only. If nothing is selected, the user gets a message box
        ' titled with the parent form's text.
        Dim args As String = ""
        If 0 < dgvList.SelectedRows.Count Then
            Dim row As DataGridViewRow = dgvList.SelectedRows(0)

            Dim rowIndex As Integer = row.Index
            ''' rowIndexの有効範囲は0からreports.Countの間
            If 0 <= rowIndex Then
                ' A row index beyond reports returns quietly, with no message.
                If reports.Count <= rowIndex Then
                    Exit Sub
                End If
                Dim rd As BaseReportData = reports(rowIndex)

                Dim f As Form = Nothing
                ' The casts rely on each Set* reader pairing a DataType with its subclass. The
                ' three contact kinds are ContactReportData, Event and EventFinish are
                ' EventReportData, and so on. A None record opens nothing.
                Select Case rd.DataType
                    Case DataTypes.None
                        Exit Sub
                    Case DataTypes.Contact, DataTypes.ContactFinish, DataTypes.ContactLimit
                        Dim crd As ContactReportData = CType(rd, ContactReportData)
                        f = MakeFormEditContact(crd.CustomerId, crd.ContactId, crd.BodyId)
                    Case DataTypes.Schedule
                        Dim srd As ScheduleReportData = CType(rd, ScheduleReportData)
                        ' The schedule editor opens in update mode with the current time and the
                        ' record's schedule and customer IDs.
                        f = New FormEditSchedule(EditMode.Update, Now, srd.ScheduleId, srd.CustomerId)
                    Case DataTypes.[Event], DataTypes.EventFinish
                        Dim erd As EventReportData = CType(rd, EventReportData)
                        ' The notice editor gets the occurrence date stored in EventDate as well
                        ' as the notice ID.
                        f = MakeFormEditEvent2(erd.EventId, erd.EventDate)
                    Case DataTypes.Sales
                            '売上
                            Dim ssr As SalesReportData = CType(rd, SalesReportData)
                            f = MakeFormEditSales(ssr.SalesId, ssr.CustomerId)
                    Case DataTypes.Project
                        ' 案件
                        Dim pr As ProjectReportData = CType(rd, ProjectReportData)
                        f = MakeFormEditProject(pr.ProjectId, pr.DetailId)
                    Case DataTypes.Mitsumori
                        Dim pr As EstimateReportData = CType(rd, EstimateReportData)
                        f = MakeFormEditMitsumoriData(pr.EstimateId)
                End Select

                ' When a factory returns Nothing, no dialog is shown and no reload is raised.
                If f Is Nothing Then Exit Sub
                ' Using disposes the dialog even on the early Exit Sub. NeedReload is raised only
                ' after OK, so the host reloads only when something may have changed.
                Using f
                    If f.ShowDialog(Me.ParentForm) <> DialogResult.OK Then Exit Sub
                End Using
                RaiseEvent NeedReload(Me, EventArgs.Empty)

            End If
        Else
            args = "対象の日付を選択してください。"
            MsgBox(args, MsgBoxStyle.Information, Me.ParentForm.Text)
        End If
    End Sub

    ''' <summary>
    ''' 選択した日付の日報編集画面を開く
    ''' </summary>
    Public Sub EditReport()
        ' Opens the daily report editor for the selected row's date, whatever kind of record the
        ' row holds. It raises NeedReload only after OK.
        Dim args As String = ""
        If 0 < dgvList.SelectedRows.Count Then
            Dim row As DataGridViewRow = dgvList.SelectedRows(0)
            Dim rowIndex As Integer = row.Index
            If 0 <= rowIndex Then
                If reports.Count <= rowIndex Then
                    Exit Sub
                End If
                Dim rd As BaseReportData = reports(rowIndex)

                Using f As Form = New FormEditReport(rd.SDate)
                    If f.ShowDialog(Me.ParentForm) <> DialogResult.OK Then Exit Sub
                End Using

                RaiseEvent NeedReload(Me, EventArgs.Empty)
            End If
        Else
            args = "対象の日付を選択してください。"
            MsgBox(args, MsgBoxStyle.Information, Me.ParentForm.Text)
        End If
    End Sub
    ''' <summary>
    ''' 選択した日付のコメント登録画面を開く
    ''' </summary>
    Public Sub EditComment(userId As Integer)
        ' Opens the comment editor in insert mode for the given user and the selected row's date.
        ' It raises NeedReload only after OK.
        Dim args As String = ""
        If 0 < dgvList.SelectedRows.Count Then
            Dim row As DataGridViewRow = dgvList.SelectedRows(0)
            Dim rowIndex As Integer = row.Index
            If 0 <= rowIndex Then
                If reports.Count <= rowIndex Then
                    Exit Sub
                End If
                Dim rd As BaseReportData = reports(rowIndex)

                Using f As Form = New FormEditComment(EditMode.Insert, userId, rd.SDate)
                    If f.ShowDialog(Me.ParentForm) <> DialogResult.OK Then Exit Sub
                End Using

                RaiseEvent NeedReload(Me, EventArgs.Empty)
            End If
        Else
            args = "対象の日付を選択してください。"
            MsgBox(args, MsgBoxStyle.Information, Me.ParentForm.Text)
        End If
    End Sub

    ''' <summary>
    ''' 一覧表示しているデータをCSV出力する
    ''' </summary>
    Public Sub OutputCsv()
        ' The suggested name is the fixed prefix plus a timestamp to the second, so repeated
        ' exports don't share a default name.
        Dim msg As String = ""

        Dim fmt As String = "サマリー"
        Dim dt As Date = Now
        Dim fname As String = fmt & dt.ToString("yyyyMMddHHmmss") & ".csv"

        Dim blnSave As Boolean = False
        Dim list As New List(Of String)        'そのレポートデータに対応したカラム一列
        msg = "現在表示中のデータをCSV形式で出力します。{0}{0}よろしいですか？"
        msg = String.Format(msg, vbLf)
        ' Nothing is written unless the user answers Yes and then confirms the save dialog.
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        '' ファイル名入力フォームへの出力パスの入力
        blnSave = Utility.FileIO.SaveFileDialog(Me.ParentForm, "CSV出力先", "CSV形式|*.csv", fname, "")
        '' 保存ボタンフラグTRUEの場合に出力
        If blnSave = False Then Exit Sub
        ''----------------------------------------         ここから下にデータ設定を並べていく
        '' データ行の設定
        For Each r As BaseReportData In reports
            ' Each record becomes six cells, each escaped by CSVEscape and joined with commas. No
            ' header row is written, and the rows follow the current sorted, filtered and limited
            ' list.
            Dim rc As String() = r.ConvertToCells

            'すべてのカラムに対して決められたエスケープ処理を施す
            For i = 0 To rc.Length - 1
                rc(i) = Utility.Format.CSVEscape(rc(i))
            Next

            Dim line As String = String.Join(",", rc.ToArray)
            list.Add(line)
        Next

        ' Writes to fname, replacing any existing file, in the Shift-JIS encoding from the
        ' application settings.
        Using sw As New System.IO.StreamWriter(fname, False, Utility.MySetting.ShiftJisEncoding)
            For Each line As String In list
                sw.WriteLine(line)
            Next
        End Using

        list.Clear()

        ' The completion message shows the path that was written.
        msg = "CSV出力が完了しました。{0}{0}{1}"
        msg = String.Format(msg, vbLf, fname)
        MsgBox(msg, MsgBoxStyle.Information, Me.Text)
    End Sub
    Public Sub PrintOut()

    End Sub

#End Region

    ''' <summary>
    ''' The contact editor opens in update mode on one contact and one body. Finish rows pass -1 as
    ''' the body ID.
    ''' </summary>
    Private Function MakeFormEditContact(customer_id As Long, contact_id As Long, body_id As Long) As Form
        Return New FormEditContact(EditMode.Update, customer_id, contact_id, body_id)
    End Function
    ''' <summary>
    ''' Opens the notice editor on one dated occurrence of a notice.
    ''' </summary>
    Private Function MakeFormEditEvent2(event_id As Long, sdate As Date) As Form
        Return New FormEditEvent2(event_id, sdate)
    End Function
    ''' <summary>
    ''' 明細画面起動
    ''' </summary>
    ''' <param name="args">お知らせIDと日付の配列</param>
    Private Function MakeFormEditEvent2(args As Object) As Form
        If Not TypeOf args Is Object() Then
            Return Nothing
        End If
        If Not CType(args, Object()).Length = 2 Then
            Return Nothing
        End If
        Return New FormEditEvent2(CType(args(0), Long), CType(args(1), Date))
    End Function
    ''' <summary>
    ''' The sales editor opens in update mode on the given sale for the given customer.
    ''' </summary>
    Private Function MakeFormEditSales(sales_id As Long, customer_id As Long) As Form
        Return New CustomerManager.FormEditSales(EditMode.Update, sales_id, customer_id, True)
    End Function
    Private Function MakeFormEditProject(project_id As Long, detail_id As Long) As Form
        Return Nothing
    End Function
    Private Function MakeFormEditMitsumoriData(mitsumori_id As Long) As Form
        Return Nothing
    End Function
    Private Function MakeDialogOption() As Form
        Return New DialogOption(DialogOption.TabKind.DailyReport)
    End Function

    ''' <summary>
    ''' 指定条件のデータを取得して一覧に表示する
    ''' </summary>
    Public Sub GetDailyData(userId As Integer, start As Date?, finish As Date?, showFull As Boolean, limit As Long)
        ' Order matters here. The grid rows and reports are cleared first, and RowCount is set
        ' only after sorting, so CellValueNeeded is never asked for a row that reports lacks.
        Try
            Me.Cursor = Cursors.WaitCursor

            '' データグリッドビューの初期化
            Me.dgvList.Rows.Clear()

            Me.reports.Clear()

            ' Row auto-sizing stays off while loading. AdjustDataGridViewRowHeight turns it on
            ' briefly in full mode.
            Me.dgvList.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

            ' showFull is stored before any cells are requested, because CellValueNeeded, the
            ' mouse handlers and the row height logic read it. Grid tooltips are off in full mode.
            Me.showFull = showFull
            Me.dgvList.ShowCellToolTips = Not showFull

            ' The control's CustomerId always filters the queries. A userId of 0 or less drops the
            ' per-person conditions, and a missing start or finish leaves that end of the range
            ' open.
            Dim sqlArray As String() = GetSqlArray(Me.CustomerId, userId, start, finish)
            GetData(sqlArray)
            '' ソート後
            SortReportData(limit)
            ' The grid row count comes from reports after sorting and limiting, so both index the
            ' same records.
            Me.dgvList.RowCount = Me.reports.Count

            ' Column widths are fixed before row heights, because wrapped detail heights depend on
            ' the detail column's width.
            AdjustDataGridViewSize()

            '' フォーカス設定
            Me.dgvList.ClearSelection()
            Me.dgvList.Focus()

        Finally
            ' The cursor is reset even if loading throws; the exception still reaches the caller,
            ' and the today-row selection below is skipped.
            Me.Cursor = Cursors.Default
        End Try
        '' 先頭行へ日付を選択
        For i As Integer = 0 To dgvList.RowCount - 1
            If reports.Count <= i Then
                Exit Sub
            End If
            ' Selects the first record dated today and scrolls to it only if it is off screen.
            ' With no record for today, nothing stays selected after ClearSelection.
            Dim rd As BaseReportData = reports(i)
            '今日の日付の行を選択
            If rd.SDate.ToString(YMD_FORMAT) = Today.ToString(YMD_FORMAT) Then
                '''行全体を選択
                dgvList.Rows(i).Selected = True
                '''行が表示されていればスクロールしない
                If dgvList.Rows(i).Displayed = False Then
                    '''行を先頭へ移動
                    dgvList.FirstDisplayedScrollingRowIndex = i
                End If
                Exit For
            End If
        Next i
    End Sub
    ''' <param name="start">開始日</param>
    ''' <param name="finish">終了日</param>
    Private Sub SetEmptyDate(start As Date?, finish As Date?)
        If start Is Nothing Then Exit Sub
        If finish Is Nothing Then Exit Sub
        Dim sd As Date = CType(start, Date)
        Dim fd As Date = CType(finish, Date)
        Do While sd <= fd
            Dim exist As Boolean = False
            For Each rd As BaseReportData In reports
                If sd.ToString(YMD_FORMAT) = rd.SDate.ToString(YMD_FORMAT) Then
                    exist = True
                    Exit For
                End If
            Next

            If exist = False Then
                SetEmpty1(sd)
            End If
            sd = sd.AddDays(1)
        Loop
    End Sub
    ''' <summary>
    ''' Sorts by SortKey with the default string comparer. A non-empty Keyword keeps only records
    ''' whose Detail contains it, using String.Contains, which is case-sensitive.
    ''' </summary>
    Private Sub SortReportData(limit As Long)
        Dim array As BaseReportData()

        Dim query As IEnumerable(Of BaseReportData)
        If String.IsNullOrEmpty(Me.Keyword) Then
            query = Me.reports.OrderBy(Function(rd) rd.SortKey)
        Else
            query = From rd In Me.reports Where rd.Detail.Contains(Me.Keyword) Order By rd.SortKey
        End If
        ' HitCount counts records after the keyword filter and before the limit is applied.
        Me.HitCount = query.Count
        array = query.ToArray

        Me.reports.Clear()
        ' A negative limit keeps everything. Otherwise the last limit records, which have the
        ' latest keys, are kept. With 120 hits and a limit of 50, offset is 70 and indexes 70 to
        ' 119 stay. With 30 hits, offset -20 clamps to 0 and all 30 stay. A limit of 0 keeps none.
        If limit < 0 Then
            Me.reports.AddRange(array)
        Else
            Dim offset As Integer = CType(array.Length - limit, Integer)
            If offset < 0 Then
                offset = 0
            End If
            For i As Integer = offset To array.Length - 1
                Me.reports.Add(array(i))
            Next
        End If
        Me.DisplayCount = reports.Count
    End Sub

    ''' <summary>
    ''' reportsから取り出したオブジェクトの数に応じ、DataGridViewの表示領域を拡張する
    ''' </summary>
    Private Sub AdjustDataGridViewSize()
        ' Each column is auto-sized to its content, and its width is read back while that mode is
        ' on. Setting the mode back to NotSet keeps that measured width, and the widths are
        ' summed.
        Dim gridWidth As Long = 0
        Dim gridWidthString As String = ""

        '' 幅の調整　全体が表示されるまで幅を広げる.
        For Each column As DataGridViewColumn In Me.dgvList.Columns
            column.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            column.Width = column.Width
            column.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            gridWidth = gridWidth + column.Width
        Next
        ' The detail column's content width is swapped for its Fill width, so the grid width
        ' becomes the other columns' content widths plus the width the detail column fills.
        gridWidth = gridWidth - Me.colDisplayDetail.Width
        With Me.colDisplayDetail
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Width = .Width
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
            gridWidth = gridWidth + .Width
        End With

        Me.dgvList.Width = CType(gridWidth, Integer)

        Me.AdjustDataGridViewRowHeight()
    End Sub
    ''' <summary>
    ''' In full mode, rows are auto-sized to their content once, capped at 60% of the grid height,
    ''' and fixed after auto-sizing is turned off. With a 500-pixel grid the cap is 300, so a row
    ''' that measured 420 gets 300.
    ''' </summary>
    Private Sub AdjustDataGridViewRowHeight()
        Dim gridHeight As Long = 0
        If Me.showFull Then
            For Each row As DataGridViewRow In Me.dgvList.Rows
                row.MinimumHeight = Me.dgvList.RowTemplate.Height
            Next

            ' Heights are recorded by row index while auto-sizing is on, then applied only after
            ' it is switched off, so the final sizes stay fixed.
            Dim heights As New Dictionary(Of Integer, Integer)
            Dim maxHeight As Integer = CInt(Me.dgvList.Height * 0.6)
            Me.dgvList.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
            For Each row As DataGridViewRow In Me.dgvList.Rows
                If maxHeight < row.Height Then
                    heights(row.Index) = maxHeight
                Else
                    heights(row.Index) = row.Height
                End If
            Next
            Me.dgvList.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            For Each row As DataGridViewRow In Me.dgvList.Rows
                row.Height = heights(row.Index)
            Next
        Else
            gridHeight = Me.dgvList.RowTemplate.Height * Me.dgvList.RowCount
        End If
    End Sub


    ''' <summary>
    ''' Expects the seven queries in GetSqlArray's order: contact bodies, contact heads, schedules,
    ''' notices, sales, project details, estimates.
    ''' </summary>
    Private Sub GetData(sqlArray As String())
        Dim sqlContact1 As String = sqlArray(0)
        Dim sqlContact2 As String = sqlArray(1)
        Dim sqlSchedule1 As String = sqlArray(2)
        Dim sqlEvent1 As String = sqlArray(3)
        Dim sqlSales1 As String = sqlArray(4)
        Dim sqlProject1 As String = sqlArray(5)
        Dim sqlEstimate1 As String = sqlArray(6)

        ' AllCount runs all seven queries for this customer with no person or date filter and
        ' counts every row returned. The Show flags don't apply to it.
        Dim sql_all As String() = GetSqlArray(CustomerId, -1, Nothing, Nothing)
        Me.AllCount = 0
        ' One read-only connection runs each query in turn. The second connection serves the
        ' product-name lookups that SetSales1 and SetMitsumori1 make while the first reader is
        ' still open.
        Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            For Each s In sql_all
                ma.ExecuteReader(s)
                Do While ma.Read
                    Me.AllCount += 1
                Loop
            Next

            Using ma2 As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
                ' Each Show flag gates one kind. SetContact2 must follow SetContact1, because it
                ' checks the body records already in reports to avoid a duplicate finish row on
                ' the same day.
                If ShowContact Then
                    ma.ExecuteReader(sqlContact1)
                    SetContact1(ma)
                    ma.ExecuteReader(sqlContact2)
                    SetContact2(ma)
                End If
                If ShowSchedule Then
                    ma.ExecuteReader(sqlSchedule1)
                    SetSchedule1(ma)
                End If

                If ShowEvent Then
                    ma.ExecuteReader(sqlEvent1)
                    SetEvent1(ma)
                End If

                If ShowSales Then
                    ma.ExecuteReader(sqlSales1)
                    SetSales1(ma, ma2)
                End If

                If ShowProject Then
                    ma.ExecuteReader(sqlProject1)
                    SetProject1(ma)
                End If

                If ShowEstimate Then
                    ma.ExecuteReader(sqlEstimate1)
                    SetMitsumori1(ma, ma2)
                End If

                ' 他の項目と切り離し
                For Each report In Me.reports
                    ' After all kinds are loaded, each TantouName, which still holds employee IDs
                    ' in angle brackets, is replaced by the names GetTantouNames returns, joined
                    ' with commas. Estimate records keep their empty default.
                    Dim rns As String() = DataBase.Master.GetTantouNames(report.TantouName)
                    report.TantouName = String.Join(", ", rns)
                Next

            End Using
        End Using
    End Sub

    ''' <summary>
    ''' 各データ取得用のSQLを作成する
    ''' </summary>
    Private Function GetSqlArray(customerId As Integer, userId As Integer, start As Date?, finish As Date?) As String()
        ' Builds seven queries with #...# date literals. Each is tied to the customer. A start
        ' date counts from 00:00:00 of that day and a finish date up to 23:59:59 of that day, both
        ' inclusive. A userId above zero adds a person condition suited to each kind.
        Dim s0 As String = ""
        s0 = s0 & " SELECT"
        s0 = s0 & "   TCH.*"
        s0 = s0 & "  ,TCB.BODY_ID"
        s0 = s0 & "  ,TCB.SDATE"
        s0 = s0 & "  ,TCB.DETAIL"
        s0 = s0 & "  ,TCB.WRITER_ID"        '         担当者のために入れる
        s0 = s0 & "  ,MC.CUSTOMER_NAME"
        s0 = s0 & "  ,MCF.CONTACT_FOLDER_NAME"
        s0 = s0 & " FROM"
        s0 = s0 & "   ( ( T_CONTACT_HEAD TCH"
        s0 = s0 & "       LEFT OUTER JOIN"
        s0 = s0 & "       T_CONTACT_BODY TCB"
        s0 = s0 & "       ON TCH.CONTACT_ID = TCB.CONTACT_ID"
        s0 = s0 & "     ) LEFT OUTER JOIN"
        s0 = s0 & "     M_CUSTOMER MC"
        s0 = s0 & "     ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID"
        s0 = s0 & "   ) LEFT OUTER JOIN"
        s0 = s0 & "   M_CONTACT_FOLDER MCF"
        s0 = s0 & "   ON TCH.CONTACT_FOLDER_ID = MCF.CONTACT_FOLDER_ID"
        s0 = s0 & " WHERE"
        s0 = s0 & "   1 = 1"
        ' IDs are appended as integer text, so no quoting is needed.
        s0 = s0 & "   AND TCH.CUSTOMER_ID = " & customerId
        If start IsNot Nothing Then
            ' In the format, "/" is the culture's date separator and MM, dd are zero-padded.
            s0 = s0 & String.Format("   AND #{0:yyyy/MM/dd} 00:00:00# <= TCB.SDATE", CType(start, Date))
        End If
        If finish IsNot Nothing Then
            s0 = s0 & String.Format("   AND TCB.SDATE <= #{0:yyyy/MM/dd} 23:59:59#", CType(finish, Date))
        End If

        If (0 < userId) Then
            s0 = s0 & "   AND TCB.WRITER_ID = " & userId
        End If

        s0 = s0 & " "

        ' Contact heads are filtered by FINISH_DATE rather than by body date and have no person
        ' condition. The body columns are replaced by constants, so each head yields one row for
        ' SetContact2.
        Dim scd0 As String = ""
        scd0 = scd0 & " SELECT"
        scd0 = scd0 & "   TCH.*"
        scd0 = scd0 & "  ,-1 AS BODY_ID"
        scd0 = scd0 & "  ,'' AS DETAIL"
        scd0 = scd0 & "  ,-1 AS WRITER_ID"        '         担当者のために入れる
        scd0 = scd0 & "  ,MC.CUSTOMER_NAME"
        scd0 = scd0 & "  ,MCF.CONTACT_FOLDER_NAME"
        scd0 = scd0 & " FROM"
        scd0 = scd0 & "   ( T_CONTACT_HEAD TCH"
        scd0 = scd0 & "     LEFT OUTER JOIN"
        scd0 = scd0 & "     M_CUSTOMER MC"
        scd0 = scd0 & "     ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID"
        scd0 = scd0 & "   ) LEFT OUTER JOIN"
        scd0 = scd0 & "   M_CONTACT_FOLDER MCF"
        scd0 = scd0 & "   ON TCH.CONTACT_FOLDER_ID = MCF.CONTACT_FOLDER_ID"
        scd0 = scd0 & " WHERE"
        scd0 = scd0 & "   1 = 1"
        scd0 = scd0 & "   AND TCH.CUSTOMER_ID = " & customerId

        If start IsNot Nothing Then
            scd0 = scd0 & String.Format("   AND #{0:yyyy/MM/dd} 00:00:00# <= TCH.FINISH_DATE", CType(start, Date))
        End If
        If finish IsNot Nothing Then
            scd0 = scd0 & String.Format("   AND TCH.FINISH_DATE <= #{0:yyyy/MM/dd} 23:59:59#", CType(finish, Date))
        End If

        '担当者条件なし
        scd0 = scd0 & " "

        Dim s1 As String = ""
        s1 = s1 & " SELECT"
        s1 = s1 & "   TS.*"
        s1 = s1 & " FROM"
        s1 = s1 & "   T_SCHEDULE TS"
        s1 = s1 & " WHERE"
        s1 = s1 & "   1 = 1"
        s1 = s1 & "   AND TS.CUSTOMER_ID = " & customerId
        ' Only schedules with SHARE_TYPE 1 are listed.
        s1 = s1 & "   AND SHARE_TYPE = 1"
        If start IsNot Nothing Then
            ' START_DATE is compared as text. Day digits plus "0000" and "9999" bracket every
            ' four-digit time of that day, so a 14:30 start on the finish day, stored as the day
            ' digits plus "1430", is included.
            s1 = s1 & String.Format("   AND '{0:yyyyMMdd}0000' <= START_DATE", CType(start, Date))
        End If
        If finish IsNot Nothing Then
            s1 = s1 & String.Format("   AND START_DATE <= '{0:yyyyMMdd}9999'", CType(finish, Date))
        End If

        '指定した場合はさらに条件を足す
        If (0 < userId) Then
            ' TANTOU_ID holds IDs wrapped in angle brackets. The brackets in the pattern make user
            ' 5 match "<5>" but not "<15>".
            s1 = s1 & "   AND TS.TANTOU_ID LIKE '%<" & userId & ">%'"
        End If

        s1 = s1 & " "
        s1 = s1 & " "

        Dim sEvent As String = ""
        sEvent = sEvent & " SELECT"
        sEvent = sEvent & "   TED.*"
        sEvent = sEvent & "  ,TE.TITLE"
        sEvent = sEvent & "  ,TE.DETAIL"
        sEvent = sEvent & "  ,TE.CUSTOMER_ID"
        sEvent = sEvent & "  ,TE.TANTOU_ID"
        sEvent = sEvent & "  ,MC.CUSTOMER_NAME"
        sEvent = sEvent & " FROM"
        ' Inner joins here mean a notice occurrence without a matching notice or customer row is
        ' left out, unlike the outer joins in the other queries.
        sEvent = sEvent & "   ( T_EVENT_DATA TED"
        sEvent = sEvent & "     INNER JOIN"
        sEvent = sEvent & "     T_EVENT TE"
        sEvent = sEvent & "     ON TED.EVENT_ID = TE.EVENT_ID"
        sEvent = sEvent & "   ) INNER JOIN"
        sEvent = sEvent & "   M_CUSTOMER MC"
        sEvent = sEvent & "   ON TE.CUSTOMER_ID = MC.CUSTOMER_ID"
        sEvent = sEvent & "   "
        sEvent = sEvent & " WHERE"
        sEvent = sEvent & "   1 = 1"
        sEvent = sEvent & "   AND TE.CUSTOMER_ID = " & customerId
        If start IsNot Nothing Then
            sEvent = sEvent & String.Format("   AND #{0:yyyy/MM/dd} 00:00:00# <= TED.SDATE", CType(start, Date))
        End If
        If finish IsNot Nothing Then
            sEvent = sEvent & String.Format("   AND TED.SDATE <= #{0:yyyy/MM/dd} 23:59:59#", CType(finish, Date))
        End If

        If (0 < userId) Then
            sEvent = sEvent & "   AND TE.TANTOU_ID LIKE '%<" & userId & ">%'"
        End If

        sEvent = sEvent & " "
        sEvent = sEvent & " "
        sEvent = sEvent & " "

        Dim sSales As String = ""
        sSales = sSales & " SELECT"
        sSales = sSales & "   TS.*"
        sSales = sSales & "  ,MC.CUSTOMER_NAME AS MC_CUSTOMER_NAME"
        sSales = sSales & " FROM"
        sSales = sSales & "   T_SALES TS"
        sSales = sSales & "   LEFT OUTER JOIN"
        sSales = sSales & "   M_CUSTOMER MC"
        sSales = sSales & "   ON TS.CUSTOMER_ID = MC.CUSTOMER_ID"
        sSales = sSales & "   "
        sSales = sSales & " WHERE"
        sSales = sSales & "   1 = 1"

        sSales = sSales & "   AND TS.CUSTOMER_ID = " & customerId
        If start IsNot Nothing Then
            sSales = sSales & String.Format("   AND #{0:yyyy/MM/dd} 00:00:00# <= SALES_DATE", CType(start, Date))
        End If
        If finish IsNot Nothing Then
            sSales = sSales & String.Format("   AND SALES_DATE <= #{0:yyyy/MM/dd} 23:59:59#", CType(finish, Date))
        End If

        If (0 < userId) Then
            sSales = sSales & "   AND TS.TANTOU_ID = " & userId
        End If

        sSales = sSales & "   "
        sSales = sSales & " "

        ' Both project tables have TITLE, so each is also aliased, and SetProject1 reads TP_TITLE
        ' and TPD_TITLE separately. The customer condition goes through the project, not the
        ' detail.
        Dim sProject13 As String = ""
        sProject13 = sProject13 & " SELECT"
        sProject13 = sProject13 & "   TPD.*"
        sProject13 = sProject13 & "  ,TPD.TITLE AS TPD_TITLE"
        sProject13 = sProject13 & "  ,TP.TITLE AS TP_TITLE"
        sProject13 = sProject13 & "  ,TP.OFFICIAL_NAME"
        sProject13 = sProject13 & "  ,MC.CUSTOMER_ID"
        sProject13 = sProject13 & "  ,MC.CUSTOMER_NAME"
        sProject13 = sProject13 & "  ,TNT.NEGOTIATE_TYPE_NAME"
        sProject13 = sProject13 & " FROM"
        sProject13 = sProject13 & "   ( ( T_PROJECT_DETAIL TPD"
        sProject13 = sProject13 & "       LEFT OUTER JOIN"
        sProject13 = sProject13 & "       T_PROJECT TP"
        sProject13 = sProject13 & "       ON TPD.PROJECT_ID = TP.PROJECT_ID"
        sProject13 = sProject13 & "     ) LEFT OUTER JOIN"
        sProject13 = sProject13 & "     M_CUSTOMER MC"
        sProject13 = sProject13 & "     ON TP.CUSTOMER_ID = MC.CUSTOMER_ID"
        sProject13 = sProject13 & "   ) LEFT OUTER JOIN"
        sProject13 = sProject13 & "   M_NEGOTIATE_TYPE TNT"
        sProject13 = sProject13 & "   ON TPD.NEGOTIATE_TYPE_ID = TNT.NEGOTIATE_TYPE_ID"
        sProject13 = sProject13 & "   "
        sProject13 = sProject13 & " WHERE"
        sProject13 = sProject13 & "   1 = 1"
        sProject13 = sProject13 & "   AND TP.CUSTOMER_ID = " & customerId
        If start IsNot Nothing Then
            sProject13 = sProject13 & String.Format("   AND #{0:yyyy/MM/dd} 00:00:00# <= TPD.WRITE_DATE", CType(start, Date))
        End If
        If finish IsNot Nothing Then
            sProject13 = sProject13 & String.Format("   AND TPD.WRITE_DATE <= #{0:yyyy/MM/dd} 23:59:59#", CType(finish, Date))
        End If

        '指定した場合は一人
        If (0 < userId) Then
            ' With a user given, only project details written by that user are listed.
            sProject13 = sProject13 & "   AND TPD.WRITER_ID = " & userId
        End If
        sProject13 = sProject13 & "   "
        sProject13 = sProject13 & " "
        sProject13 = sProject13 & " "

        Dim sMitsumori As String = ""
        sMitsumori = sMitsumori & " SELECT"
        sMitsumori = sMitsumori & "   TM.*"
        sMitsumori = sMitsumori & "  ,MC.CUSTOMER_NAME AS MC_CUSTOMER_NAME"
        sMitsumori = sMitsumori & " FROM"
        sMitsumori = sMitsumori & "   T_MITSUMORI TM"
        sMitsumori = sMitsumori & "   LEFT OUTER JOIN"
        sMitsumori = sMitsumori & "   M_CUSTOMER MC"
        sMitsumori = sMitsumori & "   ON TM.CUSTOMER_ID = MC.CUSTOMER_ID"
        sMitsumori = sMitsumori & "   "
        sMitsumori = sMitsumori & " WHERE"
        ' The customer condition stands first here, so the later clauses can start with AND
        ' without the "1 = 1" used elsewhere.
        sMitsumori = sMitsumori & "   TM.CUSTOMER_ID = " & customerId

        If start IsNot Nothing Then
            sMitsumori = sMitsumori & String.Format("   AND #{0:yyyy/MM/dd} 00:00:00# <= TM.MITSUMORI_DATE", CType(start, Date))
        End If
        If finish IsNot Nothing Then
            sMitsumori = sMitsumori & String.Format("   AND TM.MITSUMORI_DATE <= #{0:yyyy/MM/dd} 23:59:59#", CType(finish, Date))
        End If

        If (0 < userId) Then
            sMitsumori = sMitsumori & "   AND TM.TANTOU_ID = " & userId
        End If
        sMitsumori = sMitsumori & "   "
        sMitsumori = sMitsumori & " "
        ' The array's order is the index order that GetData reads.
        Return New String() {s0, scd0, s1, sEvent, sSales, sProject13, sMitsumori}
    End Function
    ''' <summary>
    ''' Adds one record per contact body. A missing SDATE becomes Date.MaxValue. The sort key is
    ''' kept to the minute with "00" seconds, and a non-zero STATUS adds the completion mark on a
    ''' second line.
    ''' </summary>
    Private Sub SetContact1(ma As Dsr.DB.MDBAssist)
        Do While (ma.Read)
            Dim sDate As Date = CType(ma("SDATE", Date.MaxValue), Date)
            Dim status As Integer = ma("STATUS", 0)
            Dim rd As New ContactReportData
            rd.DataType = DataTypes.Contact
            rd.CustomerId = ma("CUSTOMER_ID", -1)
            rd.ContactId = ma("CONTACT_ID", -1)
            rd.BodyId = ma("BODY_ID", -1)
            rd.SDate = sDate
            rd.SortKey = sDate.ToString("yyyyMMddHHmm00")
            rd.DisplayDate = sDate.ToString(YMDD_FORMAT)
            rd.DisplayTime = sDate.ToString("HH:mm")
            rd.CustomerName = ma("OFFICIAL_NAME", "")
            rd.DataTypeName = "対応履歴" & If(status = 0, "", vbCrLf & COMPLETE)
            rd.Capture = ma("CONTACT_FOLDER_NAME", "")
            ' Detail is the contact title, a line break, then the body text, so the wrapped cell
            ' starts with the title.
            rd.Detail = ma("TITLE", "") & vbCrLf & ma("DETAIL", "")
            ' 担当者(複数可)
            rd.TantouName = "<" & ma("WRITER_ID", "-1") & ">"
            ' 配列へ追加
            reports.Add(rd)
        Loop
    End Sub
    ''' <summary>
	''' 対応履歴２
	''' </summary>
	''' <param name="ma">データベース読み取りオブジェクト</param>
    Private Sub SetContact2(ma As Dsr.DB.MDBAssist)
        ' A completion row is not added when SetContact1 already listed a body of the same contact
        ' on the finish day. Contact 7 with a body dated on its finish day gets no extra row.
        ' Continue Do leaves the inner scan and moves to the next head.
        Do While (ma.Read)
            Dim contactId As Integer = ma("CONTACT_ID", -1)
            Dim finishDate As Date = CType(ma("FINISH_DATE", Date.MaxValue), Date)
            ' Without a period the query also returns open heads; they have no finish to list.
            If finishDate = Date.MaxValue Then Continue Do
            For Each r As BaseReportData In reports
                If TypeOf r Is ContactReportData = False Then Continue For
                Dim cr As ContactReportData = CType(r, ContactReportData)
                If cr.ContactId <> contactId Then Continue For
                If cr.SDate.ToString(YMD_FORMAT) <> finishDate.ToString(YMD_FORMAT) Then Continue For
                Continue Do
            Next

            Dim status As Integer = ma("STATUS", 0)
            Dim rd As New ContactReportData
            rd.DataType = DataTypes.ContactFinish
            rd.CustomerId = ma("CUSTOMER_ID", -1)
            rd.ContactId = ma("CONTACT_ID", -1)
            ' Completion rows are not tied to one body, so BodyId stays -1 and Open passes that to
            ' the contact editor.
            rd.BodyId = -1
            rd.SDate = finishDate
            rd.SortKey = finishDate.ToString("yyyyMMddHHmm00")
            rd.DisplayDate = finishDate.ToString(YMDD_FORMAT)
            rd.DisplayTime = finishDate.ToString("HH:mm")
            rd.CustomerName = ma("OFFICIAL_NAME", "")
            rd.DataTypeName = "対応履歴" & If(status = 0, "", vbCrLf & COMPLETE)
            rd.Capture = ma("CONTACT_FOLDER_NAME", "")
            ' The detail is the title plus a fixed completion-info line instead of body text.
            rd.Detail = ma("TITLE", "") & vbCrLf & "完了日時情報"
            rd.TantouName = ma("TANTOU_ID", "<-1>")
            ' 配列へ追加
            reports.Add(rd)
        Loop
    End Sub
    Private Sub SetSchedule1(ma As Dsr.DB.MDBAssist)
        Do While (ma.Read)
            ' START_DATE is text. A missing value defaults to twelve 9s before ToLongDateString
            ' converts it into a date.
            Dim start_date As String = ma("START_DATE", "999999999999")
            Dim all_day As Integer = ma("ALL_DAY_SETTING", 0)
            Dim sdate As Date = Utility.Format.ToLongDateString(start_date)
            ' All-day schedules get the day plus "999920", which sorts after timed keys of that
            ' day because no hour reaches "99". Timed schedules keep the raw START_DATE text as
            ' their key.
            Dim sortkey As String = If(0 < all_day, sdate.ToString("yyyyMMdd999920"), start_date)
            Dim status As Integer = ma("STATUS", 0)
            ' All-day entries show the all-day label instead of a time.
            Dim displayTime As String = If(0 < all_day, "終日", sdate.ToString("HH:mm"))
            Dim detail As String = ma("DETAIL", "")

            Dim rd As New ScheduleReportData
            rd.DataType = DataTypes.Schedule
            rd.CustomerId = ma("CUSTOMER_ID", -1)
            rd.ScheduleId = ma("SCHEDULE_ID", -1)
            rd.SDate = sdate
            rd.SortKey = sortkey
            rd.DisplayDate = sdate.ToString(YMDD_FORMAT)
            rd.DisplayTime = displayTime
            rd.CustomerName = ""
            rd.DataTypeName = "スケジュール" & If(status = 0, "", vbCrLf & COMPLETE)
            rd.Capture = ""
            rd.Detail = (ma("TITLE", "") + vbCrLf + detail)
            rd.TantouName = ma("TANTOU_ID", "<-1>")
            ' 配列へ追加
            reports.Add(rd)
        Loop
    End Sub
    ''' <summary>
    ''' お知らせの取得
    ''' </summary>
    ''' <param name="ma">データベース読み取りオブジェクト</param>
    Private Sub SetEvent1(ma As Dsr.DB.MDBAssist)
        ' Adds one record per notice occurrence. EventDate keeps that occurrence's date for the
        ' editor. The key of day plus "999930" places it after timed items and all-day schedules
        ' ("999920") on the same day.
        Do While (ma.Read)
            Dim sDate As Date = CType(ma("SDATE", Date.MaxValue), Date)
            Dim status As Integer = ma("STATUS", 0)
            Dim detail As String = ma("DETAIL", "")
            Dim rd As New EventReportData
            rd.DataType = DataTypes.[Event]
            rd.CustomerId = ma("CUSTOMER_ID", -1)
            rd.EventId = ma("EVENT_ID", -1)
            rd.EventDate = sDate
            rd.SDate = sDate
            rd.SortKey = sDate.ToString("yyyyMMdd999930")
            rd.DisplayDate = sDate.ToString(YMDD_FORMAT)
            rd.DisplayTime = ""
            rd.CustomerName = ""
            rd.DataTypeName = "お知らせ" & If(status = 0, "", vbCrLf & COMPLETE)
            rd.Capture = ""
            rd.Detail = (ma("TITLE", "") + vbCrLf + detail)
            rd.TantouName = ma("TANTOU_ID", "<-1>")
            ' 配列へ追加
            reports.Add(rd)
        Loop
    End Sub
    ''' <summary>
    ''' For each sale, product names are read on the second connection while the first reader stays
    ''' open. The total uses thousands separators and the yen unit, so 1234567 shows as 1,234,567.
    ''' </summary>
    Private Sub SetSales1(ma1 As Dsr.DB.MDBAssist, ma2 As Dsr.DB.MDBAssist)
        Do While (ma1.Read)
            Dim sd As Date = CType(ma1("SALES_DATE", Date.MaxValue), Date)
            Dim sid As Integer = CType(ma1("SALES_ID", -1), Integer)
            Dim products As String() = DataBase.Data.GetSalesProductNames(ma2, sid)
            Dim total As String = String.Format("売上金額：{0:#,0円}", CDec(ma1("TOTAL", 0)))

            Dim rd As New SalesReportData
            rd.DataType = DataTypes.Sales
            rd.CustomerId = ma1("CUSTOMER_ID", -1)
            rd.SalesId = sid
            rd.SDate = sd
            rd.SortKey = sd.ToString("yyyyMMddHHmmss")
            rd.DisplayDate = sd.ToString(YMDD_FORMAT)
            rd.DisplayTime = sd.ToString("HH:mm")
            rd.CustomerName = ma1("CUSTOMER_TANTOU_NAME", "")
            rd.DataTypeName = "購買記録"
            rd.Capture = ""
            rd.Detail = total & vbCrLf & String.Join(", ", products)
            ' The customer's contact person name is preferred, falling back to CUSTOMER_NAME when
            ' it is empty.
            If String.IsNullOrEmpty(rd.CustomerName) Then
                rd.CustomerName = ma1("CUSTOMER_NAME", "")
            End If
            '' 担当者名は後で取得
            rd.TantouName = "<" & ma1("TANTOU_ID", "<-1>") & ">"
            ' 配列へ追加
            reports.Add(rd)
        Loop
    End Sub
    ''' <param name="ma">データベース読み取りオブジェクト</param>
    Private Sub SetProject1(ma As Dsr.DB.MDBAssist)
        ' Adds one record per project detail, keyed and dated by WRITE_DATE. DETAIL_STATUS 1 adds
        ' the completed mark, and the negotiation type name becomes the caption.
        Do While (ma.Read)
            Dim sDate As Date = CType(ma("WRITE_DATE", Date.MaxValue), Date)
            Dim detail As String = ma("DETAIL", "")
            Dim rd As New ProjectReportData
            rd.DataType = DataTypes.Project
            rd.CustomerId = ma("CUSTOMER_ID", -1)
            rd.ProjectId = ma("PROJECT_ID", -1)
            rd.DetailId = ma("DETAIL_ID", -1)
            rd.SDate = sDate
            rd.SortKey = sDate.ToString("yyyyMMddHHmmss")
            rd.DisplayDate = sDate.ToString(YMDD_FORMAT)
            rd.DisplayTime = sDate.ToString("HH:mm")
            rd.CustomerName = ma("OFFICIAL_NAME", "")
            If String.IsNullOrEmpty(rd.CustomerName) Then
                rd.CustomerName = ma("CUSTOMER_NAME", String.Empty)
            End If
            rd.DataTypeName = "案件" & If(ma("DETAIL_STATUS", 0) = 1, vbCrLf & "(完了)", "")
            rd.Capture = ma("NEGOTIATE_TYPE_NAME")
            ' The detail lines are the project title, the detail title, then the detail text.
            rd.Detail = ma("TP_TITLE", "") & vbCrLf & ma("TPD_TITLE", "") & vbCrLf & detail
            rd.TantouName = "<" & ma("WRITER_ID", "-1") & ">"
            '' 配列へ追加
            reports.Add(rd)
        Loop
    End Sub
    ''' <summary>
    ''' Estimates list product names from the estimate detail table, looked up on the second
    ''' connection, and use the same total label and format as sales. TantouName is not set, so it
    ''' stays empty.
    ''' </summary>
    Private Sub SetMitsumori1(ma1 As Dsr.DB.MDBAssist, ma2 As Dsr.DB.MDBAssist)
        Do While (ma1.Read)
            Dim sd As Date = CType(ma1("MITSUMORI_DATE", Date.MaxValue), Date)
            Dim mid As Integer = CType(ma1("MITSUMORI_ID", -1), Integer)
            Dim products As String() = DataBase.Data.GetProductNames(ma2, "T_MITSUMORI_DETAIL", mid)
            Dim total As String = String.Format("売上金額：{0:#,0円}", CDec(ma1("TOTAL", 0)))

            Dim rd As New EstimateReportData
            rd.DataType = DataTypes.Mitsumori
            rd.CustomerId = ma1("CUSTOMER_ID", -1)
            rd.EstimateId = mid
            rd.SDate = sd
            rd.SortKey = sd.ToString("yyyyMMddHHmmss")
            rd.DisplayDate = sd.ToString(YMDD_FORMAT)
            rd.DisplayTime = sd.ToString("HH:mm")
            rd.CustomerName = ma1("OFFICIAL_NAME", "")
            rd.DataTypeName = "見積記録"
            rd.Capture = ""
            rd.Detail = total & vbCrLf & String.Join(", ", products)

            ' 配列へ追加
            reports.Add(rd)
        Loop
    End Sub
    ''' <summary>
    ''' スケジュールなど該当するデータがないことを示す空データを記録する
    ''' </summary>
    ''' <param name="dt">対象日</param>
    Private Sub SetEmpty1(dt As Date)
        Dim rd As New BaseReportData
        rd.DataType = DataTypes.None
        rd.CustomerId = -1
        rd.SDate = dt
        rd.SortKey = dt.ToString("yyyyMMddHHmmss")
        rd.DisplayDate = dt.ToString(YMDD_FORMAT)
        ' 配列へ追加
        reports.Add(rd)
    End Sub
#Region "印刷メソッド"
    ''' <summary>
    ''' Refuses to print an empty list. The confirmation shows the record count with separators, for
    ''' example 1,250. The report and the print dialog both get the current sorted, filtered and
    ''' limited list and are disposed afterwards.
    ''' </summary>
    Public Sub Print()
        Dim msg As String = ""

        ' (1) 確認
        ' エラー表示
        If reports.Count <= 0 Then
            msg = "印刷可能なデータがありません。"
            MsgBox(msg, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "印刷エラー")
            Exit Sub
        End If

        ' メッセージ用変数にメッセージを格納
        msg = "現在表示中の{0:N0}件のデータを印刷します。" & vbLf _
                    & "よろしいですか？"
        msg = String.Format(msg, reports.Count)

        ' 確認メッセージ表示
        If MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "印刷確認") <> MsgBoxResult.Yes Then Exit Sub

        Using rpt As New rptCustomerSummary(Me.reports)
            Using dlg As New DialogPrint("顧客サマリー情報印刷", rpt, False)
                dlg.ShowDialog(Me.ParentForm)
            End Using
        End Using

    End Sub
#End Region

End Class
