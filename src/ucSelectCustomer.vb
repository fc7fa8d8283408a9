Imports TelreLin.Utility

''' <summary>
''' 顧客の選択：キーワード（顧客番号・顧客名・カナ・略称・電話番号）で検索した顧客の一覧から選ぶ
''' </summary>
Public Class ucSelectCustomer

    ''' <summary>選択している顧客が変わった（一覧を作り直した・消した時も）</summary>
    Public Event SelectionCustomerChanged As EventHandler
    ''' <summary>一覧の顧客をダブルクリックした</summary>
    Public Event CustomerDoubleClicked As EventHandler

    ''' <summary>
    ''' The list bound to dgv. Each listing replaces it rather than changing it in place.
    ''' </summary>
    Private customers As New List(Of CustomerData)
    ''' <summary>一覧を作り直している間は、選択の変化を最後に一度だけ知らせる</summary>
    Private listing As Boolean = False

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        dgv.AutoGenerateColumns = False
    End Sub

    ''' <summary>一覧で複数の顧客を選べるか</summary>
    Public Property MultiSelect As Boolean
        Get
            Return dgv.MultiSelect
        End Get
        Set(ByVal value As Boolean)
            dgv.MultiSelect = value
        End Set
    End Property

    ''' <summary>選択している顧客（選択がなければ CustomerId が -1 の空の顧客）</summary>
    Public ReadOnly Property SelectionCustomerData As CustomerData
        Get
            ' An empty CustomerData is returned when no row is selected.
            If dgv.SelectedRows.Count = 0 Then Return New CustomerData()
            ' Only SelectedRows(0) is returned, even with MultiSelect. The cast holds because
            ' DataSource is always a List(Of CustomerData).
            Return CType(dgv.SelectedRows(0).DataBoundItem, CustomerData)
        End Get
    End Property

    ''' <summary>
    ''' 条件に合う顧客を一覧にして、先頭の顧客を選ぶ
    ''' </summary>
    ''' <param name="where">M_CUSTOMER を MC とした条件（例 "MC.CUSTOMER_ID = 10"）、空なら全件</param>
    Public Sub GetCustomerList(ByVal where As String)
        ' The where text is put into the SQL as given; no parameters go with it.
        GetCustomerList(where, Nothing)
    End Sub

    Private Sub GetCustomerList(ByVal where As String, ByVal params As Dictionary(Of String, Object))
        Try
            ' listing is set before rebinding and selecting, so the SelectionChanged events these
            ' cause are not passed on one by one.
            Cursor = Cursors.WaitCursor
            listing = True
            customers = CustomerData.GetCustomers(where, params, Ini.Customer.RowsLimit)
            dgv.DataSource = customers
            dgv.ClearSelection()
            If 0 < dgv.Rows.Count Then
                ' The current cell is moved to the first row's name column, then that row is
                ' selected.
                dgv.CurrentCell = dgv.Rows(0).Cells(colCustomerName.Index)
                dgv.Rows(0).Selected = True
            End If
            Format.SetLabelCount(lblCount, dgv.Rows.Count)
        Finally
            listing = False
            Cursor = Cursors.Default
        End Try
        RaiseEvent SelectionCustomerChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>キーワードと一覧を消す</summary>
    Public Sub Clear()
        txtKeyword.Text = ""
        ' Suppresses the selection events that rebinding causes; one event follows at the end.
        listing = True
        customers = New List(Of CustomerData)
        dgv.DataSource = customers
        listing = False
        Format.SetLabelCount(lblCount, 0)
        RaiseEvent SelectionCustomerChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>キーワードで検索する（空なら全件）</summary>
    Private Sub Search()
        Dim keyword As String = txtKeyword.Text.Trim()
        ' An empty keyword lists all customers.
        If keyword = "" Then
            GetCustomerList("", Nothing)
            Exit Sub
        End If
        Dim params As New Dictionary(Of String, Object)
        ' The customer code must match exactly, while the other columns match anywhere, e.g. "03"
        ' finds any phone number containing 03. The keyword travels as a parameter, not as SQL
        ' text.
        params("@wh_CODE") = keyword
        params("@wh_KEYWORD") = "%" & keyword & "%"
        ' The OR group is wrapped in parentheses so it stays one condition.
        GetCustomerList("(MC.CUSTOMER_CODE = @wh_CODE OR MC.CUSTOMER_NAME LIKE @wh_KEYWORD OR MC.CUSTOMER_KANA LIKE @wh_KEYWORD" &
                        " OR MC.CUSTOMER_RYAKU2 LIKE @wh_KEYWORD OR MC.TEL1 LIKE @wh_KEYWORD OR MC.TEL2 LIKE @wh_KEYWORD" &
                        " OR MC.TEL3 LIKE @wh_KEYWORD)", params)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub txtKeyword_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtKeyword.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Stops the Enter key from going on to the text box.
        e.SuppressKeyPress = True
        Search()
    End Sub

    Private Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.SelectionChanged
        ' Events during a rebuild are dropped; GetCustomerList and Clear raise one afterwards.
        If listing Then Exit Sub
        RaiseEvent SelectionCustomerChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' RowIndex is -1 for the header row, which is ignored.
        If e.RowIndex < 0 Then Exit Sub
        RaiseEvent CustomerDoubleClicked(Me, EventArgs.Empty)
    End Sub

End Class
