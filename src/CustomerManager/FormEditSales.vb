' Edits one sales record: a header (date and time, customer, contacts, memo, adjustment and
' totals) and a grid of product lines. Load fills the form according to the edit mode, and
' GetSalesData reads an existing record. Product codes are typed, dropped or picked from a search
' dialog, and GetProductInformation or SetDropItems resolves them to rows. Each row's Tag records
' whether its product lookup succeeded. CalculationTotal recomputes the subtotal, total and tax
' after every change, and CheckInputData then SaveData or DeleteData write the record in one
' transaction.
Imports System.Drawing.Drawing2D
Imports Dsr.DB
Imports Dsr.Utility
Imports TelreLin.DataBase
Imports TelreLin.CustomerData
Imports TelreLin.Utility

Namespace CustomerManager
Partial Public Class FormEditSales

#Region "フィールド定義"
    ''' <summary>
    ''' Holds the product-code cell value captured in dgv_CellBeginEdit, so dgv_CellEndEdit runs a
    ''' product lookup only when the code actually changed.
    ''' </summary>
    Private prevValue As Object = Nothing

    ''' <summary>
    ''' 商品検索ダイアログ
    ''' </summary>
    Private dlgProductSearch As DialogSearchProduct = Nothing

    ''' <summary>
    ''' フォームの動作モード
    ''' </summary>
    Private ThisEditMode As EditMode = EditMode.Insert

    ''' <summary>
    ''' 売上ID
    ''' </summary>
    Private SalesId As Long = -1

    ''' <summary>
    ''' 顧客ID
    ''' </summary>
    Private CustomerId As Long = -1
#End Region


#Region "初期化"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal mode As EditMode, ByVal sales_id As Long, ByVal customer_id As Long, Optional ByVal can_change_customer As Boolean = True)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        ' 移動可能カラムの設定
        dgv.MovableColumns.Add(colCode.Index)
        ' Registers the code, name, amount and cost columns in the grid's MovableColumns list. The
        ' grid itself interprets this list.
        dgv.MovableColumns.Add(colName.Index)
        dgv.MovableColumns.Add(colAmount.Index)
        dgv.MovableColumns.Add(colCost.Index)

        ' 初期化
        lblSubtotal.Text = "\0"
        ltbAdjust.Text = "\0"
        lblTotal.Text = "\0"
        lblTax.Text = "\0"
        ' Starts the sales date at today in the same format that GetSalesData and Insert mode
        ' write. Update and Delete modes overwrite it from the stored record.
        dttSalesDate.Text = Now.ToString("yyyy年MM月dd日")

        ' 開始モードの取得
        Me.ThisEditMode = mode

        ' 売上ID
        Me.SalesId = sales_id

        ' 顧客ID
        Me.CustomerId = customer_id

        ' フィールド顧客名の可/不可を設定
        btnSelectCustomer.Enabled = can_change_customer

        ' フォーム用エスケープ設定
        EscapeButton = Me.tsbExit

    End Sub

#End Region

#Region "フォームイベント"

    ''' <summary>
    ''' フォーム読込処理
    ''' </summary>
    Private Sub FormEditSales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' 読込中はユーザー行追加は不可
        dgv.AllowUserToAddRows = False
        ' Switching the add-row option off and on recreates the blank entry row, so dgv_RowsAdded
        ' runs for it and sets its Tag, its row number and its read-only cells.
        dgv.AllowUserToAddRows = True

        Dim title_mode As String = ""
        Dim current_official_name As String

        ' 担当コンボボックス初期化
        Master.InitTantouComboBox(Me.cmbTantou, "")

        ' 権限なしユーザーは現在のユーザーIDに変更
        If User.Current.IsAdmin = False Then
            ' Non-admin users start with themselves as the in-house contact. In Update and Delete
            ' modes GetSalesData runs after this line and replaces the value with the stored
            ' TANTOU_ID.
            cmbTantou.SelectedValue = User.Current.Id
        End If

        ' モード設定
        Select Case ThisEditMode
            ' In Insert mode nothing is read from T_SALES. Only the customer name for the
            ' constructor's CustomerId is looked up, and the date and time are set to now.
            Case EditMode.Insert
                ' 新規登録モード

                ' 顧客名を取得
                Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                    txtCustomerName.Text = GetCustomerName(db)
                End Using

                ' タイトルバー用文字列を設定
                title_mode = "新規登録"

                dttSalesDate.Text = Now.ToString("yyyy年MM月dd日")
                cmbHour.Text = CStr(Now.Hour)
                ' Hour and minute are written without zero padding, for example 9 and 5, matching
                ' what cmbHour_Leave produces.
                cmbMinute.Text = CStr(Now.Minute)

            ' Update mode fills every field from the stored record, and CustomerId is replaced by
            ' the record's CUSTOMER_ID.
            Case EditMode.Update
                ' 修正モード

                ' データを取得して表示
                GetSalesData()

                ' タイトルバー用文字列を設定
                title_mode = "修正"

            ' Delete mode shows the stored record with every input locked. Only the delete button
            ' remains, and it shares _btnSave_Click with save, which branches on ThisEditMode.
            Case EditMode.Delete
                ' 削除モード

                ' データを取得して表示
                GetSalesData()

                ' 操作不能に設定

                dttSalesDate.ReadOnly = True
                txtCustomerName.ReadOnly = True
                cmbOfficial.Enabled = False
                cmbTantou.Enabled = False
                dgv.AllowUserToAddRows = False
                dgv.ReadOnly = True
                txtMemo.ReadOnly = True
                ltbAdjust.ReadOnly = True

                ' タイトルバー用文字列を設定
                title_mode = "削除"
                ' Hides the customer button and the save button, and shows tsbDelete instead.
                btnSelectCustomer.Visible = False
                tsbSave.Visible = False
                tsbDelete.Visible = True
        End Select

        ' タイトルバー表示
        Me.Text = String.Format(Me.Text, title_mode)


        ' A positive CustomerId means a linked customer. The name is then locked and the button
        ' caption becomes the clear caption. btnSelectCustomer_Click decides what to do by
        ' comparing this caption text, so both captions must stay in step with that method.
        If 0 < CustomerId Then
            txtCustomerName.ReadOnly = True
            btnSelectCustomer.Text = "クリア"
        Else
            txtCustomerName.ReadOnly = False
            btnSelectCustomer.Text = "顧客選択"
        End If

        current_official_name = cmbOfficial.Text

        ' 官公庁名称コンボボックス初期化
        Call InitOfficialComboBox(cmbOfficial, CustomerId, "")

        cmbOfficial.Text = current_official_name

        ' DataGridViewのDragEnterイベントにイベントを関連付ける
        AddHandler dgv.DragEnter, AddressOf ComFunction.ProductsDataGridView_DragEnter

    End Sub

    ''' <summary>
    ''' フォーム表示後処理
    ''' </summary>
    Private Sub FormEditSales_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' 読込時にOFFにしたデータ変更フラグをONに
        IsChanged = False
    End Sub

#End Region

#Region "データベース処理"

    ''' <summary>
    ''' 売上データを取得し表示する
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub GetSalesData()

        ' パラメータ配列
        Dim search_data As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
        ' data_row carries the eight values for one grid row, and rownum and row point at the row
        ' just added.
        Dim data_row As String() = Nothing
        Dim rownum As Integer = 0
        Dim row As DataGridViewRow = Nothing

        ' SQL構文取得
        Dim sql_array As String() = GetSQLArray()

        ' SQL構文取得
        Dim str_select_header As String = sql_array(0)
        ' GetSQLArray returns the header query at index 0 and the detail query at index 1. Both
        ' take the same @wh_ID parameter.
        Dim str_select_detail As String = sql_array(1)

        ' 条件付けパラメータ設定
        search_data("@wh_ID") = SalesId

        Me.dgv.AllowUserToAddRows = False

        ' Both queries run one after the other on the same read-only connection. Each
        ' ExecuteReader is followed by its own Read loop.
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Dim dt As DateTime

            ' ヘッダー情報を取得
            db.ExecuteReader(str_select_header, search_data)

            ' The query selects by primary key, so at most one row is expected. If no row matches,
            ' the fields keep their constructor values and CustomerId is unchanged.
            While db.Read
                ' The record's customer replaces the ID passed to the constructor. Load's check
                ' after the Select Case then locks or unlocks the name according to this value.
                Me.CustomerId = db("CUSTOMER_ID", -1)

                '売上日時
                dt = db("SALES_DATE", Now)

                ' 売上日
                dttSalesDate.Text = dt.ToString("yyyy年MM月dd日")

                ' 時
                cmbHour.Text = CStr(dt.Hour)

                ' 分
                cmbMinute.Text = CStr(dt.Minute)

                ' 顧客名
                txtCustomerName.Text = db("CUSTOMER_NAME", "")

                ' 担当者（顧客）
                cmbOfficial.Text = db("CUSTOMER_TANTOU_NAME", "")

                ' 担当者（社内）
                cmbTantou.SelectedValue = CInt(db("TANTOU_ID", -1))

                ' 備考
                Me.txtMemo.Text = db("MEMO", "")

                ' 小計
                lblSubtotal.Text = CType(db("SUBTOTAL", 0), Decimal).ToString("C0")

                ' 売上調整額
                ltbAdjust.Text = CType(db("ADJUST", 0), Decimal).ToString("C0")

                ' 合計
                lblTotal.Text = CType(db("TOTAL", 0), Decimal).ToString("C0")

                ' 内消費税額
                lblTax.Text = CType(db("TAX", 0), Decimal).ToString("C0")

                ' 社内担当をコンボボックスに表示
                cmbTantou.SelectedValue = If(cmbTantou.SelectedValue, -1)
            End While

            ' 明細情報を取得
            db.ExecuteReader(str_select_detail, search_data)

            ' Detail rows arrive in PRODUCT_NO order. SaveData stores each row's grid index in
            ' PRODUCT_NO, so the saved line order comes back as it was.
            While db.Read
                ' Eight values fill the first eight grid columns, from product ID to price. The
                ' up, down and delete cells keep their defaults.
                ReDim data_row(7)
                ' 商品ID
                data_row(0) = CType(db("PRODUCT_ID", -1), String)

                ' №
                data_row(1) = CStr(Me.dgv.Rows.Count + 1)

                ' 商品コード
                data_row(2) = db("PRODUCT_CODE", "")

                ' 商品名
                data_row(3) = db("PRODUCT_NAME", "")

                ' 商品かな
                data_row(4) = db("PRODUCT_KANA", "")

                ' 数量
                data_row(5) = CType(db("AMOUNT", 1), Integer).ToString("N0")

                ' 単価
                data_row(6) = CType(db("COST", 0), Decimal).ToString("C0")

                ' 金額
                data_row(7) = CType(db("PRICE", 0), Decimal).ToString("C0")

                ' Rows.Add fires dgv_RowsAdded. That handler gives this row Tag True, because it
                ' has no Tag yet, and renumbers the last row.
                rownum = Me.dgv.Rows.Add(data_row)
                row = Me.dgv.Rows(rownum)
                '行設定

                row.Cells(colCode.Index).ReadOnly = False
                row.Cells(colName.Index).ReadOnly = False
                row.Cells(colAmount.Index).ReadOnly = False
                row.Cells(colCost.Index).ReadOnly = False
                ' Price is never typed. dgv_CellEndEdit derives it from amount and cost, so it
                ' stays read-only.
                row.Cells(colPrice.Index).ReadOnly = True

                row.Cells(colUp.Index).ReadOnly = False
                row.Cells(colDown.Index).ReadOnly = False
                ' Making the up, down and delete cells writable lets dgv_CellPainting draw their
                ' buttons.
                row.Cells(colDelete.Index).ReadOnly = False
            End While
        End Using

        Me.dgv.AllowUserToAddRows = True

    End Sub

    ' SQL構文取得
    Private Function GetSQLArray() As String()
        ' Builds the two SELECT statements for GetSalesData. The header query reads every T_SALES
        ' column. The detail query takes the product code from M_PRODUCT through a LEFT OUTER
        ' JOIN, so a line whose product has left the master still loads, with an empty code.
        Dim str_select_header As String
        Dim str_detail As String = ""

        '===========================
        '売上ヘッダー情報取得
        '===========================
        str_select_header = "" & vbLf & _
                 " SELECT" & vbLf & _
                 "   *" & vbLf & _
                 " FROM" & vbLf & _
                 "   T_SALES" & vbLf & _
                 " WHERE" & vbLf & _
                 "   SALES_ID = @wh_ID" & vbLf & _
                 " " & vbLf & _
                 " "
        '===========================
        '詳細情報取得
        '===========================
        str_detail = "" & vbLf & _
            " SELECT" & vbLf & _
            "   TSD.PRODUCT_ID" & vbLf & _
            "  ,MT.PRODUCT_CODE" & vbLf & _
            "  ,TSD.PRODUCT_NAME" & vbLf & _
            "  ,TSD.PRODUCT_KANA" & vbLf & _
            "  ,TSD.AMOUNT" & vbLf & _
            "  ,TSD.COST" & vbLf & _
            "  ,TSD.PRICE" & vbLf & _
            " FROM" & vbLf & _
            "   T_SALES_DETAIL TSD" & vbLf & _
            "   LEFT OUTER JOIN" & vbLf & _
            "   M_PRODUCT MT" & vbLf & _
            "   ON TSD.PRODUCT_ID = MT.PRODUCT_ID" & vbLf & _
            " WHERE" & vbLf & _
            "   SALES_ID = @wh_ID" & vbLf & _
            " ORDER BY" & vbLf & _
            "   PRODUCT_NO ASC" & vbLf & _
            " " & vbLf & _
            " "

        ' The order of this array, header first and detail second, is what GetSalesData relies on.
        Return New String() {str_select_header, str_detail}

    End Function

#End Region

#Region "イベント処理"

    ''' <summary>
    ''' 消費税計算を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ltbAdjust_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ltbAdjust.Leave
        ' CalculationTotal also rewrites ltbAdjust in currency format. Non-numeric text becomes 0,
        ' for example "abc" shows as a zero amount.
        CalculationTotal()
    End Sub

#Region "売上調整額クリック処理"

    ''' <summary>
    ''' 売上調整額クリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lblAdjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAdjust.Click
        ltbAdjust.Focus()
        ' Clicking the caption label moves focus to the adjustment box and selects its text, so
        ' the user can type over the value.
        ltbAdjust.SelectAll()
    End Sub

#End Region

#Region "備考Enter／Leaveイベント"

    ''' <summary>
    ''' 備考Enterイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtMemo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMemo.Enter
        ' With KeyPreview off, keys typed in the memo go straight to the text box and do not pass
        ' through the form's key handling first. txtMemo_Leave turns KeyPreview back on.
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' 備考Leaveイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtMemo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMemo.Leave
        Me.KeyPreview = True
    End Sub

#End Region

#Region "データグリッドカラム個別対応処理"

    ''' <summary>
    ''' カラム個別対応処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>上下削除ボタン制御</remarks>
    Private Sub dgv_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgv.CellPainting

        ' ヘッダー行対象外
        If e.RowIndex < 0 Then Exit Sub

        ' Only the up, down and delete button columns are affected. When such a cell is read-only,
        ' as on the blank entry row or after a failed lookup, only the background is painted, so
        ' no button appears.
        Select Case e.ColumnIndex
            Case colUp.Index, colDown.Index, colDelete.Index
                If dgv.Item(e.ColumnIndex, e.RowIndex).ReadOnly Then

                    '背景色を描画
                    Dim sel As Boolean = ((e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected)
                    ' Passing the selection state keeps the highlight colour on selected rows even
                    ' though no button face is drawn.
                    e.PaintBackground(e.CellBounds, sel)

                    '背景の描画と前景の描画が済んだことを知らせる
                    e.Handled = True

                End If
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' 行追加処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Runs for the blank entry row and for every row added or inserted in code, including rows
        ' moved by the up and down buttons.
        Dim i As Integer
        Dim cnt As Integer
        Dim row As DataGridViewRow

        ' e.RowIndex is the first added row. Every Add call in this form inserts one row at a
        ' time.
        row = Me.dgv.Rows(e.RowIndex)

        '新規行の場合
        If row.IsNewRow Then
            '追加行フラグON
            row.Tag = True

            row.Cells(colProductId.Index).Value = -1
            ' The blank row's number is its position plus one. Its product ID of -1 marks it as
            ' having no product.
            row.Cells(colNo.Index).Value = e.RowIndex + 1

            ' Every cell after the code column, through the delete column, is locked, so the only
            ' input on a blank row is the product code. This loop assumes the columns from colCode
            ' to colDelete sit next to each other in that order.
            For i = colCode.Index + 1 To colDelete.Index
                '読取専用に設定
                row.Cells(i).ReadOnly = True
            Next
        Else

            '追加行フラグOFF
            ' A row added with no Tag counts as looked up; a row moved by ▲/▼ keeps its Tag, so a
            ' failed lookup still blocks saving.
            If row.Tag Is Nothing Then row.Tag = True
            ' Numbers the last row with the row count. Explicit moves and deletes renumber the
            ' affected rows themselves.
            cnt = Me.dgv.Rows.Count
            Me.dgv.Rows(cnt - 1).Cells(colNo.Index).Value = cnt
        End If
    End Sub

    ''' <summary>
    ''' セルフォーカス移動時、TABキー送出処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>End Updateあり</remarks>
    Private Sub dgv_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEnter

        ' ヘッダ行対象外
        If e.RowIndex < 0 Then Exit Sub

        'MDGVのIMEを設定

        Select Case e.ColumnIndex
            ' Code and numeric columns switch the IME off. The name column switches it to
            ' hiragana, so Japanese names can be typed directly.
            Case colCode.Index _
                  , colAmount.Index _
                  , colCost.Index _
                  , colPrice.Index

                '半角英数
                dgv.ImeMode = ImeMode.Disable
            Case colName.Index

                'ひらがな
                dgv.ImeMode = ImeMode.Hiragana
        End Select

        'セルがすでに定義済みの場合
        If dgv.Rows(e.RowIndex).Tag IsNot Nothing Then
            '商品コードがエラーの場合はノータッチ
            If dgv.Rows(e.RowIndex).Tag = True Then Exit Sub

            'タブ
            If colUp.Index > e.ColumnIndex Then
                ' Runs only for rows whose Tag is False, that is rows with a failed lookup.
                ' Entering a column left of the code sends TAB, and entering one right of the code
                ' but before the button columns sends Shift+TAB, so focus is pushed back toward
                ' the code cell.
                If e.ColumnIndex < colCode.Index Then
                    'TABキーで調整
                    SendKeys.Send("{TAB}")
                ElseIf e.ColumnIndex > colCode.Index Then
                    'SHIFT+TAB
                    '調整
                    SendKeys.Send("+{TAB}")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' データグリッドビューフォーカスイン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>End Updateあり</remarks>
    Private Sub dgv_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.Enter

        '==================================
        'キー処理をキャッチしないように設定
        '==================================
        Me.KeyPreview = False
        ' Entering the grid selects the first selected row, or row 0 when nothing is selected, and
        ' puts the selection on its code cell. An empty grid is left alone.
        Dim row As DataGridViewRow = Nothing

        If Me.dgv.SelectedRows.Count <= 0 Then
            If Me.dgv.Rows.Count <= 0 Then Exit Sub
            row = Me.dgv.Rows(0)
        Else
            row = Me.dgv.SelectedRows(0)
        End If

        row.Selected = True
        ' Selecting the code cell means the user starts on the one column that drives the product
        ' lookup.
        row.Cells(colCode.Index).Selected = True

    End Sub

    ''' <summary>
    ''' データグリッドビューフォーカスアウト処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>End Updateあり</remarks>
    Private Sub dgv_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.Leave
        '==================================
        '一般キーキャッチ設定をON
        '==================================
        Me.KeyPreview = True

    End Sub

    ''' <summary>
    ''' セル編集前処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgv.CellBeginEdit

        ' Header cells are skipped. Only the code column records its starting value, and Nothing
        ' is stored as "" so the comparison in dgv_CellEndEdit has a non-null value on the left.
        If e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex = colCode.Index Then
            prevValue = dgv.Item(e.ColumnIndex, e.RowIndex).Value

            If prevValue Is Nothing Then prevValue = ""
        End If
    End Sub

    ''' <summary>
    ''' 編集後処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>End Updateあり</remarks>
    Private Sub dgv_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEndEdit

        If e.RowIndex < 0 Then Exit Sub

        ' An empty cell ends up as "" rather than Nothing, so the empty-string checks below work
        ' the same for both.
        If Me.dgv.Item(e.ColumnIndex, e.RowIndex).Value Is Nothing Then Me.dgv.Item(e.ColumnIndex, e.RowIndex).Value = ""

        Dim changedValue As Object = Me.dgv.Item(e.ColumnIndex, e.RowIndex).Value

        Select Case e.ColumnIndex
            ' Clearing the code leaves the row's Tag and other cells unchanged. Only a changed,
            ' non-empty code triggers GetProductInformation. Retyping the same code does nothing.
            Case colCode.Index
                '商品コード
                '--value check
                'コード指定がない場合
                If String.IsNullOrEmpty(changedValue) = True Then
                    Me.dgv.Item(e.ColumnIndex, e.RowIndex).Value = ""
                Else
                    If prevValue.Equals(changedValue) = False Then
                        ' 変更があった場合

                        GetProductInformation(e.RowIndex)
                    End If
                End If

            ' Amount or cost edits recompute the line price and then the totals.
            Case colAmount.Index, colCost.Index
                '数量
                '単価

                '変数定義
                Dim row As DataGridViewRow
                Dim amount As Decimal = 0
                Dim cost As Decimal = 0
                Dim price As Decimal = 0
                ' The dirty flag is captured here and restored at the end, so the reformatting
                ' writes and the recalculation below leave it as it was on entry.
                Dim is_changed As Boolean

                'データが変更される
                is_changed = IsChanged

                '対象データ行
                row = Me.dgv.Rows(e.RowIndex)

                ' Text that is not numeric counts as 0 for both amount and cost.
                If IsNumeric(row.Cells(colAmount.Index).Value) Then
                    amount = CType(row.Cells(colAmount.Index).Value, Decimal)
                End If

                If IsNumeric(row.Cells(colCost.Index).Value) Then
                    cost = CType(row.Cells(colCost.Index).Value, Decimal)

                End If

                '====================================================
                '数量を四捨五入
                '====================================================
                '数量
                amount = Math.Round(amount, MidpointRounding.AwayFromZero)
                ' Amounts are rounded half away from zero to whole units, for example 2.5 becomes
                ' 3 and -2.5 becomes -3, and written back with thousands separators.
                row.Cells(colAmount.Index).Value = amount.ToString("N0")

                '=====================================================
                '単価を四捨五入
                '=====================================================
                '単価補正
                cost = SalesConfig.AdjustPrice(cost, SalesConfig.PriceDigit)

                ' Cost is corrected by SalesConfig.AdjustPrice to PriceDigit decimals and
                ' redisplayed in PriceFormat. CalculationTotal loads SalesConfig, so these
                ' settings come from the last recalculation.
                row.Cells(colCost.Index).Value = cost.ToString(SalesConfig.PriceFormat)

                '====================================================
                '価格を四捨五入
                '====================================================
                price = cost * amount

                '価格補正
                price = SalesConfig.AdjustPrice(price, 0)

                ' Price is cost times the rounded amount, brought to whole currency units by
                ' AdjustPrice, for example amount 2.5 and cost 100 give 3 × 100 = 300 before that
                ' adjustment.
                row.Cells(colPrice.Index).Value = price.ToString("C0")

                CalculationTotal()

                'データが変更される
                IsChanged = is_changed

        End Select
    End Sub

    ''' <summary>
    ''' 合計を計算する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalculationTotal()
        ' 小計
        Dim price As Decimal = 0
        ' Sums the grid's price column into the subtotal, adds the adjustment to get the total,
        ' and takes the tax contained in the total. All four figures are written back as currency
        ' text, which SaveData later reads from the labels.
        Dim subtotal As Decimal = 0
        ' 売上調整額
        Dim pay As Decimal
        ' 合計
        Dim total As Decimal = 0
        ' 消費税額
        Dim zei As Decimal
        Dim row As DataGridViewRow
        Dim buf As Object

        '変数定義
        zei = 0
        pay = 0
        total = 0
        subtotal = 0
        price = 0

        '行列の金額を集計する
        For Each row In dgv.Rows
            ' Every row is scanned, including the blank entry row and rows with a failed lookup.
            ' Their price cells hold nothing numeric, so they add nothing.
            buf = row.Cells(colPrice.Index).Value

            If IsNumeric(buf) Then
                ' Each accepted price is converted to Long before it is added, matching the
                ' whole-unit "C0" format the price cells are written in.
                subtotal += CType(buf, Long)
            End If

        Next

        '売上日による消費税を取得
        If dttSalesDate.IsDate = True Then
            ' Tax settings are loaded for the sales date when it is a valid date, and with the
            ' default settings otherwise. For this reason dttSalesDate_Leave recalculates.
            SalesConfig.Load(CType(dttSalesDate.Text, Date))
        Else
            SalesConfig.Load()
        End If

        '売上調整額が指定されている場合
        If IsNumeric(ltbAdjust.Text) Then
            ' A non-numeric adjustment counts as 0.
            pay = CType(ltbAdjust.Text, Decimal)
        End If

        '合計を取得
        total = subtotal + pay

        '消費税を計算
        zei = total / SalesConfig.ReverseTax

        '消費税を補正
        zei = SalesConfig.AdjustTax(zei)

        '=================================
        '数値を表示
        '=================================
        '小計
        lblSubtotal.Text = subtotal.ToString("C0")

        '売上調整費
        ltbAdjust.Text = pay.ToString("C0")

        '合計
        lblTotal.Text = total.ToString("C0")

        '消費税
        lblTax.Text = zei.ToString("C0")
    End Sub

    ''' <summary>
    ''' 商品情報を読み込みデータグリッドに表示する
    ''' </summary>
    ''' <param name="index">データグリッドの行Index</param>
    ''' <remarks></remarks>
    Private Sub GetProductInformation(ByVal index As Integer)

        '変数定義
        Dim row As DataGridViewRow
        ' Looks up the code typed in one row in M_PRODUCT, among enabled products only. A hit
        ' fills the row with default amount 1 and the master price. A miss clears the row, locks
        ' it and sets Tag False, which makes CheckInputData refuse to save and makes SetDropItems
        ' remove the row.
        Dim code As String
        Dim price As Decimal

        '対象行
        row = dgv.Rows(index)

        '商品取得SQL構文定義
        Dim str_select As String = "" & vbLf & _
                                   " SELECT" & vbLf & _
                                   "   *" & vbLf & _
                                   " FROM" & vbLf & _
                                   "   M_PRODUCT" & vbLf & _
                                   " WHERE" & vbLf & _
                                   "   PRODUCT_CODE = @wh_PRODUCT_CODE" & vbLf & _
                                   "   AND ENABLED = 1" & vbLf & _
                                   " " & vbLf & _
                                   " "

        ' パラメータ配列
        Dim search_data As New Dictionary(Of String, Object)

        '商品コードが取得できた場合
        code = If(row.Cells(colCode.Index).Value, "").ToString.Trim
        ' The code is trimmed first, so " A01 " is looked up as "A01", and a Nothing cell is
        ' looked up as "".
        search_data("@wh_PRODUCT_CODE") = code

        '商品情報を検索
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)

            '商品マスターを検索
            db.ExecuteReader(str_select, search_data)

            ' Only the first matching product is read when several share the code.
            If db.Read Then
                '商品が発見できた場合

                '=============================
                '結果をデータグリッドに表示
                '=============================
                '更新行使用済み
                row.Tag = True

                ' The master price fills both cost and price, because the amount is reset to 1.
                price = CType(db("PRICE", 0), Decimal)

                '商品ID
                row.Cells(colProductId.Index).Value = db("PRODUCT_ID", -1)

                'No
                row.Cells(colNo.Index).Value = index + 1

                '商品コード
                row.Cells(colCode.Index).Value = db("PRODUCT_CODE", "")

                '商品名
                row.Cells(colName.Index).Value = db("PRODUCT_NAME", "")

                '商品かな
                row.Cells(colKana.Index).Value = db("PRODUCT_KANA", "")

                '数量
                row.Cells(colAmount.Index).Value = 1

                '単価
                row.Cells(colCost.Index).Value = price.ToString(SalesConfig.PriceFormat)

                '金額
                row.Cells(colPrice.Index).Value = price.ToString("C0")

                '上列
                row.Cells(colUp.Index).Value = ""

                '下列
                row.Cells(colDown.Index).Value = ""

                '削除列
                row.Cells(colDelete.Index).Value = ""

                ' The row becomes fully editable except the derived price column.
                row.Cells(colCode.Index).ReadOnly = False
                row.Cells(colName.Index).ReadOnly = False
                row.Cells(colAmount.Index).ReadOnly = False
                row.Cells(colCost.Index).ReadOnly = False
                row.Cells(colPrice.Index).ReadOnly = True

            Else
                '発見できなかった場合

                '=============================
                '結果をデータグリッドに表示
                '=============================
                '更新行使用済み
                row.Tag = False

                '商品ID
                row.Cells(colProductId.Index).Value = -1

                '№
                row.Cells(colNo.Index).Value = index + 1

                '商品名
                row.Cells(colName.Index).Value = ""

                '商品かな
                row.Cells(colKana.Index).Value = ""

                '数量
                row.Cells(colAmount.Index).Value = ""

                '単価
                row.Cells(colCost.Index).Value = ""

                '金額
                row.Cells(colPrice.Index).Value = ""

                '上列
                row.Cells(colUp.Index).Value = ""

                '下列
                row.Cells(colDown.Index).Value = ""

                '削除列
                row.Cells(colDelete.Index).Value = ""

                ' A missing product leaves only the code cell editable, so the user can retype it.
                ' The code itself is kept as typed.
                row.Cells(colName.Index).ReadOnly = True
                row.Cells(colAmount.Index).ReadOnly = True
                row.Cells(colCost.Index).ReadOnly = True
                row.Cells(colPrice.Index).ReadOnly = True
                row.Cells(colPrice.Index).ReadOnly = True
            End If
        End Using

        '合計を計算する
        CalculationTotal()

        '上、下、削除を設定
        row.Cells(colUp.Index).ReadOnly = False
        ' The up, down and delete buttons are enabled whether or not the lookup succeeded, so a
        ' failed row can still be moved or deleted.
        row.Cells(colDown.Index).ReadOnly = False
        row.Cells(colDelete.Index).ReadOnly = False
    End Sub

    ''' <summary>
    ''' ENTER処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>End Updateあり</remarks>
    Private Sub dgv_EnterKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.EnterKeyDown


        '行番号、列番号をチェック
        If e.RowIndex < 0 Then Exit Sub

        '商品コード
        '--value check
        'コード指定がない場合
        If e.ColumnIndex = colCode.Index AndAlso String.IsNullOrEmpty(Me.dgv.Item(e.ColumnIndex, e.RowIndex).Value) = True Then
            ' Pressing Enter on an empty code cell stores "" and opens the product search, instead
            ' of doing a lookup.
            dgv.CurrentCell.Value = ""
            '検索処理実行
            tsbSearchProduct.PerformClick()

        End If
    End Sub

    ''' <summary>
    ''' データグリッドビューのコンテント領域クリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>End Updateあり</remarks>
    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

        '行番号、列番号をチェック
        If e.RowIndex < 0 Then Exit Sub
        ' Clicks on the last row are ignored. While the add-row option is on, that row is the
        ' blank entry row, which has no product to move or delete.
        If e.RowIndex = dgv.Rows.Count - 1 Then Exit Sub

        Dim row As DataGridViewRow = Nothing

        ' Delete removes the row and renumbers the rows after it. Up and down swap the row with
        ' its neighbour and renumber the pair.
        If e.ColumnIndex = colDelete.Index Then
            '削除

            '行削除処理実行
            DeleteRow(e.RowIndex)
        ElseIf e.ColumnIndex = colUp.Index Then
            '上へ上昇

            If e.RowIndex >= 1 Then
                '1行目以外の場合
                Dim new_index As Integer = e.RowIndex - 1

                '対象行
                row = Me.dgv.Rows(e.RowIndex)

                ' Removing and reinserting the same row object keeps its cells and its Tag. Insert
                ' fires dgv_RowsAdded, but the explicit numbering below sets the two swapped rows.
                Me.dgv.Rows.Remove(row)
                Me.dgv.ClearSelection()
                Me.dgv.Rows.Insert(new_index, row)

                ' For example, clicking up on index 3 (No 4) moves it to index 2, which gets No 3,
                ' and the row pushed down to index 3 gets No 4.
                Me.dgv(Me.colNo.Index, new_index).Value = e.RowIndex
                Me.dgv(Me.colNo.Index, new_index + 1).Value = e.RowIndex + 1

                Me.dgv.Rows(new_index).Selected = True
            End If
        ElseIf e.ColumnIndex = colDown.Index Then
            '下へ降下

            If e.RowIndex >= Me.dgv.Rows.Count - 1 Then Exit Sub

            ' A row cannot move below the blank entry row. For example, clicking down on index 1
            ' moves it to index 2, and the pair is renumbered 2 and 3.
            If dgv.Rows(e.RowIndex + 1).IsNewRow = False Then
                Dim new_index As Integer = e.RowIndex + 1

                '対象行
                row = Me.dgv.Rows(e.RowIndex)

                Me.dgv.Rows.Remove(row)
                Me.dgv.ClearSelection()
                Me.dgv.Rows.Insert(new_index, row)

                Me.dgv(Me.colNo.Index, new_index - 1).Value = e.RowIndex + 1
                Me.dgv(Me.colNo.Index, new_index).Value = e.RowIndex + 2

                Me.dgv.Rows(new_index).Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' データグリッドビューから行を一行削除する
    ''' </summary>
    ''' <param name="index"></param>
    ''' <remarks></remarks>
    Private Sub DeleteRow(ByVal index As Integer)
        ' 変数定義
        Dim row As DataGridViewRow = Nothing

        '削除行を検索
        row = Me.dgv.Rows(index)

        '削除処理実行
        Me.dgv.Rows.Remove(row)

        ' The removed row is disposed, because nothing else refers to it after removal.
        row.Dispose()
        row = Nothing

        '指定行〜最終有効行まで№を書き換え
        For i As Integer = index To Me.dgv.Rows.Count - 1
            ' Renumbers from the deleted position to the end, blank row included, for example
            ' deleting index 1 of four rows gives Nos 1, 2, 3.
            Me.dgv(Me.colNo.Index, i).Value = i + 1
        Next

        ' データ変更された
        Me.CalculationTotal()
    End Sub

    ''' <summary>
    ''' データグリッドビューへのドロップ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgv.DragDrop
        ' Dropped product rows go through the same SetDropItems path as rows added from the search
        ' dialog.
        SetDropItems(ComFunction.ProductsDataGridView_DragDrop(e))
    End Sub

#End Region

#Region "ボタンイベント"

    ' 商品マスターボタンイベント
    Private Sub btnProductMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProductMaster.Click
        ' The product master is edited in a modal dialog. Afterwards every grid row is looked up
        ' again, because codes, names or prices may have changed.
        Using win As New FormMasterProduct
            win.ShowDialog(Me)
        End Using

        ' 再表示
        For Each row As DataGridViewRow In Me.dgv.Rows
            ' The blank entry row has no code and is not looked up.
            If row.IsNewRow Then Continue For
            ' Every row is looked up again. A row whose product is still there keeps the amount,
            ' cost and price entered; a product now missing or disabled leaves its row with Tag False.
            Dim found As Boolean = row.Tag = True
            ' GetProductInformation resets amount, cost and price to the master defaults, so the
            ' entered values are saved before the call.
            Dim amount As Object = row.Cells(colAmount.Index).Value
            Dim cost As Object = row.Cells(colCost.Index).Value
            Dim price As Object = row.Cells(colPrice.Index).Value
            Me.GetProductInformation(row.Index)
            ' A row that was unresolved before but resolves now keeps the master defaults, amount
            ' 1 at the master price.
            If found AndAlso row.Tag = True Then
                row.Cells(colAmount.Index).Value = amount
                row.Cells(colCost.Index).Value = cost
                row.Cells(colPrice.Index).Value = price
            End If
        Next
        ' GetProductInformation totals each row before the restore, so one final recalculation
        ' reflects the restored prices.
        CalculationTotal()
    End Sub

    ' 検索ボタンイベント
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchProduct.Click
        ' 既に検索中なら後続処理は行わない
        If dlgProductSearch IsNot Nothing Then
            ' The search dialog is modeless, and dlgProductSearch holds the one open instance. A
            ' second click while it is open does nothing.
            Exit Sub
        End If

        ' 商品検索ダイアログ生成
        dlgProductSearch = New DialogSearchProduct

        ' 商品検索ダイアログ側のイベントハンドラ登録
        AddHandler dlgProductSearch.FormClosed, AddressOf DialogProductSearch_FormClosed
        ' FormClosed releases the dialog. Its add button appends the rows selected in it to this
        ' grid while it stays open.
        AddHandler dlgProductSearch.AddButton.Click, AddressOf DialogProductSearch_AddButton_Click

        ' 商品検索ダイアログ表示
        dlgProductSearch.Show(Me)
    End Sub

    ' 一覧クリアボタンイベント
    Private Sub btnClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClear.Click

        ' Clearing asks for confirmation first. Answering No leaves the list untouched.
        Dim msg As String = "商品の一覧をクリアーします。" & vbLf & vbLf & _
                            "よろしいですか？"

        ' 確認ダイアログ
        ' 「はい」を選択した場合
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' 全行を削除
        Me.dgv.Rows.Clear()
        ' After Clear, switching the add-row option off and on recreates the blank entry row
        ' through dgv_RowsAdded. The totals are not recalculated here.
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToAddRows = True
    End Sub

    ' 商品検索ダイアログのFormCloseイベント
    Private Sub DialogProductSearch_FormClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '検索中でなければ後続処理は行わない
        If dlgProductSearch Is Nothing Then
            ' The handlers are removed before Dispose, and the field is set back to Nothing, so
            ' btnSearch_Click can open a new dialog.
            Exit Sub
        End If

        'イベントハンドラ削除
        RemoveHandler dlgProductSearch.FormClosed, AddressOf DialogProductSearch_FormClosed
        RemoveHandler dlgProductSearch.AddButton.Click, AddressOf DialogProductSearch_AddButton_Click

        'ダイアログのRelease処理
        dlgProductSearch.Dispose()
        dlgProductSearch = Nothing
    End Sub

    ' 商品検索ダイアログのAddボタンクリックイベント
    Private Sub DialogProductSearch_AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'ダイアログがNothingの場合
        If dlgProductSearch Is Nothing Then
            Exit Sub
        End If
        ' The rows selected in the dialog are passed unchanged to SetDropItems, which reads
        ' product data from fixed column positions of that grid.
        SetDropItems(dlgProductSearch.SelectedRows)
    End Sub

    ''' <summary>
    ''' 顧客ボタン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSelectCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectCustomer.Click
        ' The button's caption holds its state. With the select caption it opens the customer
        ' picker, and with the clear caption it unlinks the customer.
        If btnSelectCustomer.Text = "顧客選択" Then
            '顧客選択
            Using dlg As New DialogSelectCustomer With {.MultiSelect = False}
                ' Cancelling the picker changes nothing and skips the contact list refresh.
                If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

                Me.CustomerId = dlg.SelectedCustomerData.CustomerId

                ' An ID of zero or below from the picker is stored, but the name and the caption
                ' stay as they were.
                If 0 < Me.CustomerId Then
                    '顧客が選択済み
                    txtCustomerName.Text = dlg.SelectedCustomerData.CustomerName
                    txtCustomerName.ReadOnly = True
                    btnSelectCustomer.Text = "クリア"
                End If
            End Using
        Else
            ' Unlinking sets CustomerId to -1, which SaveData treats as having no customer and
            ' asks about.
            Me.CustomerId = -1
            txtCustomerName.Text = ""
            txtCustomerName.ReadOnly = False
            btnSelectCustomer.Text = "顧客選択"
        End If

        ' The customer-contact list is rebuilt for the new CustomerId, which may be -1.
        Call InitOfficialComboBox(cmbOfficial, Me.CustomerId, "")
    End Sub

#Region "戻るボタンイベント"

    ''' <summary>
    ''' 戻るボタンをクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        ' Closing with Cancel tells the caller nothing was saved.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "保存／削除ボタンイベント"

    ''' <summary>
    ''' 保存ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                    Handles tsbDelete.Click, tsbSave.Click

        ' Without write permission nothing is committed or saved.
        If CheckWritePermission(True) = False Then
            Exit Sub
        End If

        '編集中データをデータグリッドにコミット
        dgv.EndEdit()

        ' 他のコントロールにフォーカスを移動させ、入力中のデータを確定
        Me.dttSalesDate.Focus()
        ' Moving focus through two other controls makes the control being edited lose focus, so
        ' Leave handlers such as cmbHour_Leave and ltbAdjust_Leave normalise their values before
        ' they are saved.
        Me.txtCustomerName.Focus()

        Select Case ThisEditMode
            Case EditMode.Insert, EditMode.Update
                If SaveData() = False Then
                    Exit Sub
                End If

            ' Delete mode writes nothing from the form and only removes the stored record.
            Case EditMode.Delete
                If DeleteData() = False Then
                    Exit Sub
                End If
        End Select

        ' 保存後はDirtyをOFF
        IsChanged = False

        ' OK tells the caller that the record was saved or deleted.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

#Region "データベース連携処理"

    ''' <summary>
    ''' データベースへ保存する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SaveData() As Boolean

        'データチェックメソッド実行
        If CheckInputData() = False Then Return False

        ' パラメータ配列
        Dim header_data As New Dictionary(Of String, Object)
        ' header_data holds column values and detail_data the SALES_ID key, which the header
        ' update and the detail delete share.
        Dim detail_data As New Dictionary(Of String, Object)

        ' 顧客IDが選択されていない場合、新たに顧客の作成を確認する
        If Me.CustomerId < 0 Then

            ' Runs only when no customer is linked. The user chooses to create a customer from the
            ' typed name, save with the name only, or link an existing customer.
            Dim ans As DialogConfirmMakeCustomer.Result = DialogConfirmMakeCustomer.Result.Save

            ' 新たに作成する顧客ダイアログを表示
            Using dlg As New DialogConfirmMakeCustomer
                If dlg.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
                    Return False
                End If

                ans = dlg.SelectedResult
            End Using

            Select Case ans
                ' After a successful create, the new customer's ID and name replace the typed
                ' name.
                Case DialogConfirmMakeCustomer.Result.MakeCustomer
                    Using dlg As New DialogInsertCustomerFromSales(Me.txtCustomerName.Text)
                        If dlg.ShowDialog(Me) <> DialogResult.OK Then
                            Return False
                        End If

                        ' ダイアログから顧客名、顧客IDを取得
                        Me.CustomerId = dlg.NewCustomerId
                        Me.txtCustomerName.Text = dlg.CustomerName
                    End Using

                Case DialogConfirmMakeCustomer.Result.Save
                    ' そのまま保存 何もしない
                Case DialogConfirmMakeCustomer.Result.Connect
                    ' 既存の顧客に紐付け
                    Me.btnSelectCustomer.PerformClick()

                    ' Linking opens the customer picker and stops the save, so the user presses
                    ' save again once a customer is chosen.
                    Return False
            End Select
        End If

        ' イベント処理解除
        Me.CalculationTotal()
        ' Recalculates so the labels read below are current, and removes the blank entry row, so
        ' it is neither counted in DETAIL_CNT nor written by InsertDetailRows.
        Me.dgv.AllowUserToAddRows = False

        ' DBアクセス
        Using db As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ' 売上ID
            Dim lastId As Long = -1
            ' 日付取得
            Dim dt As String

            ' 挿入処理
            If ThisEditMode = EditMode.Insert Then
                '売上ID取得
                lastId = CType(db.ExecuteScalar("SALES_ID", "T_SALES", "", "SALES_ID DESC", 0), Long)
                ' The new ID is the largest SALES_ID plus one, for example 41 gives 42. An empty
                ' table yields the scalar default 0, so the first ID is 1.
                lastId += 1
                Me.SalesId = lastId

                ' A new sale first inserts a header holding only its ID and creation time. The
                ' update below then writes every other column, so insert and update share one
                ' path.
                header_data.Clear()

                ' ヘッダー用パラメータ設定
                '売上ID
                header_data("SALES_ID") = Me.SalesId

                ' 更新日時
                header_data("LST_ADD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")

                ' ヘッダー情報挿入
                db.InsertData("T_SALES", header_data, True, False)
            End If

            ' 条件パラメータ設定
            detail_data("SALES_ID") = Me.SalesId

            ' データ用パラメータ設定
            ' 顧客ID
            ' 客先名
            ' 日時
            ' 小計
            ' 消費税額
            ' 売上調整額
            ' 合計
            ' 明細数
            ' 官公庁担当名
            ' 社内担当ID
            ' 備考
            dt = String.Format("{0:yyyy/MM/dd} {1}:{2}:00", CType(Me.dttSalesDate.Text, Date), Me.cmbHour.Text, Me.cmbMinute.Text)

            ' The header columns are rebuilt from the form. The time part is written unpadded, for
            ' example hour "9" and minute "5" give "9:5:00".
            header_data.Clear()

            header_data("CUSTOMER_ID") = Me.CustomerId
            ' Without a linked customer the typed name is stored. Otherwise the name is read from
            ' M_CUSTOMER inside the same transaction.
            header_data("CUSTOMER_NAME") = If(Me.CustomerId < 0, Me.txtCustomerName.Text, GetCustomerName(db))
            header_data("SALES_DATE") = dt
            ' The subtotal, tax, adjustment and total are parsed back from the currency text
            ' CalculationTotal wrote, not recomputed.
            header_data("SUBTOTAL") = CType(Me.lblSubtotal.Text, Decimal)
            header_data("TAX") = CType(Me.lblTax.Text, Decimal)
            header_data("ADJUST") = CType(Me.ltbAdjust.Text, Decimal)
            header_data("TOTAL") = CType(Me.lblTotal.Text, Decimal)
            ' The blank row was removed above, so this count is the number of product lines.
            header_data("DETAIL_CNT") = Me.dgv.Rows.Count()
            header_data("CUSTOMER_TANTOU_NAME") = Me.cmbOfficial.Text
            header_data("TANTOU_ID") = Me.cmbTantou.SelectedValue
            header_data("MEMO") = Me.txtMemo.Text
            ' 更新日時
            header_data("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")

            ' ヘッダー情報更新
            db.UpdateData("T_SALES", header_data, detail_data, True, False)

            ' 明細の削除 > 登録
            db.DeleteData("T_SALES_DETAIL", detail_data, True, False)

            ' 明細の登録
            InsertDetailRows(db)

            ' コミット
            db.Commit()
        End Using

        ' 保存完了報告とダイアログ終了
        System.Media.SystemSounds.Asterisk.Play()

        ' The details are removed and reinserted in the same transaction as the header, and Commit
        ' runs only after every insert.
        Return True
    End Function

    ''' <summary>
    ''' 会社名を取得する
    ''' </summary>
    ''' <param name="ma">データベース参照オブジェクト</param>
    ''' <returns>会社名</returns>
    ''' <remarks></remarks>
    Private Function GetCustomerName(ByVal ma As MDBAssist) As String
        ' Uses the form's CustomerId as the parameter, so it must be set before this is called.
        Dim str_select_customer As String = "SELECT CUSTOMER_NAME FROM M_CUSTOMER WHERE CUSTOMER_ID = @wh_ID"
        Dim param As New Dictionary(Of String, Object)

        param("@wh_ID") = Me.CustomerId
        Return CType(ma.ExecuteScalar(str_select_customer, param, ""), String)
    End Function

    ''' <summary>
    ''' データグリッドの内容を登録
    ''' </summary>
    ''' <param name="ma">データベース参照オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub InsertDetailRows(ByVal ma As MDBAssist)
        '明細登録用パラメータ
        Dim param As New Dictionary(Of String, Object)

        ' Each grid row becomes one T_SALES_DETAIL record. The blank entry row is already removed
        ' by SaveData.
        For Each row As DataGridViewRow In Me.dgv.Rows
            param.Clear()

            ' 明細用パラメータ設定
            ' 売上ID
            ' 行No
            ' 商品ID
            ' 商品名
            ' 商品かな
            ' 数量
            ' 単価
            ' 金額
            param("SALES_ID") = Me.SalesId
            ' The zero-based grid index is stored as the line number, and GetSalesData orders by
            ' it.
            param("PRODUCT_NO") = row.Index
            param("PRODUCT_ID") = row.Cells(Me.colProductId.Index).Value
            param("PRODUCT_NAME") = row.Cells(Me.colName.Index).Value
            param("PRODUCT_KANA") = row.Cells(Me.colKana.Index).Value
            param("AMOUNT") = row.Cells(Me.colAmount.Index).Value
            param("COST") = row.Cells(Me.colCost.Index).Value
            param("PRICE") = row.Cells(Me.colPrice.Index).Value

            ' Cell values go in as shown, for example amount as "1,000" text and price as currency
            ' text.
            ma.InsertData("T_SALES_DETAIL", param, True, False)
        Next
    End Sub

    ''' <summary>
    ''' データベースにDelete情報を更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Function DeleteData() As Boolean
        'データベース書き込みを許可されていない場合
        If DataBase.CheckWritePermission(True) = False Then Return False

        ' 確認ダイアログ
        Dim msg As String = "現在表示中のデータを削除します。" & vbLf & vbLf & _
                            "よろしいですか？"

        ' 「はい」を選択した場合
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then
            ' Nothing is deleted unless the user answers Yes.
            Return False
        End If

        ' パラメータ配列
        Dim search_data As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
        search_data("SALES_ID") = SalesId

        ' オープン
        Using db As MDBAssist = New MDBAssist(MDBAssist.OpenMode.Transaction)
            ' 削除
            db.DeleteData("T_SALES", search_data, True, False)
            ' The header and its details are deleted in one transaction, so either both go or
            ' neither does.
            db.DeleteData("T_SALES_DETAIL", search_data, True, False)

            ' コミット
            db.Commit()
        End Using

        ' 完了

        ' 終了報告とダイアログ終了
        System.Media.SystemSounds.Asterisk.Play()
        Return True
    End Function

#End Region

    ''' <summary>
    ''' データの整合性をチェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function CheckInputData() As Boolean

        ' Checks that the sales date is valid and that every product row resolved. The first
        ' failing field or row gets focus and a message.
        Dim message As String = ""

        If dttSalesDate.IsDate = False Then
            '売上日未入力
            dttSalesDate.Focus()

            message = "売上日が設定されていません。"
            MsgBox(message, MsgBoxStyle.Information, Me.Text)

            Return False
        End If

        ' The blank entry row is skipped. Any other row fails on Tag False, meaning its lookup
        ' failed, or on an empty code.
        For Each row As DataGridViewRow In dgv.Rows
            If row.IsNewRow Then Continue For

            If row.Tag = False OrElse String.IsNullOrEmpty(row.Cells(colCode.Index).Value) = True Then
                row.Selected = True
                dgv.CurrentCell = row.Cells(colCode.Index)
                message = "商品コードが正しく入力されていない行があります。"
                MsgBox(message, MsgBoxStyle.Information, Me.Text)
                ' Opens the offending code cell for editing, so the user can correct it at once.
                dgv.BeginEdit(True)
                Return False
            End If
        Next

        ' Validation covers only the date and the product rows. Customer handling happens
        ' afterwards in SaveData.
        Return True
    End Function

    ''' <summary>
    ''' データグリッドビューにデータをセット
    ''' </summary>
    ''' <param name="rows">データをとってくる</param>
    ''' <remarks></remarks>
    Private Sub SetDropItems(ByVal rows As DataGridViewSelectedRowCollection)
        ' The source rows are sorted by index, so they are appended in the order they appear in
        ' the source grid, whatever the order they were selected in.
        Dim sorted = From row As DataGridViewRow In rows
                     Order By row.Index

        '一時保存用行
        Dim temp_row As DataGridViewRow

        '既存の商品をチェック
        dgv.AllowUserToAddRows = False

        ' Runs with the blank row removed and walks backward, so RemoveAt does not shift rows not
        ' yet visited. Rows whose Tag is False or Nothing are dropped, which removes rows whose
        ' lookup failed.
        For i As Integer = dgv.Rows.Count - 1 To 0 Step -1

            If CType(dgv.Rows(i).Tag, Boolean) = False Then
                dgv.Rows.RemoveAt(i)
            End If
        Next

        ' Builds eleven values in the grid's column order: ID, No, code, name, kana, amount, cost,
        ' price, up, down, delete. The product data comes from source columns 0, 2, 3, 4 and 6.
        Dim data = New List(Of Object)

        '選択された行をView表に追加
        For Each check As DataGridViewRow In sorted

            data.Clear()

            '商品ID
            data.Add(check.Cells(0).Value)

            '№
            data.Add(dgv.Rows.Count + 1)

            '商品コード
            data.Add(check.Cells(2).Value)

            '商品名
            data.Add(check.Cells(3).Value)

            '商品かな
            data.Add(check.Cells(4).Value)

            '数量
            data.Add(1)

            '単価
            data.Add(CType(check.Cells(6).Value, Decimal).ToString(SalesConfig.PriceFormat))

            '金額
            data.Add(CType(check.Cells(6).Value, Decimal).ToString("C0"))

            '上
            data.Add("")

            '下
            data.Add("")

            '削除列
            data.Add("")

            ' Each added row passes through dgv_RowsAdded, which sets its Tag to True, marking it
            ' as resolved.
            Dim add_row_index As Integer = dgv.Rows.Add(data.ToArray)

            temp_row = dgv.Rows(add_row_index)

            temp_row.Cells(colCode.Index).ReadOnly = False
            temp_row.Cells(colName.Index).ReadOnly = False
            temp_row.Cells(colAmount.Index).ReadOnly = False
            temp_row.Cells(colCost.Index).ReadOnly = False
            temp_row.Cells(colPrice.Index).ReadOnly = True

            temp_row.Cells(colUp.Index).ReadOnly = False
            temp_row.Cells(colDown.Index).ReadOnly = False
            temp_row.Cells(colDelete.Index).ReadOnly = False

        Next

        ' Turning the add-row option back on recreates the blank entry row after the new rows.
        dgv.AllowUserToAddRows = True

        'エラーデータはいれない

        ' 価格計算
        Me.CalculationTotal()
    End Sub

#End Region

    ''' <summary>
    ''' ヘッダーラベル用描画処理
    ''' </summary>
    ''' <param name="lbl"></param>
    ''' <remarks></remarks>
    Private Sub DrawHeaderLabel(ByVal lbl As Label)
        ' Paints a vertical gradient, white at the top to light gray at the bottom, into a bitmap
        ' the size of the label and shows it as the label's image.
        Dim bmp As New Bitmap(lbl.Width, lbl.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            Using lg As New LinearGradientBrush(g.VisibleClipBounds, Color.White, Color.LightGray, LinearGradientMode.Vertical)
                g.FillRectangle(lg, g.VisibleClipBounds)
            End Using
        End Using
        ' The bitmap was created at the label's current size, so a label resized later keeps the
        ' old image size.
        lbl.Image = bmp
    End Sub

#Region "時間の妥当性"

    ''' <summary>
    ''' 時間の妥当性確認処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbHour_Leave(sender As System.Object, e As System.EventArgs) _
                                                    Handles cmbMinute.Leave, cmbHour.Leave
        ' Normalises the hour to 0–23 and the minute to 0–59 when either combo loses focus.
        Dim point As Integer

        ' Clamping to -1..24 before CInt keeps huge inputs from overflowing, for example "1e9"
        ' becomes 24 and then 0.
        If sender Is cmbHour Then
            ' 時間の場合
            With Me.cmbHour
                ' 数字でなければ0とする
                If Not IsNumeric(.Text) Then
                    ' Clamped values are rounded by CInt, for example "23.6" rounds to 24, which
                    ' is out of range and becomes 0, and "-3" clamps to -1 and becomes 0.
                    .Text = CStr(0)
                Else
                    ' 0 以上 24 未満でないならば 0 とする
                    point = CInt(Math.Max(-1, Math.Min(24, CDbl(.Text))))

                    ' Out-of-range hours (outside 0–23) and minutes (outside 0–59) fall back to 0,
                    ' as does non-numeric text, and a fraction is rounded ("9.30" becomes 9), so the
                    ' save string always forms a valid time.
                    If point < 0 OrElse 24 <= point Then
                        .Text = CStr(0)
                    Else
                        .Text = CStr(point)
                    End If
                End If
            End With
        ElseIf sender Is cmbMinute Then
            ' 分の場合
            With Me.cmbMinute
                ' 数字でなければ0とする
                If Not IsNumeric(.Text) Then
                    .Text = CStr(0)
                Else
                    ' 0 以上 60 未満でないならば 0 とする
                    point = CInt(Math.Max(-1, Math.Min(60, CDbl(.Text))))

                    ' Minutes follow the same rule with 60, for example "59.7" rounds to 60 and
                    ' becomes 0.
                    If point < 0 OrElse 60 <= point Then
                        .Text = CStr(0)
                    Else
                        .Text = CStr(point)
                    End If
                End If
            End With
        End If

    End Sub

#End Region

    ''' <summary>
    ''' 売上日時のフォーカス離脱処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dttSalesDate_Leave(sender As System.Object, e As System.EventArgs) Handles dttSalesDate.Leave
        ' Leaving the date reloads the tax settings for the new date through CalculationTotal.
        Call CalculationTotal()
    End Sub

#Region "保存割り込み通知処理"

    ''' <summary>
    ''' 保存割り込み処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>End Updateなし</remarks>
    Private Sub FormEditSales_NeedToSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        ' A NeedToSave request from the form runs the same path as the save button, including
        ' validation and the mode branch.
        Me.tsbSave.PerformClick()
    End Sub

#End Region

#End Region

End Class
End Namespace
