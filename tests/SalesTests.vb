Imports System.Reflection
Imports Dsr.DB
Imports TelreLin
Imports TelreLin.CustomerManager
Imports TelreLin.Tests.FormRunner

''' <summary>
''' Sales (購買): the list of the main window's 購買 button with its search, lines, totals, analysis tabs,
''' CSV and print; the sale editor (lines by code and through the product search, the row buttons, the
''' checks, the tax of the sale's date); edit and delete through the list.
''' </summary>
Public Class SalesTests

    ''' <summary>The first and second day of this month, which the analysis tabs show at first.</summary>
    Private ReadOnly day1 As Date = New Date(Now.Year, Now.Month, 1)
    Private ReadOnly day2 As Date = day1.AddDays(1)

    ''' <summary>
    ''' Products A001 りんご ¥150, A002 みかん ¥1,200, B001 ぶどう ¥980; customer 1 顧客A; staff 5 佐藤. Sale 1
    ''' (day 1, no customer 山田商店, the admin): りんご ×2, みかん ×1 = ¥1,500. Sale 2 (day 2, 顧客A, 佐藤):
    ''' ぶどう ×1 = ¥980, adjusted by −¥80 to ¥900.
    ''' </summary>
    Public Sub New()
        TestDataBase.Create("sales")
        User.Current = New User()
        TestDataBase.Insert("M_PRODUCT", "PRODUCT_ID", 1, "PRODUCT_CODE", "A001", "PRODUCT_NAME", "りんご", "PRICE", 150, "ENABLED", 1)
        TestDataBase.Insert("M_PRODUCT", "PRODUCT_ID", 2, "PRODUCT_CODE", "A002", "PRODUCT_NAME", "みかん", "PRICE", 1200, "ENABLED", 1)
        TestDataBase.Insert("M_PRODUCT", "PRODUCT_ID", 3, "PRODUCT_CODE", "B001", "PRODUCT_NAME", "ぶどう", "PRICE", 980, "ENABLED", 1)
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 1, "CUSTOMER_NAME", "顧客A")
        TestDataBase.Insert("M_TANTOU", "TANTOU_ID", 5, "TANTOU_NAME", "佐藤", "LOGIN_ID", "sato", "ENABLED", 1)
        TestDataBase.Insert("T_SALES", "SALES_ID", 1, "CUSTOMER_ID", -1, "CUSTOMER_NAME", "山田商店", "SALES_DATE", day1.AddHours(10),
                            "SUBTOTAL", 1500, "TAX", 71, "ADJUST", 0, "TOTAL", 1500, "DETAIL_CNT", 2, "TANTOU_ID", User.ADMIN_USER_ID, "MEMO", "")
        TestDataBase.Insert("T_SALES_DETAIL", "SALES_ID", 1, "PRODUCT_NO", 0, "PRODUCT_ID", 1, "PRODUCT_NAME", "りんご", "AMOUNT", 2, "COST", 150, "PRICE", 300)
        TestDataBase.Insert("T_SALES_DETAIL", "SALES_ID", 1, "PRODUCT_NO", 1, "PRODUCT_ID", 2, "PRODUCT_NAME", "みかん", "AMOUNT", 1, "COST", 1200, "PRICE", 1200)
        TestDataBase.Insert("T_SALES", "SALES_ID", 2, "CUSTOMER_ID", 1, "CUSTOMER_NAME", "顧客A", "SALES_DATE", day2.AddHours(15),
                            "SUBTOTAL", 980, "TAX", 42, "ADJUST", -80, "TOTAL", 900, "DETAIL_CNT", 1, "TANTOU_ID", 5, "MEMO", "")
        TestDataBase.Insert("T_SALES_DETAIL", "SALES_ID", 2, "PRODUCT_NO", 0, "PRODUCT_ID", 3, "PRODUCT_NAME", "ぶどう", "AMOUNT", 1, "COST", 980, "PRICE", 980)
    End Sub

    ''' <summary>The search and analysis tabs are for the admin and for users with the sales permission (bit 1).</summary>
    <Theory>
    <InlineData(0, "tpCustomer")>
    <InlineData(1, "tpCustomer,tpSearch,tpAnalyzeDay,tpAnalyzeProduct,tpAnalyzeCustomer,tpAnalyzeTantou")>
    Public Sub Tabs_SearchAndAnalysisOnlyWithTheSalesPermission(ByVal permission As Integer, ByVal expected As String)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            ma.UpdateData("M_TANTOU", New Dictionary(Of String, Object) From {{"PERMISSION", permission}}, "TANTOU_ID = 5", True, False)
            ma.ExecuteReader("SELECT * FROM M_TANTOU WHERE TANTOU_ID = 5")
            ma.Read()
            User.Current = New User(ma)
        End Using
        Using f As New FormSales()
            Assert.Equal(expected, String.Join(",", Field(Of TabControl)(f, "tc").TabPages.Cast(Of TabPage).Select(Function(p) p.Name)))
        End Using
    End Sub

    Private Shared Function Yen(ByVal value As Decimal) As String
        Return value.ToString("C0")
    End Function

    ''' <summary>The rows of a query, each as the given columns joined with "|".</summary>
    Private Shared Function Query(ByVal sql As String, ByVal ParamArray columns() As String) As List(Of String)
        Dim list As New List(Of String)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql)
            Do While ma.Read
                list.Add(String.Join("|", columns.Select(Function(c) Convert.ToString(ma(c, "")))))
            Loop
        End Using
        Return list
    End Function

    ''' <summary>The grid's visible cells of each row (the new row left out), joined with "|".</summary>
    Private Shared Function Lines(ByVal dgv As DataGridView) As List(Of String)
        Return dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.OwningColumn.Visible AndAlso Not TypeOf c Is DataGridViewButtonCell).
                                                Select(Function(c) Convert.ToString(c.Value)))).ToList()
    End Function

    Private Shared Sub SelectRows(ByVal dgv As DataGridView, ByVal ParamArray indexes() As Integer)
        dgv.ClearSelection()
        For Each i As Integer In indexes
            dgv.Rows(i).Selected = True
        Next
    End Sub

    ''' <summary>Runs a protected On… method of a control, as the control does on a user's action.</summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>Enter in the current cell of the sale's grid, as the key reaches it.</summary>
    Private Shared Sub PressEnter(ByVal dgv As DataGridView)
        GetType(DataGridViewMove).GetMethod("ProcessDataGridViewKey", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(dgv, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>
    ''' Runs the sales list with steps that begin once its own Shown work is done: its searches call
    ''' DoEvents, in which a step would run too early.
    ''' </summary>
    Private Shared Function RunList(ByVal f As FormSales, ByVal runner As FormRunner, ByVal ParamArray steps() As Action) As DialogResult
        Dim shown As Boolean = False
        AddHandler f.Shown, Sub() shown = True
        Return runner.Run(f, {Until(Function() shown)}.Concat(steps).ToArray())
    End Function

    ''' <summary>A step that waits until the sale editor has closed and the list has been searched again.</summary>
    Private Shared ReadOnly EditorClosed As Action = Until(Function() Not Application.OpenForms.OfType(Of FormEditSales)().Any(Function(o) o.Visible))

    ''' <summary>A step that waits until a window of type T is on screen.</summary>
    Private Shared Function Showing(Of T As Form)() As Action
        Return Until(Function() Application.OpenForms.OfType(Of T)().Any(Function(o) o.Visible))
    End Function

    ''' <summary>A step that waits until form has closed.</summary>
    Private Shared Function Closed(ByVal f As Form) As Action
        Return Until(Function() f.IsDisposed OrElse Not f.Visible)
    End Function

    ''' <summary>Types a product code into the sale's new row and presses Enter.</summary>
    Private Shared Sub TypeCode(ByVal f As FormEditSales, ByVal code As String)
        Dim dgv As DataGridView = Field(Of DataGridView)(f, "dgv")
        dgv.Focus()
        dgv.CurrentCell = dgv(Field(Of DataGridViewColumn)(f, "colCode").Index, dgv.NewRowIndex)
        If code <> "" Then
            dgv.BeginEdit(True)
            dgv.EditingControl.Text = code
        End If
        PressEnter(dgv)
    End Sub

    <Fact>
    Public Sub MainWindow_OpensTheSalesList()
        Dim main As New FormMain()
        Dim opened As String = Nothing
        Call New FormRunner().Run(main,
            Sub() Click(main, "tsbSales"),
            Showing(Of FormSales)(),
            Sub()
                Dim f As Form = Application.OpenForms.Cast(Of Form).Last()
                opened = f.GetType().Name & "|" & f.Text & "|" & main.Visible
                f.Close()
            End Sub)

        Assert.Equal("FormSales|購買一覧|False", opened)
    End Sub

    <Fact>
    Public Sub SalesList_ShowsTheSalesWithTheLinesAndTotalsOfShownAndSelectedOnes()
        Dim f As New FormSales()
        Dim listed As List(Of String) = Nothing
        Dim saleLines As List(Of String) = Nothing
        Dim shownTotal, selectedTotal, saleTotal, bothSelected As String
        RunList(f, New FormRunner(),
            Sub()
                Dim dgv As DataGridView = Field(Of DataGridView)(f, "dgvSales")
                listed = Lines(dgv)
                shownTotal = Field(Of TextBox)(f, "txtDisplaySummary").Text
                SelectRows(dgv, 1)
                saleLines = Lines(Field(Of DataGridView)(f, "dgvSalesProduct"))
                saleTotal = Field(Of Label)(f, "lblTotal").Text
                selectedTotal = Field(Of TextBox)(f, "txtSelectSummary").Text
                SelectRows(dgv, 0, 1)
                bothSelected = Field(Of TextBox)(f, "txtSelectSummary").Text
            End Sub)

        Assert.Equal({day2.AddHours(15).ToString("yyyy/MM/dd(ddd) HH:mm") & "|顧客A|ぶどう|" & Yen(900) & "|佐藤",
                      day1.AddHours(10).ToString("yyyy/MM/dd(ddd) HH:mm") & "|山田商店|りんご, みかん|" & Yen(1500) & "|管理者"}, listed)
        Assert.Equal(Yen(2400), shownTotal)
        Assert.Equal({"1|A001|りんご|2|" & Yen(150) & "|" & Yen(300), "2|A002|みかん|1|" & Yen(1200) & "|" & Yen(1200)}, saleLines)
        Assert.Equal(Yen(1500), saleTotal)
        Assert.Equal(Yen(1500), selectedTotal)
        Assert.Equal(Yen(2400), bothSelected)
    End Sub

    ''' <summary>The search tab: each kind of condition keeps the matching sales (by their customer name).</summary>
    <Theory>
    <InlineData("date", "山田商店")>
    <InlineData("staff", "顧客A")>
    <InlineData("total", "山田商店")>
    <InlineData("count", "山田商店")>
    <InlineData("product", "顧客A")>
    <InlineData("linked", "顧客A")>
    <InlineData("unlinked", "山田商店")>
    Public Sub SearchTab_KeepsTheSalesThatMatch(ByVal condition As String, ByVal expected As String)
        Dim f As New FormSales()
        Dim found As List(Of String) = Nothing
        RunList(f, New FormRunner(),
            Sub()
                Select Case condition
                    Case "date"
                        Field(Of TextBox)(f, "dttSalesDate1S").Text = day1.ToString("yyyy/MM/dd")
                        Field(Of TextBox)(f, "dttSalesDate1E").Text = day1.ToString("yyyy/MM/dd")
                    Case "staff"
                        Field(Of RadioButton)(f, "rdoSearchType2").Checked = True
                        Field(Of ComboBox)(f, "cmbTantou1").SelectedValue = 5
                    Case Else
                        Field(Of RadioButton)(f, "rdoSearchType3").Checked = True
                        Select Case condition
                            Case "total" : Field(Of TextBox)(f, "ltbTotalS").Text = "1000"
                            Case "count" : Field(Of TextBox)(f, "ltbProductCountS").Text = "2"
                            Case "product" : Field(Of TextBox)(f, "txtProductName").Text = "どう"
                            Case "linked" : Field(Of CheckBox)(f, "chkUnlink").Checked = False
                            Case "unlinked" : Field(Of CheckBox)(f, "chkLink").Checked = False
                        End Select
                End Select
                Field(Of Button)(f, "btnSearch").PerformClick()
                found = Column(Field(Of DataGridView)(f, "dgvSales"), Field(Of DataGridViewColumn)(f, "colCustomerName").Index)
            End Sub)

        Assert.Equal({expected}, found)
    End Sub

    ''' <summary>The four analysis tabs total this month's sales by day, product, customer and entering staff.</summary>
    <Theory>
    <InlineData("tpAnalyzeDay", "uad", "売上日", "day1|1|3|1500;day2|1|1|900;合計|2|4|2400")>
    <InlineData("tpAnalyzeProduct", "uap", "商品", "A002 みかん|1|1|1200;B001 ぶどう|1|1|980;A001 りんご|1|2|300;合計|2|4|2480")>
    <InlineData("tpAnalyzeCustomer", "uac", "顧客", "山田商店（未登録）|1|3|1500;顧客A|1|1|900;合計|2|4|2400")>
    <InlineData("tpAnalyzeTantou", "uat", "売上入力", "管理者|1|3|1500;佐藤|1|1|900;合計|2|4|2400")>
    Public Sub AnalysisTabs_TotalThisMonthsSales(ByVal tab As String, ByVal control As String, ByVal header As String, ByVal expected As String)
        Dim f As New FormSales()
        Dim shown As List(Of String) = Nothing
        Dim shownHeader As String = Nothing
        RunList(f, New FormRunner(),
            Sub() Field(Of TabControl)(f, "tc").SelectedTab = Field(Of TabPage)(f, tab),
            Sub()
                Dim dgv As DataGridView = Field(Of DataGridView)(Field(Of UserControl)(f, control), "dgv")
                shown = Lines(dgv)
                shownHeader = dgv.Columns(0).HeaderText
            End Sub)

        Dim rows As IEnumerable(Of String) = expected.Replace("day1", day1.ToString("yyyy/MM/dd(ddd)")).Replace("day2", day2.ToString("yyyy/MM/dd(ddd)")).
            Split(";"c).Select(Function(r) r.Split("|"c)).Select(Function(c) String.Join("|", c(0), c(1), c(2), Yen(CDec(c(3)))))
        Assert.Equal(rows, shown)
        Assert.Equal(header, shownHeader)
    End Sub

    ''' <summary>
    ''' A new sale for customer 1: lines by code (Enter looks the code up and moves on), an amount that the
    ''' product master button keeps, the ▼ button, an adjustment, an hour typed as 9.30; saved with its
    ''' time, its header, its lines in the order shown and the tax of 5 %.
    ''' </summary>
    <Fact>
    Public Sub EditSales_EntersLinesByCode_KeepsThemThroughTheProductMaster_AndSavesThem()
        Dim f As New FormEditSales(EditMode.Insert, -1, 1)
        Dim dgv As DataGridView = Field(Of DataGridView)(f, "dgv")
        Dim shown As List(Of String) = Nothing
        Dim result As DialogResult = New FormRunner().Run(f,
            Sub() TypeCode(f, "A001"),
            Sub()
                dgv.CurrentCell = dgv(Field(Of DataGridViewColumn)(f, "colAmount").Index, 0)
                dgv.BeginEdit(True)
                dgv.EditingControl.Text = "2"
                PressEnter(dgv)
            End Sub,
            Sub() Click(f, "tsbProductMaster"),
            Sub() Click(Open(Of FormMasterProduct)(), "tsbExit"),
            Sub() TypeCode(f, "A002"),
            Sub() Raise(dgv, "OnCellContentClick", New DataGridViewCellEventArgs(Field(Of DataGridViewColumn)(f, "colDown").Index, 0)),
            Sub()
                Field(Of TextBox)(f, "ltbAdjust").Text = "-100"
                Raise(Field(Of TextBox)(f, "ltbAdjust"), "OnLeave", EventArgs.Empty)
                Field(Of ComboBox)(f, "cmbHour").Text = "9.30"
                Raise(Field(Of ComboBox)(f, "cmbHour"), "OnLeave", EventArgs.Empty)
                Field(Of ComboBox)(f, "cmbMinute").Text = "5"
                Raise(Field(Of ComboBox)(f, "cmbMinute"), "OnLeave", EventArgs.Empty)
                shown = Lines(dgv)
                Click(f, "tsbSave")
            End Sub)

        Assert.Equal(DialogResult.OK, result)
        Assert.Equal(Today.AddHours(9).AddMinutes(5), CDate(Query("SELECT SALES_DATE FROM T_SALES WHERE SALES_ID = 3", "SALES_DATE")(0)))
        Assert.Equal({"1|A002|みかん|1|" & Yen(1200) & "|" & Yen(1200), "2|A001|りんご|2|" & Yen(150) & "|" & Yen(300)}, shown)
        Assert.Equal({"1|顧客A|1500|-100|1400|66|2"},
                     Query("SELECT * FROM T_SALES WHERE SALES_ID = 3", "CUSTOMER_ID", "CUSTOMER_NAME", "SUBTOTAL", "ADJUST", "TOTAL", "TAX", "DETAIL_CNT"))
        Assert.Equal({"0|2|みかん|1|1200|1200", "1|1|りんご|2|150|300"},
                     Query("SELECT * FROM T_SALES_DETAIL WHERE SALES_ID = 3 ORDER BY PRODUCT_NO", "PRODUCT_NO", "PRODUCT_ID", "PRODUCT_NAME", "AMOUNT", "COST", "PRICE"))
    End Sub

    ''' <summary>
    ''' Enter on an empty code opens the product search beside the sale; its rows come in through the Add
    ''' button or dropped on the sale's grid.
    ''' </summary>
    <Fact>
    Public Sub EditSales_TakesProductsFromTheSearch_ByAddOrDrop()
        Dim f As New FormEditSales(EditMode.Insert, -1, 1)
        Dim dgv As DataGridView = Field(Of DataGridView)(f, "dgv")
        Dim dlg As DialogSearchProduct = Nothing
        Dim effect As DragDropEffects
        Dim afterAdd As List(Of String) = Nothing
        Dim afterDrop As List(Of String) = Nothing
        Call New FormRunner().Run(f,
            Sub() TypeCode(f, ""),
            Sub()
                dlg = Open(Of DialogSearchProduct)()
                Field(Of TextBox)(dlg, "txtKeyword").Text = "A00"
                Field(Of Button)(dlg, "btnSearch").PerformClick()
            End Sub,
            Sub()
                SelectRows(Field(Of DataGridView)(dlg, "dgv"), 0, 1)
                dlg.AddButton.PerformClick()
                afterAdd = Column(dgv, Field(Of DataGridViewColumn)(f, "colCode").Index)
                Field(Of TextBox)(dlg, "txtKeyword").Text = "ぶどう"
                Field(Of Button)(dlg, "btnSearch").PerformClick()
            End Sub,
            Sub()
                SelectRows(Field(Of DataGridView)(dlg, "dgv"), 0)
                Dim e As New DragEventArgs(New DataObject(dlg.SelectedRows), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                Raise(dgv, "OnDragEnter", e)
                effect = e.Effect
                Raise(dgv, "OnDragDrop", e)
                afterDrop = Column(dgv, Field(Of DataGridViewColumn)(f, "colCode").Index)
            End Sub)

        Assert.Equal({"A001", "A002"}, afterAdd)
        Assert.Equal(DragDropEffects.Copy, effect)
        Assert.Equal({"A001", "A002", "B001"}, afterDrop)
    End Sub

    ''' <summary>The editor's checks: a date that is no date, a code with no product, also once ▲ has moved its
    ''' line; nothing is saved.</summary>
    <Theory>
    <InlineData("date", "売上日が設定されていません。")>
    <InlineData("code", "商品コードが正しく入力されていない行があります。")>
    <InlineData("moved", "商品コードが正しく入力されていない行があります。")>
    Public Sub EditSales_RefusesABadDateOrAnUnknownCode(ByVal fault As String, ByVal message As String)
        Dim f As New FormEditSales(EditMode.Insert, -1, 1)
        Dim runner As New FormRunner(DialogResult.OK)
        runner.Run(f,
            Sub() TypeCode(f, If(fault = "code", "ZZZ", "A001")),
            Sub() If fault = "moved" Then TypeCode(f, "ZZZ"),
            Sub() If fault = "moved" Then Raise(Field(Of DataGridView)(f, "dgv"), "OnCellContentClick", New DataGridViewCellEventArgs(Field(Of DataGridViewColumn)(f, "colUp").Index, 1)),
            Sub()
                If fault = "date" Then Field(Of TextBox)(f, "dttSalesDate").Text = "2024/13/45"
                Click(f, "tsbSave")
            End Sub)

        Assert.Equal({message}, runner.Messages)
        Assert.Equal(2, TestDataBase.Count("T_SALES"))
    End Sub

    ''' <summary>
    ''' The tax included in a sale is its total divided by (100 + rate) / rate, rounded as the rate in force
    ''' on the sale's date says: ¥1,206 at 10 % is ¥109.6; before the rate's start the company's 5 % holds.
    ''' </summary>
    <Theory>
    <InlineData("2019/09/30", 1, 57)>
    <InlineData("2019/10/01", 1, 109)>
    <InlineData("2019/10/01", 2, 110)>
    <InlineData("2019/10/01", 3, 110)>
    Public Sub EditSales_TaxFollowsTheRateOfTheSaleDate(ByVal salesDate As String, ByVal round As Integer, ByVal tax As Integer)
        TestDataBase.Insert("M_TAX", "TAX_ID", 1, "TAX_DATE", "2019/10/01 00:00:00", "TAX_VALUE", 10, "TAX_ROUND", round)
        Dim f As New FormEditSales(EditMode.Insert, -1, 1)
        Dim shown As String = Nothing
        Call New FormRunner().Run(f,
            Sub()
                Field(Of TextBox)(f, "dttSalesDate").Text = salesDate
                TypeCode(f, "A002")
            End Sub,
            Sub()
                Field(Of TextBox)(f, "ltbAdjust").Text = "6"
                Raise(Field(Of TextBox)(f, "ltbAdjust"), "OnLeave", EventArgs.Empty)
                shown = Field(Of Label)(f, "lblTax").Text
            End Sub)

        Assert.Equal(Yen(tax), shown)
    End Sub

    ''' <summary>
    ''' Edit and delete from the list: the changed amount is saved, the deleted sale leaves both tables; a delete
    ''' answered No leaves the editor open.
    ''' </summary>
    <Fact>
    Public Sub SalesList_EditsAndDeletesASale()
        Dim f As New FormSales()
        Dim dgvSales As DataGridView = Field(Of DataGridView)(f, "dgvSales")
        Dim afterEdit As List(Of String) = Nothing
        Dim afterDelete As Integer = -1
        RunList(f, New FormRunner(DialogResult.No, DialogResult.Yes),
            Sub()
                SelectRows(dgvSales, 1)
                Click(f, "tsbUpdate")
            End Sub,
            Showing(Of FormEditSales)(),
            Sub()
                Dim edit As FormEditSales = Open(Of FormEditSales)()
                Dim dgv As DataGridView = Field(Of DataGridView)(edit, "dgv")
                dgv.CurrentCell = dgv(Field(Of DataGridViewColumn)(edit, "colAmount").Index, 1)
                dgv.BeginEdit(True)
                dgv.EditingControl.Text = "3"
                PressEnter(dgv)
                Click(edit, "tsbSave")
            End Sub,
            Showing(Of DialogConfirmMakeCustomer)(),
            Sub() Click(Open(Of DialogConfirmMakeCustomer)(), "btnType2"),
            EditorClosed,
            Sub()
                Field(Of Button)(f, "btnSearch").PerformClick()
                afterEdit = Column(dgvSales, Field(Of DataGridViewColumn)(f, "colTotal").Index)
                SelectRows(dgvSales, 0)
                Click(f, "tsbDelete")
            End Sub,
            Showing(Of FormEditSales)(),
            Sub() Click(Open(Of FormEditSales)(), "tsbDelete"),
            Sub() Click(Open(Of FormEditSales)(), "tsbDelete"),
            EditorClosed,
            Sub()
                Field(Of Button)(f, "btnSearch").PerformClick()
                afterDelete = dgvSales.Rows.Count
            End Sub)

        Assert.Equal({Yen(900), Yen(3900)}, afterEdit)
        Assert.Equal({"3900|2"}, Query("SELECT * FROM T_SALES WHERE SALES_ID = 1", "TOTAL", "DETAIL_CNT"))
        Assert.Equal({"0|2", "1|3"}, Query("SELECT * FROM T_SALES_DETAIL WHERE SALES_ID = 1 ORDER BY PRODUCT_NO", "PRODUCT_NO", "AMOUNT"))
        Assert.Equal(1, afterDelete)
        Assert.Equal({"1"}, Query("SELECT SALES_ID FROM T_SALES", "SALES_ID"))
        Assert.Equal({"1", "1"}, Query("SELECT SALES_ID FROM T_SALES_DETAIL", "SALES_ID"))
    End Sub

    ''' <summary>データ抽出 writes the selected sales, in the order shown, to the CSV file chosen in the save dialog.</summary>
    <Fact>
    Public Sub SalesList_ExportsTheSelectedSalesToCsv()
        ' The start writes ¥, which Shift_JIS holds, where Mono's ja-JP has ￥.
        Dim culture As Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture
        Program.UseYenSign()
        Dim f As New FormSales()
        Dim path As String = IO.Path.Combine(MySetting.ApplicationFolder, "sales.csv")
        If IO.File.Exists(path) Then IO.File.Delete(path)
        RunList(f, New FormRunner(DialogResult.OK),
            Sub()
                SelectRows(Field(Of DataGridView)(f, "dgvSales"), 0, 1)
                Click(f, "tsbExport")
            End Sub,
            Until(ReportTests.SaveFileAs(path)))

        Dim line As String = """{0}"",""{1}"",""{2}"",""{3}"",""{4}"",""{5}"",""{6}"",""{7}"",""{8}"",""{9}"""
        Assert.Equal({String.Format(line, "売上日", "顧客名", "関係者名", "商品名", "小計", "調整額", "合計", "内消費税額", "売上入力", "備考"),
                      String.Format(line, day2.AddHours(15).ToString("yyyy/MM/dd(ddd) HH:mm"), "顧客A", "", "ぶどう", Yen(980), Yen(-80), Yen(900), Yen(42), "佐藤", ""),
                      String.Format(line, day1.AddHours(10).ToString("yyyy/MM/dd(ddd) HH:mm"), "山田商店", "", "りんご, みかん", Yen(1500), Yen(0), Yen(1500), Yen(71), "管理者", "")},
                     IO.File.ReadAllLines(path, MySetting.ShiftJisEncoding).Select(Function(l) l.Replace("\", Yen(0)(0))))
        Threading.Thread.CurrentThread.CurrentCulture = culture
        Globalization.CultureInfo.DefaultThreadCurrentCulture = Nothing
    End Sub

    ''' <summary>印刷 shows the selected sales as rptSalesList in the print preview; a long list takes more pages.</summary>
    <Fact>
    Public Sub SalesList_PrintsTheSelectedSales_InThePreview()
        Dim f As New FormSales()
        Dim preview As String = Nothing
        RunList(f, New FormRunner(DialogResult.OK),
            Sub()
                SelectRows(Field(Of DataGridView)(f, "dgvSales"), 0, 1)
                Click(f, "tsbPrint")
            End Sub,
            Showing(Of ComPrintLibrary.DialogPrint)(),
            Sub()
                Dim dlg As Form = Open(Of ComPrintLibrary.DialogPrint)()
                preview = dlg.Text & "|" & dlg.GetType().GetField("report", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg).GetType().Name
                dlg.Close()
            End Sub)

        Assert.Equal("購買一覧|rptSalesList", preview)
        Assert.Equal({1, 3}, {2, 120}.Select(Function(n) PageCount(n)))
    End Sub

    ''' <summary>
    ''' A sale saved with no customer asks what to do: save it as it is, link it to a chosen customer (the
    ''' save is then done again), or make a customer of the typed name and link it.
    ''' </summary>
    <Theory>
    <InlineData("btnType2", "-1|田中")>
    <InlineData("btnType3", "1|顧客A")>
    <InlineData("btnType1", "2|田中")>
    Public Sub EditSales_SavedWithoutACustomer_IsSavedLinkedOrMadeACustomerOf(ByVal choice As String, ByVal expected As String)
        Dim f As New FormEditSales(EditMode.Insert, -1, -1)
        Dim steps As New List(Of Action) From {
            Sub()
                Field(Of TextBox)(f, "txtCustomerName").Text = "田中"
                TypeCode(f, "A001")
            End Sub,
            Sub() Click(f, "tsbSave"),
            Showing(Of DialogConfirmMakeCustomer)(),
            Sub() Click(Open(Of DialogConfirmMakeCustomer)(), choice)}
        Select Case choice
            Case "btnType3"
                steps.Add(Showing(Of DialogSelectCustomer)())
                steps.Add(Sub() SelectRows(Field(Of DataGridView)(Field(Of UserControl)(Open(Of DialogSelectCustomer)(), "usc"), "dgv"), 0))
                steps.Add(Sub() Click(Open(Of DialogSelectCustomer)(), "btnOK"))
                steps.Add(Until(Function() Not Application.OpenForms.OfType(Of DialogSelectCustomer)().Any(Function(o) o.Visible)))
                steps.Add(Sub() Click(f, "tsbSave"))
            Case "btnType1"
                steps.Add(Showing(Of DialogInsertCustomerFromSales)())
                steps.Add(Sub() Click(Open(Of DialogInsertCustomerFromSales)(), "btnOK"))
        End Select
        steps.Add(Closed(f))
        Dim result As DialogResult = New FormRunner().Run(f, steps.ToArray())

        Assert.Equal(DialogResult.OK, result)
        Assert.Equal({expected}, Query("SELECT * FROM T_SALES WHERE SALES_ID = 3", "CUSTOMER_ID", "CUSTOMER_NAME"))
        Assert.Equal(If(choice = "btnType1", {"1|顧客A", "2|田中"}, {"1|顧客A"}), Query("SELECT * FROM M_CUSTOMER ORDER BY CUSTOMER_ID", "CUSTOMER_ID", "CUSTOMER_NAME"))
    End Sub

    ''' <summary>
    ''' 顧客データ closes the list and queues the sale's customer on its 購買履歴 tab: the customer's sales with
    ''' their lines, and the 実績計算 of a period (count, items, total, averages).
    ''' </summary>
    <Fact>
    Public Sub SalesList_OpensTheCustomersSalesTab_WithItsSalesAndResults()
        TestDataBase.Insert("T_SALES", "SALES_ID", 3, "CUSTOMER_ID", 1, "CUSTOMER_NAME", "顧客A", "SALES_DATE", day1.AddHours(9),
                            "SUBTOTAL", 3000, "TAX", 142, "ADJUST", 0, "TOTAL", 3000, "DETAIL_CNT", 1, "TANTOU_ID", 5, "MEMO", "")
        TestDataBase.Insert("T_SALES_DETAIL", "SALES_ID", 3, "PRODUCT_NO", 0, "PRODUCT_ID", 2, "PRODUCT_NAME", "みかん", "AMOUNT", 3, "COST", 1000, "PRICE", 3000)
        MoveForm.List.Clear()
        Dim list As New FormSales()
        Dim listResult As DialogResult = RunList(list, New FormRunner(),
            Sub()
                SelectRows(Field(Of DataGridView)(list, "dgvSales"), 0)
                Click(list, "tsbMove")
            End Sub)
        Dim queued As Form = MoveForm.List.Single()
        MoveForm.List.Clear()

        Dim tab As String = Nothing
        Dim sales, saleLines, wholeYear, fromDay2 As List(Of String)
        Dim salesTab As Func(Of UserControl) = Function() CType(queued.GetType().GetField("ucSales", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(queued), UserControl)
        Call New FormRunner().Run(queued,
            Until(Function() salesTab() IsNot Nothing AndAlso Field(Of DataGridView)(salesTab(), "dgvSales").Rows.Count = 2),
            Sub()
                Dim uc As UserControl = salesTab()
                tab = Field(Of TabControl)(queued, "tc").SelectedTab.Text
                Dim dgvSales As DataGridView = Field(Of DataGridView)(uc, "dgvSales")
                sales = Column(dgvSales, Field(Of DataGridViewColumn)(uc, "colTotal").Index)
                SelectRows(dgvSales, 1)
                saleLines = Lines(Field(Of DataGridView)(uc, "dgvSalesProduct"))
                Field(Of Button)(uc, "btnCalcActualResult").PerformClick()
                wholeYear = Column(Field(Of DataGridView)(uc, "dgvActualResult"), 1)
                Field(Of TextBox)(uc, "dttBaseDateS").Text = day2.ToString("yyyy/MM/dd")
                Field(Of Button)(uc, "btnCalcActualResult").PerformClick()
                fromDay2 = Column(Field(Of DataGridView)(uc, "dgvActualResult"), 1)
            End Sub)

        Assert.Equal(DialogResult.OK, listResult)
        Assert.Equal("FormEditCustomer|購買履歴", queued.GetType().Name & "|" & tab)
        Assert.Equal({Yen(900), Yen(3000)}, sales)
        Assert.Equal({"1|A002|みかん|3|" & Yen(1000) & "|" & Yen(3000)}, saleLines)
        Assert.Equal({"2回", "4点", "3,900円", "1,950円", "975円"}, wholeYear)
        Assert.Equal({"1回", "1点", "900円", "900円", "900円"}, fromDay2)
    End Sub

    ''' <summary>顧客データ on a sale without a customer: the queued customer form says so and closes, asking nothing.</summary>
    <Fact>
    Public Sub SalesList_CustomerOfASaleWithoutOne_IsNotFound_AndNothingIsAsked()
        MoveForm.List.Clear()
        Dim list As New FormSales()
        RunList(list, New FormRunner(),
            Sub()
                Dim dgv As DataGridView = Field(Of DataGridView)(list, "dgvSales")
                Dim column As Integer = Field(Of DataGridViewColumn)(list, "colCustomerId").Index
                SelectRows(dgv, dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells(column).Value) = -1).Index)
                Click(list, "tsbMove")
            End Sub)
        Dim queued As Form = MoveForm.List.Single()
        MoveForm.List.Clear()

        Dim title As String = Nothing
        AddHandler queued.FormClosing, Sub() title = queued.Text
        Dim runner As New FormRunner(DialogResult.Yes)
        runner.Run(queued, Closed(queued))
        Assert.True(runner.ClosedBySteps)
        Assert.Equal({"顧客データが見つかりません。"}, runner.Messages)
        Assert.Equal("顧客情報－修正－", title)
    End Sub

    ''' <summary>The pages rptSalesList draws for n sales.</summary>
    Private Shared Function PageCount(ByVal n As Integer) As Integer
        Dim data As List(Of rptSalesList.PrintData) = Enumerable.Range(1, n).Select(Function(i) New rptSalesList.PrintData With {.SalesDate = "2024/01/01", .Total = "100"}).ToList()
        Using rpt As New rptSalesList(data)
            Dim controller As New Drawing.Printing.PreviewPrintController()
            rpt.PrintController = controller
            rpt.Print()
            Return controller.GetPreviewPageInfo().Length
        End Using
    End Function

End Class
