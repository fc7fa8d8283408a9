' Shows one customer's sales in a grid, fills a detail panel and product grid for the selected
' sale, and computes totals for a chosen date range. Reload sets the date range to the past year
' and calls getSalesList, which fills the grid row by row and then selects a row. InsertData,
' UpdateData and DeleteData each open a FormEditSales dialog and refill the list only when it
' returns OK. Selecting a row queries that sale's detail lines and recomputes the shown and
' selected totals. The range figures are recomputed on the button click or when either date box
' loses focus, and they write into the five rows that Initialize creates.
Imports Dsr.DB.MDBAssist
Public Class ucCustomerSales

    'メンバ
    Private _customer As CustomerData = Nothing    ' 処理対象顧客
    Private _ownerForm As Form = Nothing           ' オーナーのフォーム

    'プロパティ
    Public Property Customer As CustomerData
        Get
            Return _customer
        End Get
        Set(ByVal value As CustomerData)
            ' Assigning a customer does not refresh anything; Reload must be called afterwards to
            ' load that customer's sales.
            _customer = value
        End Set
    End Property
    Public Property OwnerForm As Form
        Get
            Return _ownerForm
        End Get
        Set(ByVal value As Form)
            _ownerForm = value
        End Set
    End Property

    '初期化
    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' 初期化
    ''' </summary>
    Public Sub Initialize()

        ' Rebuilds exactly five rows: column 0 holds the labels and column 1 the values, which
        ' getActualResult writes to rows 0 to 4 by index, so it must run before getActualResult.
        dgvActualResult.Rows.Clear()
        dgvActualResult.RowCount = 5
        dgvActualResult.Item(0, 0).Value = "販売回数(a)"
        dgvActualResult.Item(0, 1).Value = "販売商品数(b)"
        dgvActualResult.Item(0, 2).Value = "合計売上金額(c)"
        ' Letters a, b and c name the figures used in the formulas: row 3 comes from the SQL AVG
        ' of the totals, and row 4 is the total divided by the item count in getActualResult.
        dgvActualResult.Item(0, 3).Value = "平均売上金額(c/a)"
        dgvActualResult.Item(0, 4).Value = "平均商品売上金額(c/b)"

    End Sub


    ''' <summary>
    ''' 再読込み
    ''' </summary>
    Public Sub Reload()

        ' Only Reload checks for a missing customer; every method that queries or edits data reads
        ' Me.Customer.CustomerId directly.
        If Me.Customer Is Nothing Then
            Return
        End If

        ' 基準日を初期化
        dttBaseDateS.Text = Now.AddYears(-1).ToString("yyyy/MM/dd")
        ' Setting the text does not raise Leave, so the range figures keep their old values until
        ' the button is clicked or a date box loses focus.
        dttBaseDateE.Text = Now.ToString("yyyy/MM/dd")

        'データを取得
        showCount()
        ' With no id passed, sales_id is -1, so normally no row matches and the newest sale, the
        ' first row, ends up selected.
        getSalesList()

    End Sub

    ''' <summary>
    ''' 売上追加
    ''' </summary>
    Public Sub InsertData()

        '売上編集画面
        Using dlg As New CustomerManager.FormEditSales(EditMode.Insert, -1, Me.Customer.CustomerId, False)
            Dim res As DialogResult = dlg.ShowDialog(Me)
            ' Only OK leads to a refill; any other result leaves the list as it was.
            If res <> Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using

        'データを取得
        ReloadData()

    End Sub

    ''' <summary>
    ''' 売上更新
    ''' </summary>
    Public Sub UpdateData()

        '選択行を確認
        If dgvSales.SelectedRows.Count <> 1 Then
            Return
        End If

        'SALES_IDを取得
        Dim salesId As Long = CType(dgvSales.SelectedRows(0).Cells(Me.colSalesId.Index).Value, Long)

        '売上編集画面
        Using dlg As New CustomerManager.FormEditSales(EditMode.Update, salesId, Me.Customer.CustomerId, False)
            ' The id is read back from the colSalesId cell, which getSalesList fills from
            ' SALES_ID; after OK the list is refilled and this sale is reselected.
            Dim res As DialogResult = dlg.ShowDialog(Me)
            If res <> Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using

        'データを取得
        ReloadData(salesId)

    End Sub

    ''' <summary>
    ''' 売上削除
    ''' </summary>
    Public Sub DeleteData()

        '選択行を確認
        If dgvSales.SelectedRows.Count <> 1 Then
            Return
        End If

        'SALES_IDを取得
        Dim salesId As Long = CType(dgvSales.SelectedRows(0).Cells(Me.colSalesId.Index).Value, Long)

        '売上編集画面
        Using dlg As New CustomerManager.FormEditSales(EditMode.Delete, salesId, Me.Customer.CustomerId, False)
            ' After a successful delete the id no longer exists, so getSalesList finds no match
            ' and selects the first row instead.
            Dim res As DialogResult = dlg.ShowDialog(Me)
            If res <> Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using

        'データを取得
        ReloadData(salesId)

    End Sub

    ''' <summary>
    ''' データを更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReloadData(Optional ByVal sales_id As Long = -1)
        'データを取得
        getSalesList(sales_id)
    End Sub

    ''' <summary>
    ''' 売上リストを取得
    ''' </summary>
    ''' <param name="sales_id">売上ID</param>
    ''' <remarks></remarks>
    Private Sub getSalesList(Optional ByVal sales_id As Long = -1)

        Dim selCmd As String
        Dim parms As Dictionary(Of String, Object)
        Dim dr As DataGridViewRow

        dgvSales.Rows.Clear()

        '集計値を初期化
        resetSummary()
        ' The rows were just cleared, so this shows a count of 0 while loading.
        showCount()

        Dim row() As Object
        ' The left join keeps sales that have no matching M_TANTOU row; their TANTOU_NAME is read
        ' with an empty-string fallback. Newest sales come first.
        selCmd = _
            " SELECT" & _
            "   *" & _
            " FROM" & _
            "   T_SALES TS" & _
            "   LEFT OUTER JOIN" & _
            "   M_TANTOU MT" & _
            "   ON TS.TANTOU_ID = MT.TANTOU_ID" & _
            " WHERE" & _
            "   CUSTOMER_ID = @wh_ID" & _
            " ORDER BY" & _
            "   SALES_DATE DESC " & _
            " "
        parms = New Dictionary(Of String, Object)
        parms("@wh_ID") = Me.Customer.CustomerId
        row = Nothing
        Dim ii As Integer
        Dim salesId As Long
        ' Two read-only connections: mdb keeps the sales reader open while mdb2 runs the
        ' product-name lookup, once for each sale row.
        Using mdb As New Dsr.DB.MDBAssist(OpenMode.ReadOnly), mdb2 As New Dsr.DB.MDBAssist(OpenMode.ReadOnly)
            mdb.ExecuteReader(selCmd, parms)

            While mdb.Read
                ' Object(10) holds 11 items, indexes 0 to 10, one per grid column in order.
                row = New Object(10) {}

                'ID取得
                salesId = CType(mdb("SALES_ID", -1), Long)

                '売上商品リストを取得
                Dim spnames() As String = DataBase.Data.GetSalesProductNames(mdb2, salesId)

                row(0) = salesId
                ' Stored as text with the day-of-week abbreviation of the current culture, so the
                ' date column sorts and compares as text.
                row(1) = CType(mdb("SALES_DATE", Now), Date).ToString("yyyy/MM/dd(ddd) HH:mm")
                row(2) = mdb("CUSTOMER_NAME", "")
                row(3) = mdb("CUSTOMER_TANTOU_NAME", "")
                row(4) = String.Join(", ", spnames)
                ' Amounts are stored as currency text without decimals, and the detail panel later
                ' copies this text as it is.
                row(5) = CType(mdb("SUBTOTAL", ""), Decimal).ToString("C0")
                row(6) = CType(mdb("ADJUST", ""), Decimal).ToString("C0")
                row(7) = CType(mdb("TOTAL", ""), Decimal).ToString("C0")
                row(8) = CType(mdb("TAX", ""), Decimal).ToString("C0")
                row(9) = mdb("TANTOU_NAME", "")
                row(10) = mdb("MEMO", "")

                ii = dgvSales.Rows.Add(row)
                ' The cell shows the product names joined with commas, while the tooltip puts each
                ' name on its own line.
                dgvSales.Rows(ii).Cells(Me.colSalesProduct.Index).ToolTipText = String.Join(vbNewLine, spnames)
            End While

        End Using

        ' Runs after all rows are added, so the shown total covers the whole list; the selected
        ' total is recomputed when the selection changes.
        calculateSummary()

        ' 商品欄の幅調整
        Me.colSalesProduct.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' Fill stretches the product column over the remaining grid width, and switching back to
        ' NotSet keeps that width while letting the user resize the column.
        With Me.colSalesProduct
            .Width += 0
            Me.colSalesProduct.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
        End With

        showCount()
        ' If a row holds the requested id, it is selected, scrolled into view if hidden, and the
        ' method returns; otherwise the first row is selected.
        dgvSales.ClearSelection()
        ''選択対象のIDが存在していたらそれを選択状態にする
        For Each dr In dgvSales.Rows
            If dr.Cells(Me.colSalesId.Index).Value = sales_id Then
                dr.Selected = True
                If Not dr.Displayed Then
                    dgvSales.FirstDisplayedScrollingRowIndex = dr.Index
                End If
                Return
            End If
        Next

        If dgvSales.Rows.Count > 0 Then
            dgvSales.Rows(0).Selected = True
        End If

    End Sub

    '件数表示の更新
    Private Sub showCount()
        ' N0 adds group separators, so 1234 rows shows as "表示件数 1,234件".
        lblCount.Text = String.Format("表示件数 {0:N0}件", dgvSales.Rows.Count)
    End Sub

    '集計欄の初期化
    Private Sub resetSummary()

        txtDisplaySummary.Text = ""
        txtSelectSummary.Text = ""

    End Sub

    '集計
    Private Sub calculateSummary()

        ' Two passes over the total column: one over all rows for the shown total and one over the
        ' selected rows. Cells that are not numeric are skipped. For example, two rows reading
        ' 1000 and 2500 with only the second selected give 3,500 and 2,500, each formatted as
        ' currency.
        resetSummary()

        '表示合計
        Dim total As Decimal = 0
        Dim row As DataGridViewRow
        Dim val As Object
        For Each row In dgvSales.Rows
            val = row.Cells(colTotal.Index).Value
            If IsNumeric(val) Then
                total += CType(val, Decimal)
            End If
        Next
        txtDisplaySummary.Text = total.ToString("C0")

        '選択行合計
        total = 0
        For Each row In dgvSales.SelectedRows
            val = row.Cells(colTotal.Index).Value
            If IsNumeric(val) Then
                total += CType(val, Decimal)
            End If
        Next
        txtSelectSummary.Text = total.ToString("C0")

    End Sub

    ''' <summary>
    ''' 実績を取得するボタンをクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _btnCalcActualResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcActualResult.Click
        '実績を取得
        getActualResult()
    End Sub

    ''' <summary>
    ''' 基準日から離れた時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dttBaseDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dttBaseDateS.Leave, dttBaseDateE.Leave
        '実績を取得
        getActualResult()
    End Sub

    ''' <summary>
    ''' 実績を取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getActualResult()

        Dim sdate As Date
        Dim edate As Date
        Dim selCmd As String
        Dim parms As Dictionary(Of String, Object)

        ' A box that does not parse as a date leaves that end of the range open: the start falls
        ' back to MySetting.MinDate and the end to Date.MaxValue.
        sdate = If(dttBaseDateS.IsDate, CType(dttBaseDateS.Text, Date), Utility.MySetting.MinDate)
        edate = If(dttBaseDateE.IsDate, CType(dttBaseDateE.Text, Date), Date.MaxValue)

        ' Detail amounts are summed per sale in the subquery, so the join gives at most one row
        ' per sale and COUNT and SUM(TOTAL) are not multiplied by the number of detail lines.
        ' Grouping by customer means no row is returned when the range holds no sales.
        selCmd = _
            vbLf & _
            " SELECT" & vbLf & _
            "   COUNT(TS.SALES_ID) AS CNT" & vbLf & _
            "  ,SUM(TSD.AMOUNT) AS DTL_CNT" & vbLf & _
            "  ,SUM(TS.TOTAL) AS TOTAL" & vbLf & _
            "  ,AVG(TS.TOTAL) AS AVERAGE" & vbLf & _
            " FROM" & vbLf & _
            "   T_SALES TS" & vbLf & _
            "   LEFT OUTER JOIN" & vbLf & _
            "   ( SELECT" & vbLf & _
            "       SALES_ID" & vbLf & _
            "      ,SUM(AMOUNT) AS AMOUNT" & vbLf & _
            "     FROM" & vbLf & _
            "       T_SALES_DETAIL" & vbLf & _
            "     GROUP BY" & vbLf & _
            "       SALES_ID" & vbLf & _
            "   ) TSD" & vbLf & _
            "   ON TS.SALES_ID = TSD.SALES_ID" & vbLf & _
            " WHERE" & vbLf & _
            "   TS.CUSTOMER_ID = @wh_ID" & vbLf & _
            "   AND @wh_SDATE <= TS.SALES_DATE" & vbLf & _
            "   AND TS.SALES_DATE <= @wh_EDATE" & vbLf & _
            " GROUP BY" & vbLf & _
            "   TS.CUSTOMER_ID" & vbLf & _
            " " & vbLf & _
            " " & vbLf & _
            " "
        parms = New Dictionary(Of String, Object)
        parms("@wh_ID") = Me.Customer.CustomerId
        ' Both bounds are sent as text covering whole days, from 00:00:00 on the start day to
        ' 23:59:59 on the end day.
        parms("@wh_SDATE") = sdate.ToString("yyyy/MM/dd 00:00:00")
        parms("@wh_EDATE") = edate.ToString("yyyy/MM/dd 23:59:59")

        'データを初期化
        dgvActualResult.Item(1, 0).Value = "0回"
        ' The zero values are written first and stay in place when the query returns no row.
        dgvActualResult.Item(1, 1).Value = "0点"
        dgvActualResult.Item(1, 2).Value = "0円"
        dgvActualResult.Item(1, 3).Value = "0円"
        dgvActualResult.Item(1, 4).Value = "0円"

        'データを取得
        Using mdb As New Dsr.DB.MDBAssist(OpenMode.ReadOnly)
            mdb.ExecuteReader(selCmd, parms)

            If mdb.Read Then

                ' CType to Long rounds AVERAGE to an even number on ties, so 1234.5 becomes 1234
                ' and 1235.5 becomes 1236.
                Dim cnt As Integer = CType(mdb("CNT", 0), Int32)
                Dim cnt_dtl As Integer = CType(mdb("DTL_CNT", 0), Int32)
                Dim total As Long = CType(mdb("TOTAL", 0), Long)
                Dim average As Long = CType(mdb("AVERAGE", 0), Long)

                dgvActualResult.Item(1, 0).Value = String.Format("{0:N0}回", cnt)
                dgvActualResult.Item(1, 1).Value = String.Format("{0:N0}点", cnt_dtl)
                dgvActualResult.Item(1, 2).Value = String.Format("{0:N0}円", total)
                dgvActualResult.Item(1, 3).Value = String.Format("{0:N0}円", average)
                ' This skips the division when no items were counted, so row 4 keeps its zero.
                ' Otherwise / divides as floating point and N0 rounds the result for display:
                ' 10000 over 3 items shows "3,333円".
                If cnt_dtl <> 0 Then
                    dgvActualResult.Item(1, 4).Value = String.Format("{0:N0}円", total / cnt_dtl)
                End If

            End If

        End Using

    End Sub

    ''' <summary>
    ''' 選択行が変更された時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvSales_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSales.SelectionChanged
        ' The panel is cleared and the totals recomputed before the checks, so an empty selection
        ' leaves a blank panel and a selected total of zero.
        clearPanelSalesDetail()
        calculateSummary()

        '選択行を確認
        If dgvSales.SelectedRows.Count <= 0 Then
            Return
        End If

        'IDを取得
        Dim row As DataGridViewRow = dgvSales.SelectedRows(0)
        ' Only SelectedRows(0) is shown in the panel, even when several rows are selected.
        Dim salesId As Long = CType(row.Cells(Me.colSalesId.Index).Value, Long)

        'SQL
        Dim selCmd As String
        Dim parms As Dictionary(Of String, Object)

        ' PRODUCT_CODE comes from the product master through a left join, so detail lines without
        ' a matching product still appear, with an empty code.
        selCmd = _
            vbLf & _
            " SELECT" & vbLf & _
            "   TSD.*" & vbLf & _
            "  ,MP.PRODUCT_CODE" & vbLf & _
            " FROM" & vbLf & _
            "   T_SALES_DETAIL TSD" & vbLf & _
            "   LEFT OUTER JOIN" & vbLf & _
            "   M_PRODUCT MP" & vbLf & _
            "   ON TSD.PRODUCT_ID = MP.PRODUCT_ID" & vbLf & _
            " WHERE" & vbLf & _
            "   SALES_ID = @wh_ID" & vbLf & _
            " ORDER BY" & vbLf & _
            "   PRODUCT_NO ASC" & vbLf & _
            " " & vbLf & _
            " "
        parms = New Dictionary(Of String, Object)
        parms("@wh_ID") = salesId

        'データを反映
        Me.txtSalesDate.Text = row.Cells(Me.colSalesDate.Index).Value
        ' The panel shows the grid's formatted text; these values are not queried again.
        Me.txtTantou.Text = row.Cells(Me.colTantou.Index).Value
        Me.txtCustomerName.Text = row.Cells(Me.colCustomerName.Index).Value
        Me.txtOfficialName.Text = row.Cells(Me.colOfficialName.Index).Value
        Me.lblSubtotal.Text = row.Cells(Me.colSubtotal.Index).Value
        Me.lblAdjust.Text = row.Cells(Me.colAdjust.Index).Value
        Me.lblTotal.Text = row.Cells(Me.colTotal.Index).Value
        Me.lblTax.Text = row.Cells(Me.colTax.Index).Value
        Me.txtMemo.Text = row.Cells(Me.colMemo.Index).Value

        '売上詳細を取得
        Dim row2() As Object
        row2 = Nothing

        Using mdb As New Dsr.DB.MDBAssist(OpenMode.ReadOnly)
            mdb.ExecuteReader(selCmd, parms)

            While mdb.Read
                ReDim row2(5)

                ' clearPanelSalesDetail emptied the product grid, so the numbers run 1, 2, 3 in
                ' PRODUCT_NO order.
                row2(0) = dgvSalesProduct.Rows.Count + 1                                ' №
                row2(1) = mdb("PRODUCT_CODE", "")                                       ' 商品コード
                row2(2) = mdb("PRODUCT_NAME", "")                                       ' 商品名
                row2(3) = CType(mdb("AMOUNT", 0), Decimal).ToString("N0")               ' 数量
                row2(4) = CType(mdb("COST", 0), Decimal).ToString("C0")                 ' 単価
                row2(5) = CType(mdb("PRICE", 0), Decimal).ToString("C0")                ' 金額

                dgvSalesProduct.Rows.Add(row2)
            End While
        End Using

        '商品欄の幅調整
        colSalesProductName.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' After Fill, the width is raised to MinimumWidth if it is smaller, and NotSet then keeps
        ' that width.
        Me.colSalesProductName.Width = If(Me.colSalesProductName.Width < Me.colSalesProductName.MinimumWidth, Me.colSalesProductName.MinimumWidth, Me.colSalesProductName.Width)
        colSalesProductName.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

    End Sub

    '選択詳細欄をクリア
    Private Sub clearPanelSalesDetail()

        '売上基本情報
        txtSalesDate.Text = ""
        txtTantou.Text = ""
        txtCustomerName.Text = ""
        txtOfficialName.Text = ""
        txtMemo.Text = ""

        '売上合計額
        lblSubtotal.Text = ""
        lblAdjust.Text = ""
        lblTotal.Text = ""
        lblTax.Text = ""

        '売上詳細
        dgvSalesProduct.Rows.Clear()

    End Sub

    ''' <summary>
    ''' セルがダブルクリックされた時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvSales_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSales.CellDoubleClick
        ' Acts on the selected row through UpdateData, not on the double-clicked cell's RowIndex.
        UpdateData()
    End Sub

End Class
