''' <summary>
''' 売上集計タブの共通部分：期間内の売上を項目（日・商品・顧客・売上入力）ごとにまとめ、
''' 件数・数量・金額と合計を表示する。項目の読み方は継承先が決める。
''' </summary>
Public MustInherit Class ucAnalyzeBase

    ''' <summary>
    ''' 初期処理中フラグ（Initialize が済むまでは集計しない）
    ''' </summary>
    Public Property Initializing As Boolean = False

    ''' <summary>
    ''' 集計項目名（一覧の項目欄の見出し）
    ''' </summary>
    Public Property PropertyName As String
        Get
            ' The item name lives in the column header, so a subclass constructor setting
            ' PropertyName labels the column.
            Return colName.HeaderText
        End Get
        Set(ByVal value As String)
            colName.HeaderText = value
        End Set
    End Property

    ''' <summary>
    ''' 期間内の売上を読むSQL（@wh_SDATE／@wh_EDATE で期間を受け、SALES_ID・QUANTITY・AMOUNT と項目の列を返す）
    ''' </summary>
    Protected MustOverride ReadOnly Property Sql As String

    ''' <summary>行をまとめるキー（並び順も兼ねる）</summary>
    Protected MustOverride Function GetKey(ByVal ma As Dsr.DB.MDBAssist) As String

    ''' <summary>一覧に出す項目名</summary>
    Protected MustOverride Function GetName(ByVal ma As Dsr.DB.MDBAssist) As String

    ''' <summary>True ならキー順、False なら金額の多い順に並べる</summary>
    Protected Overridable ReadOnly Property SortByKey As Boolean
        Get
            ' The default ordering is largest amount first.
            Return False
        End Get
    End Property

    ''' <summary>項目ごとの集計値</summary>
    Private Class Total
        Public Name As String
        Public Key As String
        ''' <summary>
        ''' A set, so a sale that supplies several rows under one item counts once in that item's
        ''' count.
        ''' </summary>
        Public SalesIds As New HashSet(Of Long)
        Public Quantity As Decimal
        Public Amount As Decimal
    End Class

    ''' <summary>
    ''' 初期化：期間を今月に設定する
    ''' </summary>
    Public Sub Initialize()
        ' First day of the current month.
        Dim first As New Date(Now.Year, Now.Month, 1)
        dttStart.Text = first.ToString(dttStart.MaskedFormat)
        ' Last day of the month is the first of the next month minus one day, e.g. February 2024
        ' ends 2024/02/29.
        dttEnd.Text = first.AddMonths(1).AddDays(-1).ToString(dttEnd.MaskedFormat)
        dgv.Rows.Clear()
        ' Clears the flag so Start runs from now on.
        Initializing = False
    End Sub

    ''' <summary>
    ''' 集計開始
    ''' </summary>
    Public Sub Start()
        ' Calls made while Initializing is True do nothing.
        If Initializing Then Exit Sub

        ' 期間が日付でなければその側は制限なし
        Dim sdate As Date = If(dttStart.IsDate, CDate(dttStart.Text), Utility.MySetting.MinDate)
        ' An end that is not a date becomes Date.MaxValue, which is sent as 9999/12/31 23:59:59.
        Dim edate As Date = If(dttEnd.IsDate, CDate(dttEnd.Text), Date.MaxValue)
        Dim param As New Dictionary(Of String, Object)
        ' The bounds go in as text from the start of the first day to the last second of the end
        ' day, so both days are included.
        param("@wh_SDATE") = sdate.ToString("yyyy/MM/dd 00:00:00")
        param("@wh_EDATE") = edate.ToString("yyyy/MM/dd 23:59:59")

        Dim totals As New Dictionary(Of String, Total)
        Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(Sql, param)
            Do While ma.Read
                Dim key As String = GetKey(ma)
                ' The display name comes from the first row seen for each key. Later rows with the
                ' same key do not change it.
                If Not totals.ContainsKey(key) Then totals(key) = New Total With {.Key = key, .Name = GetName(ma)}
                With totals(key)
                    .SalesIds.Add(CLng(ma("SALES_ID", -1)))
                    .Quantity += CDec(ma("QUANTITY", 0))
                    .Amount += CDec(ma("AMOUNT", 0))
                End With
            Loop
        End Using

        Dim list As IEnumerable(Of Total) = totals.Values
        If SortByKey Then
            ' Ordinal order on the key text. For yyyyMMdd keys this is date order.
            list = list.OrderBy(Function(t) t.Key, StringComparer.Ordinal)
        Else
            ' Equal amounts fall back to name order, so rows keep a stable order.
            list = list.OrderByDescending(Function(t) t.Amount).ThenBy(Function(t) t.Name)
        End If

        dgv.Rows.Clear()
        Dim allIds As New HashSet(Of Long)
        Dim sumQuantity As Decimal = 0
        Dim sumAmount As Decimal = 0
        For Each t As Total In list
            ' C0 shows the amount in the current culture's currency format with no decimals.
            dgv.Rows.Add(t.Name, t.SalesIds.Count.ToString("N0"), t.Quantity.ToString("N0"), t.Amount.ToString("C0"))
            ' For example, sale 5 containing products A and B counts 1 under A and 1 under B, but
            ' once in allIds.
            allIds.UnionWith(t.SalesIds)
            sumQuantity += t.Quantity
            sumAmount += t.Amount
        Next
        ' 最終行に合計（件数は売上の件数：複数の商品を含む売上も一件）
        Dim index As Integer = dgv.Rows.Add("合計", allIds.Count.ToString("N0"), sumQuantity.ToString("N0"), sumAmount.ToString("C0"))
        ' Bold marks the total row.
        dgv.Rows(index).DefaultCellStyle.Font = New Font(dgv.Font, FontStyle.Bold)
        ' Clears any selection after rebuilding, so no row starts highlighted.
        dgv.ClearSelection()
    End Sub

    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStart.Click
        Start()
    End Sub

End Class
