' Drives the sales list screen: it turns the chosen search mode, or the customer picked in usc,
' into a WHERE fragment with named parameters and hands both to GetSalesList, which fills
' dgvSales. Selecting rows in dgvSales clears and refills the detail panel, reads line items from
' T_SALES_DETAIL, recomputes the grand and selected totals, and enables the single-row toolbar
' buttons only for exactly one selected row. The toolbar opens FormEditSales or FormEditCustomer,
' exports the selected rows to CSV, or prints them. After an edit dialog returns OK, the list is
' re-queried through the path that matches the active tab. Every query opens its own read-only
' Dsr.DB.MDBAssist inside a Using block.
Namespace CustomerManager
Partial Public Class FormSales
  Inherits BaseForm

#Region "集計"
  '''<summary>売上情報集計</summary>
  Private Sub CalculateSummary()
    '味気ないけど数字があればいい
    ResetSummary()

    '全体集計
    Dim grand_total_money As Decimal = 0
    ' Sums the total column over every grid row, skipping cells whose value IsNumeric rejects,
    ' such as blanks; an empty grid gives 0.
    For Each row As DataGridViewRow In dgvSales.Rows
      Dim obj_total As Object = row.Cells(colTotal.Index).Value
      If IsNumeric(obj_total) = True Then
        grand_total_money += CType(obj_total, Decimal)
      End If
    Next
    ' "C0" formats as currency with no decimal places, following the current culture.
    txtDisplaySummary.Text = grand_total_money.ToString("C0")

    '選択行集計
    grand_total_money = 0
    ' Repeats the sum over SelectedRows only, so with no selection this box shows zero currency.
    For Each row As DataGridViewRow In dgvSales.SelectedRows
      Dim obj_total As Object = row.Cells(colTotal.Index).Value
      If IsNumeric(obj_total) = True Then
        grand_total_money += CType(obj_total, Decimal)
      End If
    Next
    txtSelectSummary.Text = grand_total_money.ToString("C0")
  End Sub
#End Region

#Region "売上詳細情報"

  '''<summary>売上詳細情報パネルのデータクリア</summary>
  Private Sub ClearPanelSalesDetail()
    '入力項目
    txtSalesDate.Text = ""
    txtTantou.Text = ""
    txtCustomerName.Text = ""
    txtOfficialName.Text = ""
    txtMemo.Text = ""
    lblSubtotal.Text = ""
    lblAdjust.Text = ""
    lblTotal.Text = ""
    lblTax.Text = ""
    'DataGridViewのクリア
    dgvSalesProduct.Rows.Clear()
  End Sub

  '''<summary>売上情報</summary>
  Private Sub _dgvSales_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSales.SelectionChanged
    ' Mono raises this while the closed form is disposed, after the lines' grid has lost its columns.
    If Disposing Then Exit Sub
    '売上詳細パネルクリア
    ClearPanelSalesDetail()
    ' Totals are recomputed on every selection change because the second figure depends on which
    ' rows are selected.
    CalculateSummary()

    '選択行が１でなければボタンをロックする
    If dgvSales.SelectedRows.Count <> 1 Then
      ' Update, delete and move need exactly one selected row; with zero or several rows the
      ' buttons are disabled and the detail panel stays cleared.
      tsbUpdate.Enabled = False
      tsbDelete.Enabled = False
      tsbMove.Enabled = False
      Exit Sub
    End If
    'ボタンが押せるというは唯一の選択行データがあるということであり
    'データ取得をして値を表示する

    tsbUpdate.Enabled = True
    tsbDelete.Enabled = True
    tsbMove.Enabled = True

    ' With exactly one row selected, SelectedRows(0) is that row, and its sales id keys the
    ' line-item query.
    Dim row As DataGridViewRow = dgvSales.SelectedRows(0)
    Dim sales_id As Long = CType(row.Cells(colSalesId.Index).Value, Long)
    ' LEFT OUTER JOIN keeps line items whose product is missing from M_PRODUCT, giving them a null
    ' PRODUCT_CODE; ORDER BY PRODUCT_NO fixes the display order.
    Dim asub_sql As String =
      <sql>
        SELECT
          TSD.*
         ,MP.PRODUCT_CODE
        FROM
          T_SALES_DETAIL TSD
          LEFT OUTER JOIN
          M_PRODUCT MP
          ON TSD.PRODUCT_ID = MP.PRODUCT_ID
        WHERE
          SALES_ID = @wh_ID
        ORDER BY
          PRODUCT_NO ASC
      </sql>.Value

    ' The id travels as the named parameter @wh_ID instead of being written into the SQL text.
    Dim param_dic As New Dictionary(Of String, Object)
    param_dic("@wh_ID") = sales_id

    Dim obj_array As Object() = Nothing
    '取得
    Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)

      db.ExecuteReader(asub_sql, param_dic)
      Do While db.Read = True
        ' ReDim (5) makes six elements, indexes 0 to 5; Rows.Add places them into the grid's cells
        ' by position.
        ReDim obj_array(5)
        ' The line number is derived from the current row count plus one, which works because
        ' ClearPanelSalesDetail emptied the grid first; the first item gets 1, the second 2, and
        ' so on.
        obj_array(0) = dgvSalesProduct.Rows.Count + 1
        obj_array(1) = db.Item("PRODUCT_CODE", "")
        obj_array(2) = db.Item("PRODUCT_NAME", "")
        ' Amount uses "N0" (grouped digits, no decimals), while cost and price use "C0" currency.
        obj_array(3) = CType(db.Item("AMOUNT", 0), Decimal).ToString("N0")
        obj_array(4) = CType(db.Item("COST", 0), Decimal).ToString("C0")
        obj_array(5) = CType(db.Item("PRICE", 0), Decimal).ToString("C0")
        dgvSalesProduct.Rows.Add(obj_array)
      Loop
    End Using

    ' Header fields are copied from the selected grid row's cells rather than re-queried, so they
    ' show exactly what the list query loaded.
    txtSalesDate.Text = CType(row.Cells(colSalesDate.Index).Value, String)
    txtTantou.Text = CType(row.Cells(colTantou.Index).Value, String)
    txtCustomerName.Text = CType(row.Cells(colCustomerName.Index).Value, String)
    txtOfficialName.Text = CType(row.Cells(colOfficialName.Index).Value, String)
    lblSubtotal.Text = CType(row.Cells(colSubtotal.Index).Value, String)
    lblAdjust.Text = CType(row.Cells(colAdjust.Index).Value, String)
    lblTotal.Text = CType(row.Cells(colTotal.Index).Value, String)
    lblTax.Text = CType(row.Cells(colTax.Index).Value, String)
    txtMemo.Text = CType(row.Cells(colMemo.Index).Value, String)
  End Sub

#End Region

#Region "マニュアル顧客検索部分"

  '''<summary>顧客情報選択</summary>
  Private Sub _usc_SelectionCustomerChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles usc.SelectionCustomerChanged
    SearchSalesDataFromCustomerId()
  End Sub

  Private Sub SearchSalesDataFromCustomerId()
    ' The id comes from the customer selector control usc; the same value is also used when Insert
    ' opens a new sale.
    Dim customer_id As Long = usc.SelectionCustomerData.CustomerId
    Dim param_dic As New Dictionary(Of String, Object)

    '新規作成ボタンによって有効ＩＤが無効化するためここできちんと無効行を参照するようにする
    If customer_id = -1 Then
      customer_id = -32768 'IDの無効値は-32768
    End If
    param_dic("@wh_ID") = customer_id

    ' Only a WHERE fragment and its parameters are built here; GetSalesList is the shared entry
    ' point also used by the search button.
    GetSalesList("CUSTOMER_ID = @wh_ID", param_dic)
  End Sub

#End Region

#Region "売上検索情報"

  ''' <summary>
  ''' Collects conditions into wh_list, each with a matching entry in param_dic, then joins them
  ''' with AND.
  ''' </summary>
  Private Sub _btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
    '検索処理（検索条件をもとに行う／デフォルト更新）
    Application.DoEvents()

    Dim where_text As String = ""
    Dim wh_list As New List(Of String)
    Dim param_dic As New Dictionary(Of String, Object)

    ' Select Case True runs only the first case whose radio button is checked, so modes 1 and 3
    ' can reuse the same parameter names without clashing.
    Select Case True
      Case rdoSearchType1.Checked
        '売上日指定検索
        If dttSalesDate1S.IsDate = True Then
          wh_list.Add("@wh_SALES_DATE_S <= SALES_DATE")
          ' The start bound is set to 00:00:00 and the end bound to 23:59:59, so a range that
          ' starts and ends on the same day matches sales at any time on that day; either bound
          ' may be left out for an open-ended range.
          param_dic("@wh_SALES_DATE_S") = CDate(dttSalesDate1S.Text).ToString("yyyy/MM/dd 00:00:00")
        End If
        If dttSalesDate1E.IsDate = True Then
          wh_list.Add("SALES_DATE <= @wh_SALES_DATE_E")
          param_dic("@wh_SALES_DATE_E") = CDate(dttSalesDate1E.Text).ToString("yyyy/MM/dd 23:59:59")
        End If
      Case rdoSearchType2.Checked
        '担当者検索
        If cmbTantou1.SelectedValue Is Nothing = False AndAlso
          0 < cmbTantou1.SelectedValue Then
          wh_list.Add("TS.TANTOU_ID = @wh_TANTOU_ID")
          param_dic("@wh_TANTOU_ID") = CType(cmbTantou1.SelectedValue, Long)
        End If
      Case rdoSearchType3.Checked
        '検索条件指定検索

        '売上日
        If dttSalesDate2S.IsDate = True Then
          wh_list.Add("@wh_SALES_DATE_S <= SALES_DATE")
          param_dic("@wh_SALES_DATE_S") = CDate(dttSalesDate2S.Text).ToString("yyyy/MM/dd 00:00:00")
        End If
        If dttSalesDate2E.IsDate = True Then
          wh_list.Add("SALES_DATE <= @wh_SALES_DATE_E")
          param_dic("@wh_SALES_DATE_E") = CDate(dttSalesDate2E.Text).ToString("yyyy/MM/dd 23:59:59")
        End If
        '担当者
        If cmbTantou2.SelectedValue Is Nothing = False AndAlso
          0 < cmbTantou2.SelectedValue Then
          wh_list.Add("TS.TANTOU_ID = @wh_TANTOU_ID")
          param_dic("@wh_TANTOU_ID") = CType(cmbTantou2.SelectedValue, Long)
        End If
        '売上金額(合計）
        ltbTotalS.Text = ltbTotalS.Text.Trim
        If IsNumeric(ltbTotalS.Text) Then
          wh_list.Add("@wh_TOTAL_S <= TOTAL")
          param_dic("@wh_TOTAL_S") = CType(ltbTotalS.Text, Decimal)
        End If
        ltbTotalE.Text = ltbTotalE.Text.Trim
        If IsNumeric(ltbTotalE.Text) Then
          wh_list.Add("TOTAL <= @wh_TOTAL_E")
          param_dic("@wh_TOTAL_E") = CType(ltbTotalE.Text, Decimal)
        End If
        '商品数
        If IsNumeric(ltbProductCountS.Text) Then
          wh_list.Add("@wh_DETAIL_CNT_S <= DETAIL_CNT")
          param_dic("@wh_DETAIL_CNT_S") = CType(ltbProductCountS.Text, Decimal)
        End If
        If IsNumeric(ltbProductCountE.Text) Then
          wh_list.Add("DETAIL_CNT <= @wh_DETAIL_CNT_E")
          param_dic("@wh_DETAIL_CNT_E") = CType(ltbProductCountE.Text, Decimal)
        End If
        '商品名
        txtProductName.Text = txtProductName.Text.Trim
        ' Product name matching runs as a separate query, wrapping the text in % for a partial
        ' match, and becomes SALES_ID IN (...) on the main search; with no matching lines, "1 = 0"
        ' makes the whole search return nothing instead of dropping the filter.
        If txtProductName.Text <> "" Then
          Dim asub_sql As String =
            <sql>
              SELECT
                SALES_ID
              FROM
                T_SALES_DETAIL
              WHERE
                PRODUCT_NAME LIKE @wh_NAME
            </sql>.Value
          Dim sales_id_list As New List(Of String)
          Dim asub_param_dic As New Dictionary(Of String, Object)
          asub_param_dic("@wh_NAME") = "%" & txtProductName.Text & "%"
          '取得
          Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader(asub_sql, asub_param_dic)
            Do While db.Read = True
              ' Ids are kept as strings for String.Join; ids 3 and 7 become "SALES_ID IN (3, 7)".
              ' A sale with several matching lines appears more than once, which IN tolerates.
              sales_id_list.Add(CType(db.Item("SALES_ID", -1), String))
            Loop
          End Using
          If 0 < sales_id_list.Count Then
            wh_list.Add("SALES_ID IN (" & String.Join(", ", sales_id_list.ToArray) & ")")
          Else
            wh_list.Add("1 = 0")
          End If
        End If

        '顧客グループ
        If cmbGroup.SelectedValue Is Nothing = False AndAlso
          0 < cmbGroup.SelectedValue Then
          Dim asub_sql As String =
            <sql>
              SELECT
                TS.CUSTOMER_ID
              FROM
                T_SALES TS
                INNER JOIN
                M_CUSTOMER MC
                ON TS.CUSTOMER_ID = MC.CUSTOMER_ID
              WHERE
                MC.GROUP_ID = @wh_GROUP_ID
            </sql>.Value
          Dim param_dic2 As New Dictionary(Of String, Object)
          param_dic2("@wh_GROUP_ID") = CInt(cmbGroup.SelectedValue)
          Dim customer_id_list As New List(Of String)
          Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader(asub_sql, param_dic2)
            Do While db.Read = True
              customer_id_list.Add(CType(db.Item("CUSTOMER_ID", -1), String))
            Loop
          End Using
          If 0 < customer_id_list.Count Then
            wh_list.Add("CUSTOMER_ID IN (" & String.Join(", ", customer_id_list.ToArray) & ")")
          Else
            wh_list.Add("1 = 0")
          End If
        End If

        '商品グループ
        If cmbProductGroup.SelectedValue Is Nothing = False AndAlso
          0 < cmbProductGroup.SelectedValue Then
          Dim asub_sql As String =
            <sql>
              SELECT
                SALES_ID
              FROM
                T_SALES_DETAIL TSD
                INNER JOIN
                M_PRODUCT MP
                ON TSD.PRODUCT_ID = MP.PRODUCT_ID
              WHERE
                MP.PRODUCT_GROUP_ID = @wh_GROUP_ID
            </sql>.Value
          Dim sales_id_list As New List(Of String)
          Dim asub_param_dic As New Dictionary(Of String, Object)
          asub_param_dic("@wh_GROUP_ID") = CInt(cmbProductGroup.SelectedValue)
          '取得
          Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader(asub_sql, asub_param_dic)
            Do While db.Read = True
              sales_id_list.Add(CType(db.Item("SALES_ID", -1), String))
            Loop
          End Using
          If 0 < sales_id_list.Count Then
            wh_list.Add("SALES_ID IN (" & String.Join(", ", sales_id_list.ToArray) & ")")
          Else
            wh_list.Add("1 = 0")
          End If
        End If

        ' Checking both boxes or neither adds no link filter; only linked gives 0 < CUSTOMER_ID,
        ' and only unlinked gives CUSTOMER_ID < 0.
        If chkLink.Checked = True AndAlso chkUnlink.Checked = True Then
          'ダブルチェックなら条件追加せず。
        ElseIf chkLink.Checked = False AndAlso chkUnlink.Checked = False Then
          'ノーチェックも条件追加せず。
        Else
          If chkLink.Checked = True Then
            wh_list.Add("0 < CUSTOMER_ID")
          ElseIf chkUnlink.Checked = True Then
            wh_list.Add("CUSTOMER_ID < 0")
          End If
        End If

    End Select

    ' "1 = 1" is always appended, so the joined text is never empty; a single start-date condition
    ' yields "@wh_SALES_DATE_S <= SALES_DATE AND 1 = 1".
    wh_list.Add("1 = 1")
    where_text = String.Join(" AND ", wh_list.ToArray)

    GetSalesList(where_text, param_dic)
  End Sub

  ''' <summary>
  ''' One handler serves all three radios. Switching raises CheckedChanged on both the old and the
  ''' new button, and the unchecked event is ignored so the search runs once.
  ''' </summary>
  Private Sub _rdoSearchType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSearchType1.CheckedChanged, rdoSearchType2.CheckedChanged, rdoSearchType3.CheckedChanged
    Dim rdo As RadioButton = DirectCast(sender, RadioButton)
    If rdo.Checked = False Then Exit Sub

    ' All three areas are disabled, then only the active one is re-enabled; the disabled ones keep
    ' their values, but the search does not read them.
    pnlSearchType1.Enabled = False
    pnlSearchType2.Enabled = False
    gbSearchCondition.Enabled = False

    Select Case True
      Case rdoSearchType1.Checked
        pnlSearchType1.Enabled = True
      Case rdoSearchType2.Checked
        pnlSearchType2.Enabled = True
      Case rdoSearchType3.Checked
        gbSearchCondition.Enabled = True
    End Select


    ' Changing the search type re-runs the search at once.
    btnSearch.PerformClick()
  End Sub

  ''' <summary>
  ''' Initializing is raised while the fields are reset and lowered before the single search at the
  ''' end; both link boxes are checked, which means no link filter.
  ''' </summary>
  Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
    '各種条件クリア
    Initializing = True
    dttSalesDate1S.Text = ""
    dttSalesDate1E.Text = ""
    cmbTantou1.SelectedIndex = -1
    dttSalesDate2S.Text = ""
    dttSalesDate2E.Text = ""
    cmbTantou2.SelectedIndex = -1
    ltbTotalS.Clear()
    ltbTotalE.Clear()
    ltbProductCountS.Clear()
    ltbProductCountE.Clear()
    txtProductName.Clear()
    cmbGroup.SelectedIndex = -1
    cmbProductGroup.SelectedIndex = -1
    chkLink.Checked = True
    chkUnlink.Checked = True
    Initializing = False
    btnSearch.PerformClick()
  End Sub

#End Region

#Region "機能"

  ''' <summary>
  ''' One handler serves every toolbar button, dispatching on which button raised the event.
  ''' </summary>
  Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click, tsbMove.Click, tsbExport.Click, _
    tsbPrint.Click, tsbExit.Click

    Dim edit_form As Form = Nothing
    Dim customer_id As Long = usc.SelectionCustomerData.CustomerId
    ' Sales id is -1 unless exactly one row is selected, and Update and Delete return on that
    ' value.
    Dim sales_id As Long = If(dgvSales.SelectedRows.Count = 1, CType(dgvSales.SelectedRows(0).Cells(colSalesId.Index).Value, Long), -1)
    Select Case True
      Case sender Is tsbInsert
        ' Insert passes the selector's current customer id and sales id -1.
        edit_form = New FormEditSales(EditMode.Insert, -1, customer_id, True)
      Case sender Is tsbUpdate
        If sales_id < 0 Then Exit Sub
        edit_form = New FormEditSales(EditMode.Update, sales_id, -1, True)
      Case sender Is tsbDelete
        If sales_id < 0 Then Exit Sub
        edit_form = New FormEditSales(EditMode.Delete, sales_id, -1, True)
      Case sender Is tsbMove
        ' Move queues a FormEditCustomer, opened on its sales tab, in MoveForm.List, closes this
        ' form with OK, and returns without showing a dialog here.
        If dgvSales.SelectedRows.Count <= 0 Then Exit Sub
        '顧客情報の売上タブへ
        Dim ws_customer_id As Long = CType(dgvSales.SelectedRows(0).Cells(colCustomerId.Index).Value, Long)
        Dim form_customer = New FormEditCustomer(EditMode.Update, ws_customer_id)
        form_customer.SelectedTabIndex = CustomerTabIndex.Sales
        edit_form = form_customer
        MoveForm.List.Add(edit_form)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
        Exit Sub
      Case sender Is tsbExport
        exportData(True)
        Exit Sub
      Case sender Is tsbPrint
        exportData(False)
        Exit Sub
      Case sender Is tsbExit
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
        Exit Sub
    End Select
    ' Using disposes the dialog after it closes; only an OK result leads to the reload below.
    Using edit_form
      If edit_form.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
    End Using

    '最新データの再取得
    '顧客情報タブで遷移してきた場合の再取得も少し修正される可能性があるけどリセットされたほうが
    Select Case True
      ' The reload follows the active tab: the customer tab re-runs the customer query, and the
      ' search tab repeats the current search.
      Case tc.SelectedTab Is tpCustomer
        'タブ選択直後か売上タブにいるか
        SearchSalesDataFromCustomerId()
      Case tc.SelectedTab Is tpSearch
        btnSearch.PerformClick()
    End Select
  End Sub

  ''' <summary>
  ''' Both CSV and print require at least one selected row; the confirmation shows the count with
  ''' "N0".
  ''' </summary>
  Private Sub exportData(ByVal is_csv As Boolean)
    If dgvSales.SelectedRows.Count <= 0 Then
      Const no_select_member As String = "購買履歴が選択されていません。"
      MsgBox(no_select_member, MsgBoxStyle.Information, Me.Text)
      Exit Sub
    End If

    Dim str_confirm As String
    If is_csv Then
      str_confirm = "選択中の{0:N0}件のデータをCSV形式で出力します。"
    Else
      str_confirm = "選択中の{0:N0}件のデータを印刷します。"
    End If
    str_confirm = String.Format(str_confirm, dgvSales.SelectedRows.Count)
    If MsgBox(str_confirm, MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, Me.Text) <> MsgBoxResult.Ok Then Exit Sub

    ' Walking dgvSales.Rows and testing Selected yields the rows in grid order rather than in the
    ' order they were selected.
    Dim row_array_list As New List(Of DataGridViewRow)
    For Each row As DataGridViewRow In dgvSales.Rows
      If row.Selected = True Then
        row_array_list.Add(row)
      End If
    Next
    If is_csv Then
      exportCSV(row_array_list.ToArray)
    Else
      printData(row_array_list.ToArray)
    End If
  End Sub

  ''' <summary>
  ''' Writes a header line and then one line per given row, escaping each field with CSVEscape.
  ''' </summary>
  Private Sub exportCSV(ByVal row_array As DataGridViewRow())
    Dim line_text_list As New List(Of String)

    Dim title As String = "CSVファイルの保存先を選択してください。"
    Dim file_path As String = "購買履歴.csv"
    Try
      Cursor = Cursors.WaitCursor
      tsMenu.Enabled = False
      ' Cancelling the save dialog exits inside Try, so Finally still restores the cursor and
      ' re-enables the menu.
      If Utility.FileIO.SaveFileDialog(Me, title, "CSV形式|*.csv", file_path, "") = False Then Exit Sub
      tslProgress.Text = "CSV出力開始"
      tspbProgress.Value = 0
      tspbProgress.Maximum = row_array.Length
      tslProgress.Visible = True
      tspbProgress.Visible = True

      'CSVデータ作成
      Dim line_array As String() = Nothing
      Dim line_text As String = ""

      ' Ten columns, indexes 0 to 9; the header and data lines share the array, so the positions
      ' match, and column 8 (売上入力) takes the staff cell.
      ReDim line_array(9)
      line_array(0) = Utility.Format.CSVEscape("売上日")
      line_array(1) = Utility.Format.CSVEscape("顧客名")
      line_array(2) = Utility.Format.CSVEscape("関係者名")
      line_array(3) = Utility.Format.CSVEscape("商品名")
      line_array(4) = Utility.Format.CSVEscape("小計")
      line_array(5) = Utility.Format.CSVEscape("調整額")
      line_array(6) = Utility.Format.CSVEscape("合計")
      line_array(7) = Utility.Format.CSVEscape("内消費税額")
      line_array(8) = Utility.Format.CSVEscape("売上入力")
      line_array(9) = Utility.Format.CSVEscape("備考")

      ' The False argument overwrites an existing file, and the file is written with the Shift-JIS
      ' encoding from the settings.
      Using sw As New IO.StreamWriter(file_path, False, Utility.MySetting.ShiftJisEncoding)

        line_text = String.Join(",", line_array)
        sw.WriteLine(line_text)

        For Each row As DataGridViewRow In row_array
          line_array(0) = Utility.Format.CSVEscape(CType(row.Cells(colSalesDate.Index).Value, String))
          line_array(1) = Utility.Format.CSVEscape(CType(row.Cells(colCustomerName.Index).Value, String))
          line_array(2) = Utility.Format.CSVEscape(CType(row.Cells(colOfficialName.Index).Value, String))
          line_array(3) = Utility.Format.CSVEscape(CType(row.Cells(colSalesProduct.Index).Value, String))
          line_array(4) = Utility.Format.CSVEscape(CType(row.Cells(colSubtotal.Index).Value, String))
          line_array(5) = Utility.Format.CSVEscape(CType(row.Cells(colAdjust.Index).Value, String))
          line_array(6) = Utility.Format.CSVEscape(CType(row.Cells(colTotal.Index).Value, String))
          line_array(7) = Utility.Format.CSVEscape(CType(row.Cells(colTax.Index).Value, String))
          line_array(8) = Utility.Format.CSVEscape(CType(row.Cells(colTantou.Index).Value, String))
          line_array(9) = Utility.Format.CSVEscape(CType(row.Cells(colMemo.Index).Value, String))

          line_text = String.Join(",", line_array)
          sw.WriteLine(line_text)
          ' Maximum equals the row count, so the bar reaches full after the last row; DoEvents
          ' below lets the bar and label repaint during long exports.
          tspbProgress.Value += 1
          tslProgress.Text = String.Format("CSV出力中 {0:N0}件 / {1:N0}件中：", tspbProgress.Value, tspbProgress.Maximum)
          Application.DoEvents()
        Next

      End Using

      System.Media.SystemSounds.Asterisk.Play()
    Catch ex As IO.IOException
      Dim access_error As String = "ファイルにアクセスできません。"
      MsgBox(access_error, MsgBoxStyle.Information, Me.Text)
    Finally
      tslProgress.Visible = False
      tspbProgress.Visible = False
      tsMenu.Enabled = True
      Cursor = Cursors.Default
    End Try
  End Sub


  ''' <summary>
  ''' データ出力
  ''' </summary>
  Private Sub printData(ByVal row_array As DataGridViewRow())
    ' Print records are built from the selected rows of dgvSales, read again in grid order.
    Try
      Cursor = Cursors.WaitCursor

      Dim print_data_list As New List(Of rptSalesList.PrintData)
      For Each row As DataGridViewRow In dgvSales.Rows
        '出力対象の出力情報を準備する
        If row.Selected = False Then Continue For

        Dim print_data As New rptSalesList.PrintData
        print_data.SalesDate = CType(row.Cells(colSalesDate.Index).Value, String)
        print_data.CustomerName = CType(row.Cells(colCustomerName.Index).Value, String)
        print_data.OfficialName = CType(row.Cells(colOfficialName.Index).Value, String)
        print_data.ProductName = CType(row.Cells(colSalesProduct.Index).Value, String)
        ' Money cells pass through CDec and then CStr, so the report receives plain numbers
        ' without currency symbols; a value of 1500 becomes "1500".
        print_data.Subtotal = CStr(CDec(row.Cells(colSubtotal.Index).Value))
        print_data.Adjust = CStr(CDec(row.Cells(colAdjust.Index).Value))
        print_data.Total = CStr(CDec(row.Cells(colTotal.Index).Value))
        print_data.Tax = CStr(CDec(row.Cells(colTax.Index).Value))
        print_data.TantouName = CType(row.Cells(colTantou.Index).Value, String)
        print_data.Memo = CType(row.Cells(colMemo.Index).Value, String)

        print_data_list.Add(print_data)
      Next
      ' The report and the print dialog are both disposed once the dialog closes.
      Using rpt As New rptSalesList(print_data_list)
        '印刷ダイアログを表示（プレビュー指定）
        Using dlgPrint As New DialogPrint(Me.Text, rpt, False)
          dlgPrint.ShowDialog(Me)
        End Using
      End Using

    Catch ex As Exception
      If ex IsNot Nothing Then
        Throw
      End If
    Finally
      ' Finally restores the default cursor even when the exception is rethrown.
      Cursor = Cursors.Default
    End Try
  End Sub

#End Region

#Region "顧客選択"

  Private Sub _usc_CustomerDoubleClicked(ByVal sender As Object, ByVal e As EventArgs) Handles usc.CustomerDoubleClicked
    ' Double-clicking a customer acts like the Insert button, opening a new sale for that
    ' customer.
    tsbInsert.PerformClick()
  End Sub

#End Region

End Class
End Namespace
