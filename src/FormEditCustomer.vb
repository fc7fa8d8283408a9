Imports Dsr.DB
Imports TelreLin.Utility

''' <summary>
''' 顧客情報－新規登録／修正／削除－：基本・補足・関係者の情報と、顧客の対応履歴・購買履歴・お知らせ・サマリーのタブ
''' </summary>
''' <remarks>
''' 対応履歴・購買履歴・お知らせ・サマリーのタブのユーザーコントロールは FormEditCustomer.Contact.vb などの
''' 部分クラスが置いて AddDataTab で登録する。登録されなかったタブは表示しない。
''' </remarks>
Public Class FormEditCustomer

    ''' <summary>タブのデータの追加・修正・削除・再表示（できない操作は Nothing）</summary>
    Private Class DataTab
        Public Insert As Action
        Public Update As Action
        Public Delete As Action
        Public Reload As Action
        ''' <summary>
        ''' This is set once Reload has run for the tab, so selecting the tab again does not query
        ''' again.
        ''' </summary>
        Public Loaded As Boolean
    End Class

    Private thisEditMode As EditMode
    Private ReadOnly thisCustomerId As Long
    ''' <summary>
    ''' The customer is created in Load, either new or read from the database. Everything that reads
    ''' it, including the tab hosts and GetDataFromControls, runs after that point.
    ''' </summary>
    Private customer As CustomerData = Nothing
    ''' <summary>
    ''' Any page that is not a key here shows no data buttons, and HostDataTabs removes the four
    ''' data pages that are missing from it.
    ''' </summary>
    Private ReadOnly dataTabs As New Dictionary(Of TabPage, DataTab)
    ''' <summary>
    ''' This maps the requested tab index to its page so Load can select the tab to open.
    ''' </summary>
    Private ReadOnly tabPages As Dictionary(Of CustomerTabIndex, TabPage)

    ''' <summary>開いた時に表示するタブ（既定は Ini.Customer.DefaultOpenTab）</summary>
    Public Property SelectedTabIndex As CustomerTabIndex

#Region "顧客データのタブ（部分クラスが実装する）"
    Partial Private Sub HostContactTab()
    End Sub
    Partial Private Sub HostSalesTab()
    End Sub
    Partial Private Sub HostEventTab()
    End Sub
    Partial Private Sub HostSummaryTab()
    End Sub

    ''' <summary>タブの操作を登録する（ツールバーの追加・修正・削除、初めて表示した時の再表示）</summary>
    Private Sub AddDataTab(ByVal page As TabPage, ByVal insert As Action, ByVal update As Action, ByVal delete As Action, ByVal reload As Action)
        ' Assigning by key replaces any earlier registration for the same page.
        dataTabs(page) = New DataTab With {.Insert = insert, .Update = update, .Delete = delete, .Reload = reload}
    End Sub
#End Region

    Public Sub New(ByVal edit_mode As EditMode, ByVal customer_id As Long)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        thisEditMode = edit_mode
        thisCustomerId = customer_id
        ' The setting is only the default; the caller can set SelectedTabIndex between
        ' construction and Load.
        SelectedTabIndex = CType(Ini.Customer.DefaultOpenTab, CustomerTabIndex)
        tabPages = New Dictionary(Of CustomerTabIndex, TabPage) From {
            {CustomerTabIndex.Basic, tpBasic}, {CustomerTabIndex.Extra, tpExtra}, {CustomerTabIndex.Official, tpOfficial},
            {CustomerTabIndex.Contact, tpContact}, {CustomerTabIndex.Sales, tpSales}, {CustomerTabIndex.Event, tpEvent},
            {CustomerTabIndex.Summary, tpSummary}}
        EscapeButton = tsbExit
    End Sub

#Region "フォームイベント"
    Private Sub FormEditCustomer_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The combo lists must be filled before SetDataToControls sets their SelectedValue.
        InitControls()

        If thisEditMode = EditMode.Insert Then
            ' A new customer gets type 0 when the setting is 0 and type 1 otherwise, and the
            ' registration date is today as text.
            customer = New CustomerData With {.CustomerTypeId = If(Ini.Customer.CustomerType = 0, 0, 1),
                                              .RegistDate = Now.ToString("yyyy/MM/dd")}
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                ' A fresh code is read from the database to fill in, and CheckInputData still
                ' checks it when saving.
                customer.CustomerCode = CustomerData.GetNewCustomerCode(ma)
            End Using
        Else
            customer = CustomerData.Load(thisCustomerId)
            If customer Is Nothing Then
                ' Insert never reaches this point, so the title can only say Delete or Update.
                Text = String.Format(Text, If(thisEditMode = EditMode.Delete, "削除", "修正"))
                MsgBox("顧客データが見つかりません。", MsgBoxStyle.Exclamation, "顧客情報")
                IsChanged = False
                ' The flag is cleared so closing does not ask to save, and Close is posted with
                ' BeginInvoke so it runs after Load returns.
                BeginInvoke(New MethodInvoker(AddressOf Close))
                Return
            End If
        End If
        SetDataToControls()

        Select Case thisEditMode
            Case EditMode.Insert
                Text = String.Format(Text, "新規登録")
            Case EditMode.Update
                Text = String.Format(Text, "修正")
            Case EditMode.Delete
                Text = String.Format(Text, "削除")
                ' 削除画面は内容を表示するだけ
                ComFunction.DisableControls(tc)
                ' The officials grid is re-enabled as read-only, so its rows can still be scrolled
                ' and selected while adding and deleting rows stays blocked.
                dgvOfficial.Enabled = True
                dgvOfficial.ReadOnly = True
                dgvOfficial.AllowUserToAddRows = False
                dgvOfficial.AllowUserToDeleteRows = False
        End Select
        ' Only one of Save and Delete is ever visible.
        tsbSave.Visible = (thisEditMode <> EditMode.Delete)
        tsbDelete.Visible = (thisEditMode = EditMode.Delete)

        ' The officials grid gets no Reload because SetDataToControls already filled its rows.
        AddDataTab(tpOfficial, AddressOf InsertOfficial, AddressOf UpdateOfficial, AddressOf DeleteOfficial, Nothing)
        ' In Delete every registration is dropped, so the officials tab shows no data buttons and
        ' HostDataTabs removes all four data pages.
        If thisEditMode = EditMode.Delete Then dataTabs.Clear()
        HostDataTabs()

        ' 開くタブ（表示していないタブなら基本情報）
        Dim page As TabPage = Nothing
        ' The form falls back to the basic tab when the requested page was removed. For example,
        ' Contact is requested for a new customer.
        If tabPages.TryGetValue(SelectedTabIndex, page) AndAlso tc.TabPages.Contains(page) Then
            tc.SelectedTab = page
        Else
            tc.SelectedTab = tpBasic
        End If
        ' This is called directly because setting SelectedTab to the page that is already selected
        ' raises no SelectedIndexChanged.
        SelectDataTab()

        ' The flag is reset last, after every control has been filled.
        IsChanged = False
    End Sub

    Private Sub FormEditCustomer_NeedToSave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedToSave
        ' The delete view has nothing to save. Otherwise the save goes through the Save button, so
        ' the switch to Update after an insert also happens.
        If thisEditMode = EditMode.Delete Then Exit Sub
        tsbSave.PerformClick()
    End Sub

    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tc.SelectedIndexChanged
        SelectDataTab()
    End Sub
#End Region

#Region "初期化・表示"
    ''' <summary>コンボボックスの一覧と、利用者が名付けた項目名</summary>
    Private Sub InitControls()
        SpecialItem.Reload()
        lblGroup.Text = SpecialItem.Master1
        lblJob.Text = SpecialItem.Master2
        lblSpecialDay1.Text = SpecialItem.Day1
        lblSpecialDay2.Text = SpecialItem.Day2
        lblSpecialDay3.Text = SpecialItem.Day3
        lblSpecialText1.Text = SpecialItem.Text1
        lblSpecialText2.Text = SpecialItem.Text2
        lblSpecialText3.Text = SpecialItem.Text3
        lblSpecialText4.Text = SpecialItem.Text4
        lblSpecialText5.Text = SpecialItem.Text5
        lblSpecialMemo1.Text = SpecialItem.Memo1
        lblSpecialMemo2.Text = SpecialItem.Memo2
        lblSpecialMemo3.Text = SpecialItem.Memo3

        ' The -1 blank item lets an unset gender be shown and saved as -1.
        InitComboBox(cmbGender, New ComboItem() {New ComboItem(-1, ""),
                                                 New ComboItem(1, Gender.GetGenderStr(1)),
                                                 New ComboItem(2, Gender.GetGenderStr(2)),
                                                 New ComboItem(3, Gender.GetGenderStr(3))})
        InitComboBox(cmbGroup, DataBase.Master.GetGroupComboItems(""))
        InitComboBox(cmbJob, DataBase.Master.GetJobComboItems(""))
        InitComboBox(cmbPref, Prefectural.GetPrefComboItems(""))
        InitComboBox(cmbWorkPlacePref, Prefectural.GetPrefComboItems(""))

        ' The type column holds ComboItem objects, which OfficialTypeItem and OfficialTypeId both
        ' rely on.
        colOfficialType.Items.AddRange(DataBase.Master.GetOfficialTypeComboItems(""))
    End Sub

    Private Shared Sub InitComboBox(ByVal cmb As ComboBox, ByVal items As ComboItem())
        ' The members are set before DataSource, so the binding uses them as soon as the list is
        ' attached.
        cmb.ValueMember = "Id"
        cmb.DisplayMember = "Name"
        cmb.DataSource = items
    End Sub

    Private Sub SetDataToControls()
        With customer
            txtCustomerCode.Text = .CustomerCode
            ' Any type other than 1 is shown as type 0.
            rdoCustomerType0.Checked = (.CustomerTypeId <> 1)
            rdoCustomerType1.Checked = (.CustomerTypeId = 1)
            txtCustomerName.Text = .CustomerName
            txtCustomerKana.Text = .CustomerKana
            txtCustomerRyaku.Text = .CustomerRyaku
            txtCustomerRyaku2.Text = .CustomerRyaku2
            cmbGender.SelectedValue = .GenderId
            txtBirthDate.Text = .BirthDate
            txtRegistDate.Text = .RegistDate
            txtTel1.Text = .Tel1
            txtTel1Memo.Text = .Tel1Memo
            txtTel2.Text = .Tel2
            txtTel2Memo.Text = .Tel2Memo
            txtTel3.Text = .Tel3
            txtTel3Memo.Text = .Tel3Memo
            txtFax.Text = .Fax
            txtMail.Text = .Mail
            txtMobileMail.Text = .MobileMail
            cmbGroup.SelectedValue = .GroupId
            cmbJob.SelectedValue = .JobId
            txtZipCode.Text = .ZipCode
            cmbPref.SelectedValue = .PrefId
            txtAddress1.Text = .Address1
            txtAddress2.Text = .Address2
            txtUrl.Text = .Url
            ' TantouId is the "<id>…" string, shown here as names separated by commas.
            txtTantouNames.Text = String.Join(", ", DataBase.Master.GetTantouNames(.TantouId))

            txtWorkPlaceName.Text = .WorkPlaceName
            txtWorkPlaceKana.Text = .WorkPlaceKana
            txtWorkPlaceUnit.Text = .WorkPlaceUnit
            txtWorkPlacePost.Text = .WorkPlacePost
            txtWorkPlaceTel.Text = .WorkPlaceTel
            txtWorkPlaceZipCode.Text = .WorkPlaceZipCode
            cmbWorkPlacePref.SelectedValue = .WorkPlacePrefId
            txtWorkPlaceAddress1.Text = .WorkPlaceAddress1
            txtWorkPlaceAddress2.Text = .WorkPlaceAddress2
            txtSpecialDay1.Text = .SpecialDay1
            txtSpecialDay2.Text = .SpecialDay2
            txtSpecialDay3.Text = .SpecialDay3
            txtSpecialText1.Text = .SpecialText1
            txtSpecialText2.Text = .SpecialText2
            txtSpecialText3.Text = .SpecialText3
            txtSpecialText4.Text = .SpecialText4
            txtSpecialText5.Text = .SpecialText5
            txtSpecialMemo1.Text = .SpecialMemo1
            txtSpecialMemo2.Text = .SpecialMemo2
            txtSpecialMemo3.Text = .SpecialMemo3
        End With

        dgvOfficial.Rows.Clear()
        For Each o As CustomerData.Official In customer.Officials
            ' The type cell takes a ComboItem from the column's own list, and an unknown type
            ' shows that list's first item.
            dgvOfficial.Rows.Add(OfficialTypeItem(o.OfficialTypeId), o.OfficialName, o.OfficialKana, o.OfficialPost,
                                 o.OfficialTel, o.OfficialMail, o.OfficialMemo)
        Next
    End Sub

    Private Sub GetDataFromControls()
        With customer
            .CustomerCode = txtCustomerCode.Text
            .CustomerTypeId = If(rdoCustomerType1.Checked, 1, 0)
            .CustomerName = txtCustomerName.Text
            .CustomerKana = txtCustomerKana.Text
            .CustomerRyaku = txtCustomerRyaku.Text
            .CustomerRyaku2 = txtCustomerRyaku2.Text
            ' An empty selection returns Nothing and is stored as -1, as are the other combo boxes
            ' below.
            .GenderId = CInt(If(cmbGender.SelectedValue, -1))
            .BirthDate = txtBirthDate.Text
            .RegistDate = txtRegistDate.Text
            .Tel1 = txtTel1.Text
            .Tel1Memo = txtTel1Memo.Text
            .Tel2 = txtTel2.Text
            .Tel2Memo = txtTel2Memo.Text
            .Tel3 = txtTel3.Text
            .Tel3Memo = txtTel3Memo.Text
            .Fax = txtFax.Text
            .Mail = txtMail.Text
            .MobileMail = txtMobileMail.Text
            .GroupId = CInt(If(cmbGroup.SelectedValue, -1))
            .JobId = CInt(If(cmbJob.SelectedValue, -1))
            .ZipCode = txtZipCode.Text
            .PrefId = CInt(If(cmbPref.SelectedValue, -1))
            .Address1 = txtAddress1.Text
            .Address2 = txtAddress2.Text
            .Url = txtUrl.Text

            .WorkPlaceName = txtWorkPlaceName.Text
            .WorkPlaceKana = txtWorkPlaceKana.Text
            .WorkPlaceUnit = txtWorkPlaceUnit.Text
            .WorkPlacePost = txtWorkPlacePost.Text
            .WorkPlaceTel = txtWorkPlaceTel.Text
            .WorkPlaceZipCode = txtWorkPlaceZipCode.Text
            .WorkPlacePrefId = CInt(If(cmbWorkPlacePref.SelectedValue, -1))
            .WorkPlaceAddress1 = txtWorkPlaceAddress1.Text
            .WorkPlaceAddress2 = txtWorkPlaceAddress2.Text
            .SpecialDay1 = txtSpecialDay1.Text
            .SpecialDay2 = txtSpecialDay2.Text
            .SpecialDay3 = txtSpecialDay3.Text
            .SpecialText1 = txtSpecialText1.Text
            .SpecialText2 = txtSpecialText2.Text
            .SpecialText3 = txtSpecialText3.Text
            .SpecialText4 = txtSpecialText4.Text
            .SpecialText5 = txtSpecialText5.Text
            .SpecialMemo1 = txtSpecialMemo1.Text
            .SpecialMemo2 = txtSpecialMemo2.Text
            .SpecialMemo3 = txtSpecialMemo3.Text

            ' 氏名のない関係者の行は保存しない
            .Officials.Clear()
            For Each row As DataGridViewRow In dgvOfficial.Rows
                Dim name As String = CStr(If(row.Cells(colOfficialName.Index).Value, ""))
                ' New rows and rows without a name are skipped. For example, a row with only a
                ' phone number is dropped when saving.
                If row.IsNewRow OrElse name = "" Then Continue For
                .Officials.Add(New CustomerData.Official With {
                    .OfficialTypeId = OfficialTypeId(row.Cells(colOfficialType.Index).Value),
                    .OfficialName = name,
                    .OfficialKana = CStr(If(row.Cells(colOfficialKana.Index).Value, "")),
                    .OfficialPost = CStr(If(row.Cells(colOfficialPost.Index).Value, "")),
                    .OfficialTel = CStr(If(row.Cells(colOfficialTel.Index).Value, "")),
                    .OfficialMail = CStr(If(row.Cells(colOfficialMail.Index).Value, "")),
                    .OfficialMemo = CStr(If(row.Cells(colOfficialMemo.Index).Value, ""))})
            Next
        End With
    End Sub

    ''' <summary>
    ''' 修正画面でだけ顧客データのタブを置く。置かれなかったタブは外す。
    ''' </summary>
    Private Sub HostDataTabs()
        ' Only Update hosts the four data tabs, so Insert and Delete never show them.
        If thisEditMode = EditMode.Update Then
            HostContactTab()
            HostSalesTab()
            HostEventTab()
            HostSummaryTab()
        End If
        For Each page As TabPage In New TabPage() {tpContact, tpSales, tpEvent, tpSummary}
            ' Pages not registered by a host are taken out of tc. SwitchToUpdate adds them back
            ' before it calls this again.
            If Not dataTabs.ContainsKey(page) Then tc.TabPages.Remove(page)
        Next
    End Sub

    ''' <summary>表示中のタブに合わせてツールバーを切り替え、初めて表示したタブは読み込む</summary>
    Private Sub SelectDataTab()
        Dim dt As DataTab = Nothing
        ' A tab with no registration, such as basic or extra, hides all three data buttons.
        dataTabs.TryGetValue(tc.SelectedTab, dt)
        tsbDataInsert.Visible = (dt IsNot Nothing)
        tsbDataUpdate.Visible = (dt IsNot Nothing)
        tsbDataDelete.Visible = (dt IsNot Nothing)
        If dt Is Nothing Then Exit Sub

        tsbDataInsert.Enabled = (dt.Insert IsNot Nothing)
        tsbDataUpdate.Enabled = (dt.Update IsNot Nothing)
        tsbDataDelete.Enabled = (dt.Delete IsNot Nothing)
        ' Loaded is set before Reload so that reentering during the reload does not load twice.
        ' Tabs with no Reload, like the officials grid, are never marked as loaded.
        If Not dt.Loaded AndAlso dt.Reload IsNot Nothing Then
            dt.Loaded = True
            dt.Reload()
        End If
    End Sub
#End Region

#Region "ツールバー"
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSave.Click, tsbDelete.Click, tsbExit.Click
        Select Case True
            Case sender Is tsbSave
                ' SaveData returns False when permission is missing or input is invalid, and the
                ' form stays open.
                If Not SaveData() Then Exit Sub
                If thisEditMode = EditMode.Insert AndAlso Ini.Customer.InsertedAction <> 0 Then
                    ' 登録後も続けて開いておく設定なら、修正画面に切り替えて顧客データのタブを出す
                    SwitchToUpdate()
                    Exit Sub
                End If
                DialogResult = DialogResult.OK
                Close()

            Case sender Is tsbDelete
                If Not DeleteData() Then Exit Sub
                DialogResult = DialogResult.OK
                Close()

            Case sender Is tsbExit
                Close()
        End Select
    End Sub

    Private Sub tsbData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDataInsert.Click, tsbDataUpdate.Click, tsbDataDelete.Click
        Dim dt As DataTab = Nothing
        If Not dataTabs.TryGetValue(tc.SelectedTab, dt) Then Exit Sub
        ' A sender that is neither Insert nor Update is treated as Delete.
        Dim act As Action = If(sender Is tsbDataInsert, dt.Insert, If(sender Is tsbDataUpdate, dt.Update, dt.Delete))
        ' A Nothing action does nothing, matching the button being disabled.
        If act IsNot Nothing Then act()
    End Sub

    Private Sub SwitchToUpdate()
        ' The mode is switched first so that HostDataTabs hosts the four data tabs.
        thisEditMode = EditMode.Update
        Text = "顧客情報－修正－"
        Dim page As TabPage = tc.SelectedTab
        For Each p As TabPage In New TabPage() {tpContact, tpSales, tpEvent, tpSummary}
            ' These pages were removed in Load for Insert, so they are added back at the end.
            ' HostDataTabs then removes any page that is still not registered.
            tc.TabPages.Add(p)
        Next
        HostDataTabs()
        ' The user stays on the tab they had open before the pages were added.
        tc.SelectedTab = page
    End Sub
#End Region

#Region "関係者"
    Private Sub InsertOfficial()
        ' Any open cell edit is committed before the new row is added and focused.
        dgvOfficial.EndEdit()
        ' OfficialTypeItem(-1) gives the list item equal to -1, or the first item. The caret then
        ' goes to the name cell of the new row.
        Dim index As Integer = dgvOfficial.Rows.Add(OfficialTypeItem(-1))
        dgvOfficial.CurrentCell = dgvOfficial.Rows(index).Cells(colOfficialName.Index)
        dgvOfficial.BeginEdit(True)
    End Sub

    Private Sub UpdateOfficial()
        If dgvOfficial.CurrentCell Is Nothing Then Exit Sub
        dgvOfficial.BeginEdit(True)
    End Sub

    Private Sub DeleteOfficial()
        dgvOfficial.EndEdit()
        ' Rows are gathered from the selected cells, made distinct, and copied with ToList before
        ' removal, because removing rows changes the selection being enumerated. The new-row
        ' placeholder is left in place.
        For Each row As DataGridViewRow In dgvOfficial.SelectedCells.Cast(Of DataGridViewCell).Select(Function(c) c.OwningRow).Distinct().ToList()
            If Not row.IsNewRow Then dgvOfficial.Rows.Remove(row)
        Next
    End Sub

    ''' <summary>区分の一覧の項目（一覧にない区分は空欄）</summary>
    Private Function OfficialTypeItem(ByVal official_type_id As Integer) As ComboItem
        Dim items = colOfficialType.Items.Cast(Of ComboItem)()
        ' When no item equals the ID, the first list item is used.
        Return If(items.FirstOrDefault(Function(i) i.Equals(official_type_id)), items.First())
    End Function

    ''' <summary>区分の欄の値（一覧の項目、または選んだ区分名）の区分ID</summary>
    Private Function OfficialTypeId(ByVal value As Object) As Integer
        Dim item As ComboItem = TryCast(value, ComboItem)
        ' A value that is not a ComboItem, such as a chosen type name, is matched by name, and an
        ' unmatched value or Nothing gives -1.
        If item Is Nothing Then item = colOfficialType.Items.Cast(Of ComboItem).FirstOrDefault(Function(i) i.Name = CStr(If(value, "")))
        Return If(item Is Nothing, -1, CInt(item.Id))
    End Function

    Private Sub dgvOfficial_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgvOfficial.DataError
        ' 区分の欄は選んだ区分名のままでもよい（OfficialTypeId で区分IDにする）
        If e.ColumnIndex = colOfficialType.Index Then e.ThrowException = False
    End Sub
#End Region

#Region "入力補助"
    Private Sub btnSearchAddress_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearchAddress1.Click, btnSearchAddress2.Click
        ' The first button fills the home address fields, and the other fills the workplace
        ' fields.
        Dim zip As TextBox = If(sender Is btnSearchAddress1, txtZipCode, txtWorkPlaceZipCode)
        Dim pref As ComboBox = If(sender Is btnSearchAddress1, cmbPref, cmbWorkPlacePref)
        Dim address As TextBox = If(sender Is btnSearchAddress1, txtAddress1, txtWorkPlaceAddress1)
        Using dlg As New DialogSearchAddress(zip.Text)
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            zip.Text = dlg.SelectedZipcode
            pref.SelectedValue = dlg.SelectedPrefNumber
            address.Text = dlg.SelectedAddress
        End Using
        address.Focus()
        ' The caret goes to the end of the address so the user can keep typing after the found
        ' part.
        address.SelectionStart = address.TextLength
    End Sub

    Private Sub btnSelectTantou_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectTantou.Click
        ' The dialog receives the current "<id>…" string and, for a saved customer, can pull in
        ' that customer's own tantou.
        Using dlg As New DialogSelectCustomerTantou(customer.CustomerId, customer.TantouId)
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The data object is changed directly and only on OK, since no input control holds the
            ' IDs.
            customer.TantouId = dlg.TantouId
        End Using
        txtTantouNames.Text = String.Join(", ", DataBase.Master.GetTantouNames(customer.TantouId))
        ' The flag is set by hand because changing customer.TantouId touches no input control.
        IsChanged = True
    End Sub
#End Region

#Region "保存・削除"
    ''' <summary>入力を確かめて保存する（保存できなければ False）</summary>
    Private Function SaveData() As Boolean
        If Not DataBase.CheckWritePermission(True) Then Return False
        ' The grid edit is ended first, so the cell still being typed in is included in the check
        ' and in GetDataFromControls.
        dgvOfficial.EndEdit()
        If Not CheckInputData() Then Return False

        ' The input is copied into customer only after it passes the check, so a failed check
        ' leaves customer as it was.
        GetDataFromControls()
        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ' Save and Commit share one transaction, so the customer is written as a single unit.
            customer.Save(ma)
            ma.Commit()
        End Using
        IsChanged = False
        Return True
    End Function

    ''' <summary>顧客番号（空・数字以外・他の顧客と重複）と顧客名を確かめる</summary>
    Private Function CheckInputData() As Boolean
        ' The name is checked only when the code passes, so one message shows at a time and focus
        ' goes to the field that failed.
        Dim message As String = CustomerData.CheckCustomerCode(txtCustomerCode.Text, customer.CustomerId)
        Dim target As Control = txtCustomerCode
        If message = "" AndAlso txtCustomerName.Text = "" Then
            message = "顧客名が入力されていません。"
            target = txtCustomerName
        End If
        If message = "" Then Return True

        MsgBox(message, MsgBoxStyle.Information, Text)
        ' Both checked fields are on the basic tab, so that tab is selected before focusing.
        tc.SelectedTab = tpBasic
        target.Focus()
        Return False
    End Function

    Private Function DeleteData() As Boolean
        If Not DataBase.CheckWritePermission(True) Then Return False
        Dim message As String = "この顧客を削除します。" & vbLf &
                                "顧客の対応履歴・お知らせ・スケジュール・売上も削除されます。" & vbLf &
                                "この操作は取り消すことができません。" & vbLf & vbLf &
                                "実行してもよろしいですか？"
        ' Any answer other than Yes cancels, and the form stays open.
        If MsgBox(message, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, Text) <> MsgBoxResult.Yes Then Return False

        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ' The deletion runs in its own transaction and takes effect only when it is committed.
            customer.Delete(ma)
            ma.Commit()
        End Using
        Return True
    End Function
#End Region

End Class
