Imports Dsr.DB
Imports TelreLin
Imports TelreLin.Tests.FormRunner

''' <summary>
''' The customer jobs from the main window (list, new, open and change, delete, bulk edit and delete, columns),
''' the customer form's tabs, address search and pickers, and the rules they rest on: the new code per
''' Ini.Customer.NewCodeType and the code checks.
''' </summary>
Public Class CustomerTests

    Public Sub New()
        TestDataBase.Create("customers")
        ' A user who can log in, so that the main window does not offer the user master.
        TestDataBase.Insert("M_TANTOU", "TANTOU_ID", 1, "TANTOU_CODE", "1", "TANTOU_NAME", "田中", "LOGIN_ID", "tanaka", "ENABLED", 1)
        Ini.Customer.SortColumn = "VAL(CUSTOMER_CODE)"
        Ini.Customer.SortDirection = "ASC"
        Ini.Customer.RowsLimit = 1000
        Ini.Customer.NewCodeType = 0
        Ini.Customer.DefaultOpenTab = 0
        ' Closing the main window asks about a backup only when this is on.
        Ini.Basic.ConfirmBackup = False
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

    Private Shared Function Grid(ByVal main As FormMain) As DataGridView
        Return Field(Of DataGridView)(main, "dgvCustomer")
    End Function

    ''' <summary>Selects rows of the list as clicks with Ctrl do; the first becomes the current row.</summary>
    Private Shared Sub SelectRows(ByVal dgv As DataGridView, ByVal ParamArray indexes() As Integer)
        dgv.CurrentCell = dgv.Rows(indexes(0)).Cells(0)
        dgv.ClearSelection()
        For Each i As Integer In indexes
            dgv.Rows(i).Selected = True
        Next
    End Sub

    Private Shared Function Headers(ByVal dgv As DataGridView) As String()
        Return dgv.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray()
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

        Dim main As New FormMain()
        Dim shown() As String = Nothing, codes As List(Of String) = Nothing, width As Integer
        Call New FormRunner().Run(main,
            Sub()
                shown = Headers(Grid(main))
                codes = Column(Grid(main), 0)
                width = Grid(main).Columns(0).Width
            End Sub)

        Assert.Equal({"顧客番号", "顧客名"}, shown)
        Assert.Equal({"10", "2"}, codes)
        Assert.Equal(80, width)
    End Sub

    <Fact>
    Public Sub New_FromTheMainWindow_SavesTheCustomerWithTheNextCodeAndItsPeople()
        AddCustomer("0041", "既存")
        Dim main As New FormMain()
        Dim code As String = Nothing, names As List(Of String) = Nothing
        Call New FormRunner().Run(main,
            Sub() Click(main, "tsbCustomerNew"),
            [When](Of FormEditCustomer)(
                Sub(f)
                    code = Field(Of TextBox)(f, "txtCustomerCode").Text
                    Field(Of TextBox)(f, "txtCustomerName").Text = "山田商店"
                    Field(Of TabControl)(f, "tc").SelectedTab = Field(Of TabPage)(f, "tpOfficial")
                    Field(Of ToolStripButton)(f, "tsbDataInsert").PerformClick()
                    Dim dgv As DataGridView = Field(Of DataGridView)(f, "dgvOfficial")
                    dgv.EditingControl.Text = "山田一郎"
                    dgv.EndEdit()
                    Field(Of ToolStripButton)(f, "tsbSave").PerformClick()
                End Sub),
            [When](Of FormMain)(Sub(m) names = Column(Grid(m), 1)))

        Assert.Equal("0042", code)
        Assert.Equal({"既存", "山田商店"}, names)
        Assert.Equal("0042", Scalar("SELECT CUSTOMER_CODE FROM M_CUSTOMER WHERE CUSTOMER_NAME = '山田商店'"))
        Assert.Equal("山田一郎", Scalar("SELECT OFFICIAL_NAME FROM M_CUSTOMER_OFFICIAL"))
    End Sub

    <Fact>
    Public Sub Open_ByDoubleClick_ChangesTheCustomerAndItsPeople()
        AddCustomer("1", "一番")
        Dim id As Long = AddCustomer("2", "二番", "佐藤", "鈴木")
        Dim main As New FormMain()
        Dim name As String = Nothing
        Call New FormRunner().Run(main,
            Sub()
                SelectRows(Grid(main), 1)
                main.BeginInvoke(New Action(Sub() GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid(main), {New DataGridViewCellEventArgs(0, 1)})))
            End Sub,
            [When](Of FormEditCustomer)(
                Sub(f)
                    name = Field(Of TextBox)(f, "txtCustomerName").Text
                    Field(Of TextBox)(f, "txtTel1").Text = "03-1111-2222"
                    Field(Of TabControl)(f, "tc").SelectedTab = Field(Of TabPage)(f, "tpOfficial")
                    Dim dgv As DataGridView = Field(Of DataGridView)(f, "dgvOfficial")
                    dgv.CurrentCell = dgv(1, 0)
                    Field(Of ToolStripButton)(f, "tsbDataDelete").PerformClick()
                    dgv.CurrentCell = dgv(1, 0)
                    Field(Of ToolStripButton)(f, "tsbDataUpdate").PerformClick()
                    dgv.EditingControl.Text = "鈴木次郎"
                    dgv.EndEdit()
                    Field(Of ToolStripButton)(f, "tsbSave").PerformClick()
                End Sub))

        Assert.Equal("二番", name)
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
        Dim names As List(Of String) = Nothing
        Dim runner As New FormRunner(DialogResult.Yes)
        runner.Run(main,
            Sub()
                SelectRows(Grid(main), 1)
                Click(main, "tsbCustomerDelete")
            End Sub,
            [When](Of FormEditCustomer)(Sub(f) Field(Of ToolStripButton)(f, "tsbDelete").PerformClick()),
            [When](Of FormMain)(Sub(m) names = Column(Grid(m), 1)))

        Assert.Equal({"残す"}, names)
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
        Call New FormRunner(DialogResult.Yes, DialogResult.Yes, DialogResult.OK).Run(main,
            Sub()
                SelectRows(Grid(main), 0, 2)
                Click(main, "mnuBulkEdit")
            End Sub,
            [When](Of FormBulkEditCustomer)(
                Sub(f)
                    Dim cell As DataGridViewCell = Field(Of DataGridView)(f, "dgvBulk").Rows(0).Cells("dgvBulk_Mail")
                    ' As typing does: the value and the change mark of the bulk row.
                    cell.Value = "info@example.jp"
                    cell.Tag = True
                    Field(Of ToolStripButton)(f, "tsbSet").PerformClick()
                    Field(Of ToolStripButton)(f, "tsbSave").PerformClick()
                    f.Close()
                End Sub))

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
        Dim runner As New FormRunner(DialogResult.OK)
        runner.Run(main,
            Sub()
                SelectRows(Grid(main), 0, 1)
                Click(main, "mnuBulkEdit")
            End Sub,
            [When](Of FormBulkEditCustomer)(
                Sub(f)
                    Field(Of DataGridView)(f, "dgvList").Rows(0).Cells("dgvList_CustomerCode").Value = code
                    Field(Of ToolStripButton)(f, "tsbSave").PerformClick()
                End Sub))

        Assert.Equal({message}, runner.Messages)
        Assert.Equal("1", Scalar("SELECT CUSTOMER_CODE FROM M_CUSTOMER WHERE CUSTOMER_NAME = '一番'"))
    End Sub

    <Fact>
    Public Sub BulkDelete_RemovesTheSelectedCustomers()
        AddCustomer("1", "一番")
        AddCustomer("2", "二番")
        AddCustomer("3", "三番")
        Dim main As New FormMain()
        Dim names As List(Of String) = Nothing
        Dim runner As New FormRunner(DialogResult.Yes, DialogResult.OK)
        runner.Run(main,
            Sub()
                SelectRows(Grid(main), 0, 2)
                Click(main, "mnuBulkDelete")
            End Sub,
            [When](Of FormBulkEditCustomer)(Sub(f) Field(Of ToolStripButton)(f, "tsbDelete").PerformClick()),
            [When](Of FormMain)(Sub(m) names = Column(Grid(m), 1)))

        Assert.Equal({"現在表示中の顧客を全て削除します。" & vbLf & "この動作は取り消すことができません。" & vbLf & vbLf & "実行してもよろしいですか？",
                      "削除されました。"}, runner.Messages)
        Assert.Equal({"二番"}, names)
    End Sub

    <Fact>
    Public Sub SelectColumns_Ok_RebuildsTheListColumns()
        AddCustomer("1", "一番")
        Dim main As New FormMain()
        Dim shown() As String = Nothing
        Call New FormRunner().Run(main,
            Sub() Click(main, "mnuSelectColumns"),
            [When](Of DialogSelectColumns)(
                Sub(f)
                    Dim all As ListBox = Field(Of ListBox)(f, "lbAllItem")
                    all.SelectedItem = all.Items.Cast(Of ColumnInfo).First(Function(c) c.PropertyName = "Address")
                    Field(Of Button)(f, "btnPlus").PerformClick()
                    Field(Of Button)(f, "btnOK").PerformClick()
                End Sub),
            [When](Of FormMain)(Sub(m) shown = Headers(Grid(m))))

        Assert.Equal("住所", shown.Last())
        Assert.Equal(10, shown.Length)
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
        Dim queued As New FormEditCustomer(EditMode.Update, id)
        If 0 <= selected Then queued.SelectedTabIndex = CType(selected, CustomerTabIndex)
        Dim shown As String = Nothing
        AddHandler queued.Shown,
            Sub()
                shown = Field(Of TabControl)(queued, "tc").SelectedTab.Name
                queued.Close()
            End Sub
        Dim main As New FormMain()
        Call New FormRunner().Run(main,
            Sub()
                ' A form that queues the customer form and closes, as FormContact's 顧客データ does.
                MoveForm.List.Add(queued)
                Dim f As New Form()
                AddHandler f.Shown, Sub() f.Close()
                GetType(FormMain).GetMethod("ShowForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {f})
            End Sub)

        Assert.Equal(page, shown)
    End Sub

    <Theory>
    <InlineData("", "一番", "顧客番号が入力されていません。")>
    <InlineData("1", "一番", "入力された顧客番号は他の顧客に使用されています。")>
    <InlineData("２", "一番", "不正な顧客番号です。" & vbLf & "顧客番号は数値で15桁まで入力できます。")>
    <InlineData("2", "", "顧客名が入力されていません。")>
    Public Sub Save_RefusesAMissingDuplicateOrNonNumericCodeAndAMissingName(ByVal code As String, ByVal name As String, ByVal message As String)
        AddCustomer("1", "一番")
        Dim f As New FormEditCustomer(EditMode.Insert, -1)
        Dim runner As New FormRunner(DialogResult.OK)
        runner.Run(f,
            Sub()
                Field(Of TextBox)(f, "txtCustomerCode").Text = code
                Field(Of TextBox)(f, "txtCustomerName").Text = name
                Field(Of ToolStripButton)(f, "tsbSave").PerformClick()
            End Sub)

        Assert.Equal({message}, runner.Messages)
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
        Dim f As New FormEditCustomer(EditMode.Insert, -1)
        Dim listed As List(Of String) = Nothing, zip As String = Nothing, pref As Object = Nothing, address As String = Nothing
        Call New FormRunner().Run(f,
            Sub()
                Field(Of TextBox)(f, "txtZipCode").Text = "100000"
                Click(f, "btnSearchAddress1")
            End Sub,
            [When](Of DialogSearchAddress)(
                Sub(d)
                    Dim dgv As DataGridView = Field(Of DataGridView)(d, "dgv")
                    listed = Column(dgv, 0)
                    dgv.ClearSelection()
                    dgv.Rows(2).Selected = True
                    Field(Of Button)(d, "btnOK").PerformClick()
                End Sub),
            [When](Of FormEditCustomer)(
                Sub(c)
                    zip = Field(Of TextBox)(c, "txtZipCode").Text
                    pref = Field(Of ComboBox)(c, "cmbPref").SelectedValue
                    address = Field(Of TextBox)(c, "txtAddress1").Text
                End Sub))

        Assert.Equal({"100-0000", "100-0001", "100-0005"}, listed)
        Assert.Equal("100-0005", zip)
        Assert.Equal(13, pref)
        Assert.Equal("千代田区丸の内", address)
    End Sub

    <Fact>
    Public Sub SelectTantou_SetsTheCheckedStaffOnTheCustomer()
        TestDataBase.Insert("M_TANTOU", "TANTOU_ID", 2, "TANTOU_CODE", "2", "TANTOU_NAME", "高橋", "ENABLED", 1)
        TestDataBase.Insert("M_TANTOU", "TANTOU_ID", 3, "TANTOU_CODE", "3", "TANTOU_NAME", "伊藤", "ENABLED", 0)
        Dim id As Long = AddCustomer("1", "一番")
        Dim f As New FormEditCustomer(EditMode.Update, id)
        Dim items() As String = Nothing, names As String = Nothing
        Call New FormRunner().Run(f,
            Sub() Click(f, "btnSelectTantou"),
            [When](Of DialogSelectCustomerTantou)(
                Sub(d)
                    Dim clb As CheckedListBox = Field(Of CheckedListBox)(d, "clbTantou")
                    items = clb.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
                    clb.SetItemChecked(0, True)
                    clb.SetItemChecked(1, True)
                    Field(Of Button)(d, "btnOK").PerformClick()
                End Sub),
            [When](Of FormEditCustomer)(
                Sub(c)
                    names = Field(Of TextBox)(c, "txtTantouNames").Text
                    Field(Of ToolStripButton)(c, "tsbSave").PerformClick()
                End Sub))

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
        Dim listed As Integer, chosen As String = Nothing
        Dim result As DialogResult = New FormRunner().Run(dlg,
            Sub()
                Dim usc As ucSelectCustomer = Field(Of ucSelectCustomer)(dlg, "usc")
                Field(Of TextBox)(usc, "txtKeyword").Text = "工務"
                Field(Of Button)(usc, "btnSearch").PerformClick()
                listed = Field(Of DataGridView)(usc, "dgv").Rows.Count
                chosen = dlg.SelectedCustomerData.CustomerName
                Field(Of Button)(dlg, "btnOK").PerformClick()
            End Sub)

        Assert.Equal(DialogResult.OK, result)
        Assert.Equal(1, listed)
        Assert.Equal("佐藤工務店", chosen)
    End Sub

    <Fact>
    Public Sub InsertCustomerFromSales_RegistersTheNameUnderTheNextCode()
        AddCustomer("7", "七番")
        Dim dlg As New DialogInsertCustomerFromSales("売上の顧客")
        Dim newId As Long, name As String = Nothing
        Call New FormRunner().Run(dlg,
            Sub()
                Field(Of Button)(dlg, "btnOK").PerformClick()
                newId = dlg.NewCustomerId
                name = dlg.CustomerName
            End Sub)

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
