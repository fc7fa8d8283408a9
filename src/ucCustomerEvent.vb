' Shows one customer's events in two grids: dgvEvent1 lists the event definitions from T_EVENT,
' and dgvEvent2 lists their dated occurrences from T_EVENT_DATA joined with the event and the
' writer's name. Customer must be set before Reload or any edit call, because every query and
' dialog uses its CustomerId. Reload calls getEventData, which refills dgvEvent1, sorts it through
' dgvEvent1_SortCompare, numbers the rows and then calls getEventDetailData, so both grids refresh
' together. Event inserts, updates and deletes go through the modal FormEditEvent and reload only
' when it returns OK. Occurrence edits go through FormEditEvent2 or the status checkbox and reload
' only dgvEvent2, keeping the selected occurrence selected where it is still listed.
Imports System.ComponentModel

Public Class ucCustomerEvent

    ''' <summary>
    ''' The customer whose events are shown. The edit methods read its CustomerId without checking
    ''' it, so it must be set before they are called.
    ''' </summary>
    Private _customer As CustomerData = Nothing
    Public Property Customer() As CustomerData
        Get
            Return _customer
        End Get
        Set(ByVal value As CustomerData)
            _customer = value
        End Set
    End Property

    Private _ownerForm As Form = Nothing
    Public Property OwnerForm() As Form
        Get
            Return _ownerForm
        End Get
        Set(ByVal value As Form)
            _ownerForm = value
        End Set
    End Property

    '=========================================================================
    ' 機能：コンストラクタ
    ' 引数：なし
    ' 戻値：なし
    ' 備考：
    '=========================================================================
    Public Sub New()
        InitializeComponent()
    End Sub

    '=========================================================================
    ' 機能：初期化処理(サイズ変更ON/OFFの為にサイズ変更をかけた後に実行)
    ' 引数：なし
    ' 戻値：なし
    ' 備考：
    '=========================================================================
    Public Sub Initialize()

    End Sub

    '=========================================================================
    ' 機能：初期表示時の処理
    ' 引数：なし
    ' 戻値：なし
    ' 備考：
    '=========================================================================
    Public Sub Reload()
        ' With no customer set, both grids keep whatever they already show.
        If Customer Is Nothing Then Exit Sub

        getEventData()

    End Sub

    '=========================================================================
    ' 機能：イベントの新規登録
    ' 引数：
    ' 戻値：
    ' 備考：
    '=========================================================================
    Public Sub InsertData()
        ' An insert has no event yet, so -1 is passed as the event id. Leaving the Using block
        ' through Exit Sub still disposes the form.
        Using frm As New FormEditEvent(EditMode.Insert, -1, CInt(Customer.CustomerId), True)
            If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ' No event id is passed, so no row matches -1 and the first row, selected by getEventData,
        ' stays selected.
        ReloadData()

    End Sub

    '=========================================================================
    ' 機能：イベントの変更
    ' 引数：
    ' 戻値：
    ' 備考：
    '=========================================================================
    Public Sub UpdateData()
        ' Exactly one selected row is needed. With none or several selected, the call does
        ' nothing.
        If Me.dgvEvent1.SelectedRows.Count <> 1 Then Exit Sub

        Dim event_id As Long = CLng(Me.dgvEvent1.SelectedRows(0).Cells(Me.colEvent1Id.Index).Value)

        Using frm As New FormEditEvent(EditMode.Update, CInt(event_id), CInt(Customer.CustomerId), True)
            If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using
        ' Passing the edited id makes ReloadData select the same event again after the grid is
        ' rebuilt and re-sorted.
        ReloadData(event_id)

    End Sub

    '=========================================================================
    ' 機能：イベントの削除
    ' 引数：
    ' 戻値：
    ' 備考：
    '=========================================================================
    Public Sub DeleteData()
        If Me.dgvEvent1.SelectedRows.Count <> 1 Then Exit Sub

        Dim event_id As Long = CLng(Me.dgvEvent1.SelectedRows(0).Cells(Me.colEvent1Id.Index).Value)

        Using frm As New FormEditEvent(EditMode.Delete, CInt(event_id), CInt(Customer.CustomerId), True)
            If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using
        ' If the event was removed, no row has this id and the first row stays selected.
        ReloadData(event_id)

    End Sub

    '=========================================================================
    ' 機能：データの再表示処理
    ' 引数：event_id - 対象のevent_idのデータを選択する機能
    ' 戻値：なし
    ' 備考：
    '=========================================================================
    Private Sub ReloadData(Optional ByVal event_id As Long = -1)

        ' getEventData rebuilds and re-sorts the grid, so the row is found again by id rather than
        ' by its old index.
        getEventData()

        For Each row As DataGridViewRow In Me.dgvEvent1.Rows
            ' A match clears the first-row selection that getEventData made. With no match, that
            ' selection is kept.
            If row.Cells(Me.colEvent1Id.Index).Value = event_id Then
                Me.dgvEvent1.ClearSelection()
                row.Selected = True
                Exit For
            End If
        Next

    End Sub

    '=========================================================================
    ' 機能：イベント情報の取得、表示
    ' 引数：なし
    ' 戻値：なし
    ' 備考：
    '=========================================================================
    Private Sub getEventData()
        ' Loads every event of the customer in start-date order. This order holds only until the
        ' custom sort below reorders the rows.
        Dim sql As String = _
        "" & vbLf & _
        " SELECT" & vbLf & _
        "   *" & vbLf & _
        " FROM" & vbLf & _
        "   T_EVENT" & vbLf & _
        " WHERE" & vbLf & _
        "   CUSTOMER_ID = " & Me.Customer.CustomerId.ToString() & "" & vbLf & _
        " ORDER BY" & vbLf & _
        "   SDATE ASC" & vbLf & _
        " " & vbLf & _
        " "

        Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            ' A second read-only connection is used for the person-in-charge name lookups, so
            ' those queries run while db's reader is still being read row by row.
            Using db_tantou As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
                db.ExecuteReader(sql)

                Dim list As New List(Of Object)

                ' These are declared outside the loop but are assigned again for every row before
                ' they are used.
                Dim last_day As Integer
                Dim call_range As Integer
                Dim repeat_interval As Integer
                Dim s_date_fmt As String

                ' Clearing first means each call replaces the grid's contents instead of appending
                ' to them.
                Me.dgvEvent1.Rows.Clear()
                While db.Read()
                    Dim tantou_id As String = CStr(db("TANTOU_ID", ""))
                    Dim tantou_names() As String = DataBase.Master.GetTantouNames(db_tantou, tantou_id)
                    ' Several names found for one TANTOU_ID are shown comma-separated in one cell.
                    Dim tantou_name As String = String.Join(", ", tantou_names)

                    '実施日
                    Dim s_date As Date = CDate(db("SDATE", Now))

                    Dim repeat_mode As Integer = CInt(db("REPEAT_MODE", 0))
                    Dim repeat_str As String = ""
                    last_day = CInt(db("LAST_DAY", 0))
                    call_range = CInt(db("CALL_RANGE", -1))
                    repeat_interval = CInt(db("REPEAT_INTERVAL", 0))

                    '繰り返し状態の設定記述
                    Select Case CType(repeat_mode, RepeatMode)
                        Case RepeatMode.None
                            repeat_str = "なし"
                        Case RepeatMode.EveryDay
                            repeat_str = "毎日"
                        Case RepeatMode.EveryWeek
                            repeat_str = "毎週"
                        Case RepeatMode.EveryMonth
                            repeat_str = "毎月"
                        Case RepeatMode.EveryYear
                            repeat_str = "毎年"
                        Case RepeatMode.ConstantWeek
                            repeat_str = repeat_interval & "週間毎"
                        Case RepeatMode.ConstantMonth
                            repeat_str = repeat_interval & "ヶ月毎"
                        Case RepeatMode.ConstantYear
                            repeat_str = repeat_interval & "年毎"
                        Case RepeatMode.SelectMonth
                            repeat_str = "指定月日毎"
                        Case RepeatMode.Irregular
                            repeat_str = "不定期"
                    End Select

                    '日付の末日かどうかでフォーマット変更
                    s_date_fmt = "yyyy年MM月dd日"
                    ' A positive LAST_DAY switches the display to month-end text, which
                    ' dgvEvent1_SortCompare parses.
                    If 0 < last_day Then
                        s_date_fmt = "yyyy年MM月末日"
                    End If

                    ' One list is reused for every row. Rows.Add fills cells by position, so the
                    ' order of the Add calls must match the column order of dgvEvent1.
                    list.Clear()
                    list.Add(db("EVENT_ID", -1))
                    list.Add(db("CUSTOMER_ID", -1))
                    list.Add(db("REPEAT_MODE", 0))
                    ' This number is only a placeholder. The sort after the loop reorders the
                    ' rows, and the loop after it renumbers them.
                    list.Add(Me.dgvEvent1.Rows.Count + 1)
                    list.Add(db("TITLE", ""))
                    list.Add(s_date.ToString(s_date_fmt))
                    list.Add(db("DETAIL", ""))
                    list.Add(tantou_name)
                    list.Add(repeat_str)
                    list.Add(db("REPEAT_END_DATE", Now))
                    list.Add(db("IRREGULAR", ""))
                    Me.dgvEvent1.Rows.Add(list.ToArray())
                End While
            End Using
        End Using

        ' Sorting by colEvent1Repeat sends each comparison to dgvEvent1_SortCompare, which orders
        ' by repeat rank and then by date.
        Me.dgvEvent1.Sort(Me.colEvent1Repeat, System.ComponentModel.ListSortDirection.Ascending)

        '# 行番号
        For Each row As DataGridViewRow In Me.dgvEvent1.Rows
            If row.Index = 0 Then
                row.Selected = True
            End If

            row.Cells(Me.colEventNo.Index).Value = row.Index + 1
        Next

        ' Switching to Fill stretches the column over the remaining width. Writing that width back
        ' and then clearing the mode keeps it as a fixed width that no longer refits on its own.
        Me.colEvent1Detail.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colEvent1Detail.Width = Me.colEvent1Detail.Width
        Me.colEvent1Detail.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet

        ' The occurrence grid is rebuilt on every refresh of the event grid.
        getEventDetailData()

    End Sub


    '=========================================================================
    ' 機能：イベント詳細情報の取得、表示
    ' 引数：なし
    ' 戻値：なし
    ' 備考：
    '=========================================================================
    Private Sub getEventDetailData()
        ' The selected occurrence's id and date are taken before the grid is cleared, so the same
        ' occurrence can be selected again at the end. With no selection, sel_id stays -1.
        Dim sel_id As Long = -1
        Dim sel_d As Date = Now
        If 0 < Me.dgvEvent2.SelectedRows.Count Then
            sel_id = CLng(Me.dgvEvent2.SelectedRows(0).Cells(Me.colEvent2Id.Index).Value)
            sel_d = CDate(Me.dgvEvent2.SelectedRows(0).Cells(Me.colEvent2SDate.Index).Value)
        End If

        ' T_EVENT is left-joined to its dated rows and then to M_TANTOU for the writer's name. The
        ' {0} placeholder receives the status filter, so any literal brace added to this text
        ' would break String.Format.
        Dim sql As String = _
        "" & vbLf & _
        " SELECT" & vbLf & _
        "   TED.EVENT_ID" & vbLf & _
        "  ,CUSTOMER_ID" & vbLf & _
        "  ,TED.SDATE" & vbLf & _
        "  ,STATUS" & vbLf & _
        "  ,TE.TITLE" & vbLf & _
        "  ,TE.DETAIL" & vbLf & _
        "  ,TED.IRREGULAR_MEMO" & vbLf & _
        "  ,TE.TANTOU_ID" & vbLf & _
        "  ,TED.FINISH_DATE" & vbLf & _
        "  ,TED.MEMO1" & vbLf & _
        "  ,MT.TANTOU_NAME AS WRITER_NAME" & vbLf & _
        " FROM" & vbLf & _
        "   ( T_EVENT TE" & vbLf & _
        "     LEFT OUTER JOIN" & vbLf & _
        "     T_EVENT_DATA TED" & vbLf & _
        "     ON TE.EVENT_ID = TED.EVENT_ID" & vbLf & _
        "   ) LEFT OUTER JOIN" & vbLf & _
        "   M_TANTOU MT" & vbLf & _
        "   ON TED.WRITER_ID = MT.TANTOU_ID" & vbLf & _
        " WHERE" & vbLf & _
        "   CUSTOMER_ID = " & Me.Customer.CustomerId.ToString() & "" & vbLf & _
        "   {0}" & vbLf & _
        " ORDER BY" & vbLf & _
        "   TED.SDATE ASC" & vbLf & _
        " " & vbLf & _
        " "

        ' Unchecked shows only rows with STATUS 0. Checked removes the filter and lists every
        ' status.
        If Me.chkShowAll.Checked Then
            sql = String.Format(sql, "")
        Else
            sql = String.Format(sql, "AND STATUS = 0")
        End If

        Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            Using db_tantou As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
                db.ExecuteReader(sql)

                Dim list As New List(Of Object)

                Me.dgvEvent2.Rows.Clear()
                While db.Read()
                    Dim tantou_id As String = CStr(db("TANTOU_ID", ""))
                    Dim tantou_names() As String = DataBase.Master.GetTantouNames(db_tantou, tantou_id)
                    Dim tantou_name As String = String.Join(", ", tantou_names)
                    Dim s_date As Date = CDate(db("SDATE", Now))
                    Dim title As String = CStr(db("TITLE", ""))
                    Dim irregular_memo As String = CStr(db("IRREGULAR_MEMO", ""))
                    ' The memo is appended with no separator, so the title "点検" with the memo
                    ' "3回目" shows as "点検3回目". A memo of only spaces is ignored.
                    If irregular_memo.Trim() <> "" Then
                        '不定期のお知らせの際、概要にメモを追加
                        title &= irregular_memo
                    End If
                    ' Only STATUS 1 counts as complete. Any other value leaves the checkbox off.
                    Dim complete_flg As Boolean = (db("STATUS", 0) = 1)
                    Dim complete_d As Nullable(Of Date) = CType(db("FINISH_DATE", Nothing), Nullable(Of Date))
                    Dim complete_d_txt As String = ""
                    ' A missing FINISH_DATE leaves the completion text empty instead of formatting
                    ' a date.
                    If Not complete_d Is Nothing Then
                        complete_d_txt = CType(complete_d, Date).ToString("yyyy/MM/dd(ddd) HH:mm")
                    End If

                    ' Values are added in dgvEvent2's column order. Year, month and day go into
                    ' separate text columns with their suffixes so that repeated values can be
                    ' blanked below, and the last three entries fill the trailing columns.
                    list.Clear()
                    list.Add(db("EVENT_ID", -1))
                    list.Add(db("CUSTOMER_ID", -1))
                    list.Add(s_date)
                    list.Add(complete_flg)
                    list.Add(s_date.Year.ToString() & "年")
                    list.Add(s_date.Month.ToString() & "月")
                    list.Add(s_date.Day.ToString() & "日")
                    list.Add("")
                    list.Add(title)
                    list.Add(db("DETAIL", ""))
                    list.Add(db("MEMO1", ""))
                    list.Add(complete_d_txt)
                    list.Add(tantou_name)
                    list.Add(db("WRITER_NAME", ""))
                    list.Add(Nothing)
                    list.Add(False)
                    Me.dgvEvent2.Rows.Add(list.ToArray())
                End While
            End Using
        End Using

        Dim prev_year As String = ""
        Dim prev_month As String = ""
        Dim prev_day As String = ""
        Dim cur_year As String = ""
        Dim cur_month As String = ""
        Dim cur_day As String = ""

        '# 行番号
        For Each row As DataGridViewRow In Me.dgvEvent2.Rows
            cur_year = CStr(row.Cells(Me.colEvent2Year.Index).Value)
            cur_month = CStr(row.Cells(Me.colEvent2Month.Index).Value)
            cur_day = CStr(row.Cells(Me.colEvent2Day.Index).Value)

            If 0 < row.Index Then
                ' Month is blanked only under an equal year, and day only under an equal year and
                ' month. For 2024年5月3日, 2024年5月3日 and 2024年6月3日, the second row shows three blanks
                ' and the third shows only 6月 and 3日. This relies on the SQL's ordering by
                ' TED.SDATE.
                If prev_year = cur_year Then
                    row.Cells(Me.colEvent2Year.Index).Value = ""
                    If prev_month = cur_month Then
                        row.Cells(Me.colEvent2Month.Index).Value = ""
                        If prev_day = cur_day Then
                            row.Cells(Me.colEvent2Day.Index).Value = ""
                        End If
                    End If
                End If
            End If

            prev_year = cur_year
            prev_month = cur_month
            prev_day = cur_day
        Next

        ' The same width-freezing sequence as in getEventData, applied to both the title and the
        ' detail columns.
        Me.colEvent2Title.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colEvent2Detail.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colEvent2Title.Width = Me.colEvent2Title.Width
        Me.colEvent2Detail.Width = Me.colEvent2Detail.Width
        Me.colEvent2Title.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet
        Me.colEvent2Detail.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.NotSet

        For Each row As DataGridViewRow In Me.dgvEvent2.Rows
            Dim ev_id As Long = CLng(row.Cells(Me.colEvent2Id.Index).Value)
            Dim ev_d As Date = CDate(row.Cells(Me.colEvent2SDate.Index).Value)
            ' A row matches when it has the same event id and falls on the same calendar day as
            ' the occurrence selected before the reload. It is then selected and scrolled to the
            ' top of the view.
            If ev_id = sel_id AndAlso DateDiff(DateInterval.Day, ev_d, sel_d) = 0 Then
                row.Selected = True
                Me.dgvEvent2.FirstDisplayedScrollingRowIndex = row.Index
                Exit For
            End If
        Next

    End Sub

    '=========================================================================
    ' 機能：リスト並び替え
    ' 引数：
    ' 戻値：
    ' 備考：
    '=========================================================================
    Private Sub dgvEvent1_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvEvent1.SortCompare
        ' For any other column, Handled stays False and the grid uses its default comparison.
        If Not e.Column.Index = Me.colEvent1Repeat.Index Then Exit Sub

        ' The mode is read from the colEvent1RepeatMode cells, and the dates from the formatted
        ' text in the date column. For that reason, the dates have to be parsed back from text.
        Dim rmode1 As Integer = CInt(Me.dgvEvent1(Me.colEvent1RepeatMode.Index, e.RowIndex1).Value)
        Dim rmode2 As Integer = CInt(Me.dgvEvent1(Me.colEvent1RepeatMode.Index, e.RowIndex2).Value)
        Dim sdate1_s As String = CStr(Me.dgvEvent1(Me.colEvent1SDate.Index, e.RowIndex1).Value)
        Dim sdate2_s As String = CStr(Me.dgvEvent1(Me.colEvent1SDate.Index, e.RowIndex2).Value)
        Dim sdate1 As Date
        Dim sdate2 As Date
        Dim rmode1_no As Integer = 99
        Dim rmode2_no As Integer = 99

        ' A month-end date is shown as text such as "2024年02月末日". Replacing 末 with 01 gives the
        ' first of that month, and adding a month and subtracting a day gives the real end date,
        ' 2024/02/29. The text comes from the format chosen in getEventData, so the two must
        ' change together.
        If sdate1_s.Contains("末") Then
            sdate1 = CDate(sdate1_s.Replace("末", "01")).AddMonths(1).AddDays(-1)
        Else
            sdate1 = CDate(sdate1_s)
        End If
        If sdate2_s.Contains("末") Then
            sdate2 = CDate(sdate2_s.Replace("末", "01")).AddMonths(1).AddDays(-1)
        Else
            sdate2 = CDate(sdate2_s)
        End If

        ' Ranks by mode value, with lower ranks sorting first: 1 ranks 0, any other value not
        ' listed ranks 1, 12 ranks 2, other multiples of 12 rank 3, 0 ranks 4 and -1 ranks 5. For
        ' example, 24 ranks 3 and 6 ranks 1.
        If rmode1 = -1 Then
            rmode1_no = 5
        ElseIf rmode1 = 0 Then
            rmode1_no = 4
        ElseIf rmode1 = 1 Then
            rmode1_no = 0
        ElseIf rmode1 = 12 Then
            rmode1_no = 2
        ElseIf rmode1 Mod 12 = 0 Then
            rmode1_no = 3
        Else
            rmode1_no = 1
        End If

        If rmode2 = -1 Then
            rmode2_no = 5
        ElseIf rmode2 = 0 Then
            rmode2_no = 4
        ElseIf rmode2 = 1 Then
            rmode2_no = 0
        ElseIf rmode2 = 12 Then
            rmode2_no = 2
        ElseIf rmode2 Mod 12 = 0 Then
            rmode2_no = 3
        Else
            rmode2_no = 1
        End If

        ' A rank difference decides the order by itself, and the dates are compared only when the
        ' ranks are equal.
        If rmode1_no < rmode2_no Then
            e.SortResult = -1
            e.Handled = True
            Exit Sub
        ElseIf rmode2_no < rmode1_no Then
            e.SortResult = 1
            e.Handled = True
            Exit Sub
        End If

        If sdate1 < sdate2 Then
            e.SortResult = -1
            e.Handled = True
            Exit Sub
        ElseIf sdate2 < sdate1 Then
            e.SortResult = 1
            e.Handled = True
            Exit Sub
        End If

        ' Equal rank and equal date report equality, but Handled is still set so that the grid
        ' does not substitute its own comparison.
        e.SortResult = 0
        e.Handled = True
    End Sub


    '=========================================================================
    ' 機能：行ダブルクリック(変更へ)
    ' 引数：
    ' 戻値：
    ' 備考：
    '=========================================================================
    Private Sub dgvEvent1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEvent1.CellDoubleClick
        ' A double-click on any cell, headers included, edits the currently selected event.
        UpdateData()
    End Sub

    '=========================================================================
    ' 機能：情報更新
    ' 引数：
    ' 戻値：
    ' 備考：
    '=========================================================================
    Private Sub dgvEvent2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEvent2.CellContentClick
        ' Clicks on the header row have RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        If Me.dgvEvent2.SelectedRows.Count <= 0 Then Exit Sub

        ' Only the status checkbox and the change button act. Content clicks in any other column
        ' do nothing.
        If e.ColumnIndex <> Me.colEvent2Status.Index AndAlso e.ColumnIndex <> Me.colEvent2ChangeButton.Index Then
            Exit Sub
        End If

        ' The action applies to the first selected row.
        Dim row As DataGridViewRow = Me.dgvEvent2.SelectedRows(0)
        Dim event_id As Long = CLng(row.Cells(Me.colEvent2Id.Index).Value)
        Dim s_date As Date = CDate(row.Cells(Me.colEvent2SDate.Index).Value)

        If e.ColumnIndex = Me.colEvent2Status.Index Then
            '### チェックボックスON/OFF
            Dim val As Boolean = CBool(row.Cells(e.ColumnIndex).GetEditedFormattedValue(e.RowIndex, DataGridViewDataErrorContexts.Display))
            ' The status is stored for this one occurrence, identified by its event id and date.
            TelreLin.Utility.Update.SetEventStatus(event_id, s_date, val)
        ElseIf e.ColumnIndex = Me.colEvent2ChangeButton.Index Then
            '### 変更ボタン
            Call event2DoubleClickFunction()
            ' event2DoubleClickFunction reloads the grid when the edit form returns OK, so there is
            ' no need to reload again here.
            Exit Sub
        End If

        ' The reload shows the stored status. With chkShowAll unchecked, an occurrence just marked
        ' complete drops out of the list.
        getEventDetailData()
    End Sub

    '=========================================================================
    ' 機能：行ダブルクリック(変更へ)
    ' 引数：
    ' 戻値：
    ' 備考：
    '=========================================================================
    Private Sub dgvEvent2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEvent2.CellDoubleClick
        ' Double-clicks on the header row are ignored.
        If e.RowIndex < 0 Then Exit Sub

        '#### ダブルクリック時の処理 ####
        event2DoubleClickFunction()
    End Sub

    '=========================================================================
    ' 機能：ダブルクリック処理本体
    ' 引数：
    ' 戻値：
    ' 備考：
    '=========================================================================
    Private Sub event2DoubleClickFunction()
        ' With no row selected, nothing opens.
        If Me.dgvEvent2.SelectedRows.Count <= 0 Then Exit Sub

        Dim row As DataGridViewRow = Me.dgvEvent2.SelectedRows(0)
        Dim event_id As Long = CLng(row.Cells(Me.colEvent2Id.Index).Value)
        Dim s_date As Date = CDate(row.Cells(Me.colEvent2SDate.Index).Value)

        ' An occurrence is identified by its event id together with its date, because one event
        ' has several dated rows.
        Using frm As New FormEditEvent2(event_id, s_date)
            If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ' Only dgvEvent2 is reloaded. The selection taken at the start of getEventDetailData
        ' brings back the occurrence that was just edited.
        getEventDetailData()
    End Sub

    '=========================================================================
    ' 機能：一時お知らせ表示済表示変更
    ' 引数：
    ' 戻値：
    ' 備考：
    '=========================================================================
    Private Sub chkShowAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowAll.CheckedChanged
        ' Reloading here keeps the selected reminder selected if it is still listed. As in Reload,
        ' nothing loads until a customer is set.
        If Customer Is Nothing Then Exit Sub
        getEventDetailData()
    End Sub


End Class
