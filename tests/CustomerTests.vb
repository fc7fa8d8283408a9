Imports Dsr.DB
Imports TelreLin

''' <summary>
''' The customer jobs from the main window (list, new, open and change, delete, bulk edit and delete, columns),
''' the customer form's tabs, address search and pickers, and the rules they rest on: the new code per
''' Ini.Customer.NewCodeType and the code checks.
''' </summary>
Public Class CustomerTests

    Public Sub New()
        TestDataBase.Create("customers")
        Ini.Customer.SortColumn = "VAL(CUSTOMER_CODE)"
        Ini.Customer.SortDirection = "ASC"
        Ini.Customer.RowsLimit = 1000
        Ini.Customer.NewCodeType = 0
        Ini.Customer.DefaultOpenTab = 0
        Ini.Customer.InsertedAction = 0
        MoveForm.List.Clear()
    End Sub

    ''' <summary>Saves a customer as the program does and returns its id.</summary>
    Private Shared Function AddCustomer(ByVal code As String, ByVal name As String, ParamArray ByVal officials() As String) As Long
        Dim cd As New CustomerData With {.CustomerCode = code, .CustomerName = name}
        For Each o As String In officials
            cd.Officials.Add(New CustomerData.Official With {.OfficialName = o})
        Next
        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            cd.Save(ma)
            ma.Commit()
        End Using
        Return cd.CustomerId
    End Function

    Private Shared Function Scalar(ByVal sql As String) As Object
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Return ma.ExecuteScalar(sql, Nothing, Nothing)
        End Using
    End Function

    Private Shared Function Item(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return UiScript.Item(Of T)(owner, name)
    End Function

    Private Shared Function Grid(ByVal main As FormMain) As DataGridView
        Return Item(Of DataGridView)(main, "dgvCustomer")
    End Function

    Private Shared Sub SelectRows(ByVal dgv As DataGridView, ByVal ParamArray indexes() As Integer)
        dgv.ClearSelection()
        dgv.CurrentCell = dgv.Rows(indexes(0)).Cells(0)
        For Each i As Integer In indexes
            dgv.Rows(i).Selected = True
        Next
    End Sub

    Private Shared Function Cells(ByVal dgv As DataGridView, ByVal column As Integer) As String()
        Return dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(column).FormattedValue)).ToArray()
    End Function

#Region "The main window's customer list"
    <Fact>
    Public Sub List_ShowsTheStoredColumnsInTheIniOrderUpToTheRowLimit()
        AddCustomer("2", "二番")
        AddCustomer("10", "十番")
        AddCustomer("1", "一番")
        Dim values As New Dictionary(Of String, Object) From {{"LIST_ITEM", "CustomerCode,80" & vbLf & "CustomerName,-1" & vbLf & "Nothing,-1"}}
        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ma.UpdateData("M_SYSTEM", values, "", True, False)
            ma.Commit()
        End Using
        Ini.Customer.SortDirection = "DESC"
        Ini.Customer.RowsLimit = 2

        Dim headers() As String = Nothing, codes() As String = Nothing, width As Integer
        Dim main As New FormMain()
        Call New UiScript().On(Of FormMain)(
            Sub(f)
                Dim dgv As DataGridView = Grid(f)
                headers = dgv.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray()
                codes = Cells(dgv, 0)
                width = dgv.Columns(0).Width
                f.Close()
            End Sub).Run(main)

        Assert.Equal({"顧客番号", "顧客名"}, headers)
        Assert.Equal({"10", "2"}, codes)
        Assert.Equal(80, width)
    End Sub

    <Fact>
    Public Sub New_FromTheMainWindow_SavesTheCustomerWithTheNextCodeAndItsPeople()
        AddCustomer("0041", "既存")
        Dim main As New FormMain()
        Dim names() As String = Nothing
        Call New UiScript().
            On(Of FormMain)(Sub(f) Item(Of ToolStripButton)(f, "tsbCustomerNew").PerformClick()).
            On(Of FormEditCustomer)(
                Sub(f)
                    Assert.Equal("0042", Item(Of TextBox)(f, "txtCustomerCode").Text)
                    Item(Of TextBox)(f, "txtCustomerName").Text = "山田商店"
                    Item(Of TabControl)(f, "tc").SelectedTab = Item(Of TabPage)(f, "tpOfficial")
                    Item(Of ToolStripButton)(f, "tsbDataInsert").PerformClick()
                    Dim dgv As DataGridView = Item(Of DataGridView)(f, "dgvOfficial")
                    dgv.EndEdit()
                    dgv.CurrentRow.Cells(1).Value = "山田一郎"
                    Item(Of ToolStripButton)(f, "tsbSave").PerformClick()
                End Sub).
            On(Of FormMain)(
                Sub(f)
                    names = Cells(Grid(f), 1)
                    f.Close()
                End Sub).Run(main)

        Assert.Equal({"既存", "山田商店"}, names)
        Assert.Equal("0042", Scalar("SELECT CUSTOMER_CODE FROM M_CUSTOMER WHERE CUSTOMER_NAME = '山田商店'"))
        Assert.Equal("山田一郎", Scalar("SELECT OFFICIAL_NAME FROM M_CUSTOMER_OFFICIAL"))
    End Sub

    <Fact>
    Public Sub Open_ByDoubleClick_ChangesTheCustomerAndItsPeople()
        AddCustomer("1", "一番")
        Dim id As Long = AddCustomer("2", "二番", "佐藤", "鈴木")
        Dim main As New FormMain()
        Call New UiScript().
            On(Of FormMain)(
                Sub(f)
                    SelectRows(Grid(f), 1)
                    UiScript.Invoke(Grid(f), "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 1))
                End Sub).
            On(Of FormEditCustomer)(
                Sub(f)
                    Assert.Equal("二番", Item(Of TextBox)(f, "txtCustomerName").Text)
                    Item(Of TextBox)(f, "txtTel1").Text = "03-1111-2222"
                    Item(Of TabControl)(f, "tc").SelectedTab = Item(Of TabPage)(f, "tpOfficial")
                    Dim dgv As DataGridView = Item(Of DataGridView)(f, "dgvOfficial")
                    dgv.CurrentCell = dgv.Rows(0).Cells(1)
                    Item(Of ToolStripButton)(f, "tsbDataDelete").PerformClick()
                    dgv.CurrentCell = dgv.Rows(0).Cells(1)
                    Item(Of ToolStripButton)(f, "tsbDataUpdate").PerformClick()
                    dgv.EditingControl.Text = "鈴木次郎"
                    dgv.EndEdit()
                    Item(Of ToolStripButton)(f, "tsbSave").PerformClick()
                End Sub).
            On(Of FormMain)(Sub(f) f.Close()).Run(main)

        Assert.Equal("03-1111-2222", Scalar("SELECT TEL1 FROM M_CUSTOMER WHERE CUSTOMER_ID = " & id))
        Assert.Equal({"鈴木次郎"}, CustomerData.Load(id).Officials.Select(Function(o) o.OfficialName).ToArray())
    End Sub

    <Fact>
    Public Sub Delete_FromTheMainWindow_RemovesTheCustomerWithItsRows()
        Dim keep As Long = AddCustomer("1", "残す", "佐藤")
        Dim gone As Long = AddCustomer("2", "消す", "鈴木")
        For Each id As Long In {keep, gone}
            TestDataBase.Insert("T_CONTACT_HEAD", "CONTACT_ID", id, "CUSTOMER_ID", id)
            TestDataBase.Insert("T_CONTACT_BODY", "CONTACT_ID", id, "BODY_ID", 1)
            TestDataBase.Insert("T_EVENT", "EVENT_ID", id, "CUSTOMER_ID", id)
            TestDataBase.Insert("T_EVENT_DATA", "EVENT_ID", id, "SDATE", "2024/01/05")
            TestDataBase.Insert("T_SALES", "SALES_ID", id, "CUSTOMER_ID", id)
            TestDataBase.Insert("T_SALES_DETAIL", "SALES_ID", id, "PRODUCT_NO", 0)
            TestDataBase.Insert("T_SCHEDULE", "SCHEDULE_ID", id, "CUSTOMER_ID", id)
            TestDataBase.Insert("M_CONTACT_FOLDER", "CONTACT_FOLDER_ID", id, "SHARE_TYPE", id)
        Next
        Dim main As New FormMain()
        Dim rows As Integer
        Call New UiScript().Answer(DialogResult.Yes).
            On(Of FormMain)(
                Sub(f)
                    SelectRows(Grid(f), 1)
                    Item(Of ToolStripButton)(f, "tsbCustomerDelete").PerformClick()
                End Sub).
            On(Of FormEditCustomer)(Sub(f) Item(Of ToolStripButton)(f, "tsbDelete").PerformClick()).
            On(Of FormMain)(
                Sub(f)
                    rows = Grid(f).Rows.Count
                    f.Close()
                End Sub).Run(main)

        Assert.Equal(1, rows)
        For Each table As String In {"M_CUSTOMER", "M_CUSTOMER_OFFICIAL", "T_CONTACT_HEAD", "T_CONTACT_BODY", "T_EVENT",
                                     "T_EVENT_DATA", "T_SALES", "T_SALES_DETAIL", "T_SCHEDULE", "M_CONTACT_FOLDER"}
            Assert.Equal(1, TestDataBase.Count(table))
        Next
        Assert.Equal(keep, Scalar("SELECT CUSTOMER_ID FROM M_CUSTOMER"))
    End Sub
#End Region

#Region "Bulk edit and delete, columns"
    <Fact>
    Public Sub BulkEdit_AppliesTheBulkRowToTheSelectedCustomers()
        AddCustomer("1", "一番")
        AddCustomer("2", "二番")
        AddCustomer("3", "三番")
        Dim main As New FormMain()
        Call New UiScript().Answer(DialogResult.Yes, DialogResult.Yes).
            On(Of FormMain)(
                Sub(f)
                    SelectRows(Grid(f), 0, 2)
                    Item(Of ToolStripMenuItem)(f, "mnuBulkEdit").PerformClick()
                End Sub).
            On(Of FormBulkEditCustomer)(
                Sub(f)
                    Dim cell As DataGridViewCell = Item(Of DataGridView)(f, "dgvBulk").Rows(0).Cells("dgvBulk_Mail")
                    cell.Value = "info@example.jp"
                    cell.Tag = True
                    Item(Of ToolStripButton)(f, "tsbSet").PerformClick()
                    Item(Of ToolStripButton)(f, "tsbSave").PerformClick()
                    Item(Of ToolStripButton)(f, "tsbExit").PerformClick()
                End Sub).
            On(Of FormMain)(Sub(f) f.Close()).Run(main)

        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM M_CUSTOMER WHERE MAIL = 'info@example.jp'"))
        Assert.Equal("", Scalar("SELECT MAIL FROM M_CUSTOMER WHERE CUSTOMER_CODE = '2'"))
    End Sub

    <Theory>
    <InlineData("2", "顧客番号が重複しているデータがあります。")>
    <InlineData("1a", "不正な顧客番号です。" & vbLf & "顧客番号は数値で15桁まで入力できます。")>
    <InlineData("3", "入力された顧客番号は他の顧客に使用されています。")>
    Public Sub BulkEdit_RefusesADuplicateOrNonNumericCode(ByVal code As String, ByVal message As String)
        AddCustomer("1", "一番")
        AddCustomer("2", "二番")
        AddCustomer("3", "三番")
        Dim main As New FormMain()
        Dim script As UiScript = New UiScript().
            On(Of FormMain)(
                Sub(f)
                    SelectRows(Grid(f), 0, 1)
                    Item(Of ToolStripMenuItem)(f, "mnuBulkEdit").PerformClick()
                End Sub).
            On(Of FormBulkEditCustomer)(
                Sub(f)
                    Item(Of DataGridView)(f, "dgvList").Rows(0).Cells("dgvList_CustomerCode").Value = code
                    Item(Of ToolStripButton)(f, "tsbSave").PerformClick()
                    f.Close()
                End Sub).
            On(Of FormMain)(Sub(f) f.Close())
        script.Run(main)

        Assert.Equal({message}, script.Messages)
        Assert.Equal("1", Scalar("SELECT CUSTOMER_CODE FROM M_CUSTOMER WHERE CUSTOMER_NAME = '一番'"))
    End Sub

    <Fact>
    Public Sub BulkDelete_RemovesTheSelectedCustomers()
        AddCustomer("1", "一番")
        AddCustomer("2", "二番")
        AddCustomer("3", "三番")
        Dim main As New FormMain()
        Dim names() As String = Nothing
        Call New UiScript().Answer(DialogResult.Yes).
            On(Of FormMain)(
                Sub(f)
                    SelectRows(Grid(f), 0, 2)
                    Item(Of ToolStripMenuItem)(f, "mnuBulkDelete").PerformClick()
                End Sub).
            On(Of FormBulkEditCustomer)(Sub(f) Item(Of ToolStripButton)(f, "tsbDelete").PerformClick()).
            On(Of FormMain)(
                Sub(f)
                    names = Cells(Grid(f), 1)
                    f.Close()
                End Sub).Run(main)

        Assert.Equal({"二番"}, names)
    End Sub

    <Fact>
    Public Sub SelectColumns_Ok_RebuildsTheListColumns()
        AddCustomer("1", "一番")
        Dim main As New FormMain()
        Dim headers() As String = Nothing
        Call New UiScript().
            On(Of FormMain)(Sub(f) Item(Of ToolStripMenuItem)(f, "mnuSelectColumns").PerformClick()).
            On(Of DialogSelectColumns)(
                Sub(f)
                    Dim all As ListBox = Item(Of ListBox)(f, "lbAllItem")
                    all.SelectedItem = all.Items.Cast(Of ColumnInfo).First(Function(c) c.PropertyName = "Address")
                    Item(Of Button)(f, "btnPlus").PerformClick()
                    Item(Of Button)(f, "btnOK").PerformClick()
                End Sub).
            On(Of FormMain)(
                Sub(f)
                    headers = Grid(f).Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray()
                    f.Close()
                End Sub).Run(main)

        Assert.Equal("住所", headers.Last())
        Assert.Equal(10, headers.Length)
    End Sub
#End Region

#Region "The customer form: tabs, checks, address and staff"
    <Theory>
    <InlineData(-1, "tpExtra")>
    <InlineData(CustomerTabIndex.Official, "tpOfficial")>
    <InlineData(CustomerTabIndex.Basic, "tpBasic")>
    Public Sub Open_FromTheQueue_ShowsTheSelectedTabOrTheDefaultTab(ByVal selected As Integer, ByVal page As String)
        Dim id As Long = AddCustomer("1", "一番")
        Ini.Customer.DefaultOpenTab = CustomerTabIndex.Extra
        Dim f As New FormEditCustomer(EditMode.Update, id)
        If 0 <= selected Then f.SelectedTabIndex = CType(selected, CustomerTabIndex)
        MoveForm.List.Add(f)
        Dim shown As String = Nothing
        Call New UiScript().
            On(Of FormMain)(Sub(m) UiScript.Invoke(m, "ShowForm", New Form())).
            On(Of Form)(Sub(o) o.Close()).
            On(Of FormEditCustomer)(
                Sub(c)
                    shown = Item(Of TabControl)(c, "tc").SelectedTab.Name
                    c.Close()
                End Sub).
            On(Of FormMain)(Sub(m) m.Close()).Run(New FormMain())

        Assert.Equal(page, shown)
    End Sub

    <Theory>
    <InlineData("", "一番", "顧客番号が入力されていません。")>
    <InlineData("1", "一番", "入力された顧客番号は他の顧客に使用されています。")>
    <InlineData("２", "一番", "不正な顧客番号です。" & vbLf & "顧客番号は数値で15桁まで入力できます。")>
    <InlineData("2", "", "顧客名が入力されていません。")>
    Public Sub Save_RefusesAMissingDuplicateOrNonNumericCodeAndAMissingName(ByVal code As String, ByVal name As String, ByVal message As String)
        AddCustomer("1", "一番")
        Dim script As UiScript = New UiScript().On(Of FormEditCustomer)(
            Sub(f)
                Item(Of TextBox)(f, "txtCustomerCode").Text = code
                Item(Of TextBox)(f, "txtCustomerName").Text = name
                Item(Of ToolStripButton)(f, "tsbSave").PerformClick()
                f.IsChanged = False
                f.Close()
            End Sub)
        script.Run(New FormEditCustomer(EditMode.Insert, -1))

        Assert.Equal({message}, script.Messages)
        Assert.Equal(1, TestDataBase.Count("M_CUSTOMER"))
    End Sub

    <Theory>
    <InlineData(0, "0010")>
    <InlineData(1, "4")>
    Public Sub NewCode_IsTheHighestOrTheLastRegisteredPlusOne(ByVal codeType As Integer, ByVal expected As String)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Assert.Equal("1", CustomerData.GetNewCustomerCode(ma))
        End Using
        AddCustomer("0009", "九番")
        AddCustomer("3", "三番")
        Ini.Customer.NewCodeType = codeType
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Assert.Equal(expected, CustomerData.GetNewCustomerCode(ma))
        End Using
    End Sub

    <Fact>
    Public Sub SearchAddress_FillsTheZipCodePrefectureAndAddress()
        Dim zip As String = Nothing, pref As Object = Nothing, address As String = Nothing
        Call New UiScript().
            On(Of FormEditCustomer)(
                Sub(f)
                    Item(Of TextBox)(f, "txtZipCode").Text = "100000"
                    Item(Of Button)(f, "btnSearchAddress1").PerformClick()
                End Sub).
            On(Of DialogSearchAddress)(
                Sub(d)
                    Dim dgv As DataGridView = Item(Of DataGridView)(d, "dgv")
                    Assert.Equal({"100-0000", "100-0001", "100-0014", "100-0005"}, Cells(dgv, 0))
                    dgv.ClearSelection()
                    dgv.Rows(3).Selected = True
                    Item(Of Button)(d, "btnOK").PerformClick()
                End Sub).
            On(Of FormEditCustomer)(
                Sub(f)
                    zip = Item(Of TextBox)(f, "txtZipCode").Text
                    pref = Item(Of ComboBox)(f, "cmbPref").SelectedValue
                    address = Item(Of TextBox)(f, "txtAddress1").Text
                    f.IsChanged = False
                    f.Close()
                End Sub).Run(New FormEditCustomer(EditMode.Insert, -1))

        Assert.Equal("100-0005", zip)
        Assert.Equal(13, pref)
        Assert.Equal("千代田区丸の内", address)
    End Sub

    <Fact>
    Public Sub SelectTantou_SetsTheCheckedStaffOnTheCustomer()
        TestDataBase.Insert("M_TANTOU", "TANTOU_ID", 1, "TANTOU_CODE", "1", "TANTOU_NAME", "田中", "ENABLED", 1)
        TestDataBase.Insert("M_TANTOU", "TANTOU_ID", 2, "TANTOU_CODE", "2", "TANTOU_NAME", "高橋", "ENABLED", 1)
        TestDataBase.Insert("M_TANTOU", "TANTOU_ID", 3, "TANTOU_CODE", "3", "TANTOU_NAME", "伊藤", "ENABLED", 0)
        Dim id As Long = AddCustomer("1", "一番")
        Dim items() As String = Nothing, names As String = Nothing
        Call New UiScript().
            On(Of FormEditCustomer)(Sub(f) Item(Of Button)(f, "btnSelectTantou").PerformClick()).
            On(Of DialogSelectCustomerTantou)(
                Sub(d)
                    Dim clb As CheckedListBox = Item(Of CheckedListBox)(d, "clbTantou")
                    items = clb.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
                    clb.SetItemChecked(0, True)
                    clb.SetItemChecked(1, True)
                    Item(Of Button)(d, "btnOK").PerformClick()
                End Sub).
            On(Of FormEditCustomer)(
                Sub(f)
                    names = Item(Of TextBox)(f, "txtTantouNames").Text
                    Item(Of ToolStripButton)(f, "tsbSave").PerformClick()
                End Sub).Run(New FormEditCustomer(EditMode.Update, id))

        Assert.Equal({"田中", "高橋"}, items)
        Assert.Equal("田中, 高橋", names)
        Assert.Equal("<1><2>", Scalar("SELECT CUSTOMER_TANTOU_ID FROM M_CUSTOMER"))
    End Sub
#End Region

#Region "The pickers the other jobs call"
    <Fact>
    Public Sub SelectCustomer_FindsByKeywordAndReturnsTheChosen()
        AddCustomer("1", "山田商店")
        AddCustomer("2", "佐藤工務店")
        Dim dlg As New DialogSelectCustomer()
        Dim listed As Integer
        Dim chosen As String = Nothing
        Call New UiScript().On(Of DialogSelectCustomer)(
            Sub(d)
                Dim usc As ucSelectCustomer = Item(Of ucSelectCustomer)(d, "usc")
                Item(Of TextBox)(usc, "txtKeyword").Text = "工務"
                Item(Of Button)(usc, "btnSearch").PerformClick()
                listed = Item(Of DataGridView)(usc, "dgv").Rows.Count
                chosen = d.SelectedCustomerData.CustomerName
                Item(Of Button)(d, "btnOK").PerformClick()
            End Sub).Run(dlg)

        Assert.Equal(1, listed)
        Assert.Equal("佐藤工務店", chosen)
    End Sub

    <Fact>
    Public Sub InsertCustomerFromSales_RegistersTheNameUnderTheNextCode()
        AddCustomer("7", "七番")
        Dim newId As Long, name As String = Nothing
        Dim dlg As New DialogInsertCustomerFromSales("売上の顧客")
        Call New UiScript().On(Of DialogInsertCustomerFromSales)(
            Sub(d)
                Item(Of Button)(d, "btnOK").PerformClick()
                newId = d.NewCustomerId
                name = d.CustomerName
            End Sub).Run(dlg)

        Assert.Equal("売上の顧客", name)
        Assert.Equal("8", CustomerData.Load(newId).CustomerCode)
    End Sub

    <Fact>
    Public Sub InitOfficialComboBox_ListsABlankThenTheCustomersPeople()
        Dim id As Long = AddCustomer("1", "一番", "佐藤", "鈴木")
        AddCustomer("2", "二番", "高橋")
        Dim cmb As New ComboBox()
        CustomerData.InitOfficialComboBox(cmb, id, "")
        Assert.Equal({"", "佐藤", "鈴木"}, cmb.Items.Cast(Of String).ToArray())
    End Sub
#End Region

End Class
