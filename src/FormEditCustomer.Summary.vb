Imports TelreLin.Utility

''' <summary>
''' 顧客情報のサマリータブ（ucSummaryList）：種類とキーワードで絞った顧客の時系列。開く・CSV出力・印刷。
''' ucSummaryList と一緒にビルドに入る。
''' </summary>
Partial Class FormEditCustomer

    Private WithEvents ucSummary As ucSummaryList
    Private chkSummaryContact, chkSummarySchedule, chkSummaryEvent, chkSummarySales As CheckBox
    Private txtSummaryKeyword As TextBox
    Private WithEvents btnSummarySearch, btnSummaryCsv, btnSummaryPrint As Button

    Private Sub HostSummaryTab()
        ' 条件欄（変更の確認の対象にはしないので、フォームの読込後にここで作る）
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30, .WrapContents = False}
        ' Every kind starts checked, so the first load shows all four kinds.
        chkSummaryContact = SummaryCheckBox(pnl, "対応履歴")
        chkSummarySchedule = SummaryCheckBox(pnl, "スケジュール")
        chkSummaryEvent = SummaryCheckBox(pnl, "お知らせ")
        chkSummarySales = SummaryCheckBox(pnl, "売上")
        pnl.Controls.Add(New Label With {.Text = "キーワード", .AutoSize = True, .Margin = New Padding(12, 8, 3, 0)})
        txtSummaryKeyword = New TextBox With {.Width = 140, .Margin = New Padding(3, 5, 3, 0)}
        pnl.Controls.Add(txtSummaryKeyword)
        btnSummarySearch = SummaryButton(pnl, "表示")
        btnSummaryCsv = SummaryButton(pnl, "CSV出力")
        btnSummaryPrint = SummaryButton(pnl, "印刷")

        ' The customer ID is narrowed to Integer, which means the customer must already be loaded
        ' when this runs.
        ucSummary = New ucSummaryList With {.Dock = DockStyle.Fill, .CustomerId = CInt(customer.CustomerId)}
        tpSummary.Controls.Add(ucSummary)
        ' The panel is added after the list. With Top and Fill docking, the last control added is
        ' docked first, so the panel takes the top strip and the list fills the rest.
        tpSummary.Controls.Add(pnl)
        ucSummary.Initialize()
        ' No insert or delete is registered, so those buttons stay disabled. The Update button
        ' opens the selected entry, and ReloadSummary runs the first time the tab is shown.
        AddDataTab(tpSummary, Nothing, AddressOf ucSummary.Open, Nothing, AddressOf ReloadSummary)
    End Sub

    Private Shared Function SummaryCheckBox(ByVal pnl As Control, ByVal text As String) As CheckBox
        Dim chk As New CheckBox With {.Text = text, .Checked = True, .AutoSize = True, .Margin = New Padding(6, 7, 3, 0)}
        pnl.Controls.Add(chk)
        Return chk
    End Function

    Private Shared Function SummaryButton(ByVal pnl As Control, ByVal text As String) As Button
        Dim btn As New Button With {.Text = text, .Width = 70, .Margin = New Padding(3, 4, 3, 0)}
        pnl.Controls.Add(btn)
        Return btn
    End Function

    ''' <summary>選んだ種類とキーワードで、顧客の全担当者・全期間の最新 Ini.Customer.RowsLimit 件を表示する</summary>
    Private Sub ReloadSummary()
        ' The current check boxes and keyword are copied onto the list on every call, so Search,
        ' the first view and NeedReload all use what is on screen at that moment.
        ucSummary.ShowContact = chkSummaryContact.Checked
        ucSummary.ShowSchedule = chkSummarySchedule.Checked
        ucSummary.ShowEvent = chkSummaryEvent.Checked
        ucSummary.ShowSales = chkSummarySales.Checked
        ucSummary.Keyword = txtSummaryKeyword.Text
        ucSummary.GetDailyData(-1, Nothing, Nothing, False, Ini.Customer.RowsLimit)
    End Sub

    ''' <summary>
    ''' Whenever the list asks for a reload, it reloads with the filters currently on screen.
    ''' </summary>
    Private Sub ucSummary_NeedReload(ByVal sender As Object, ByVal e As EventArgs) Handles ucSummary.NeedReload
        ReloadSummary()
    End Sub

    Private Sub btnSummary_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSummarySearch.Click, btnSummaryCsv.Click, btnSummaryPrint.Click
        ' The sender decides the action: Search reloads with the current filters, while CSV and
        ' Print work on what the list already holds.
        Select Case True
            Case sender Is btnSummarySearch
                ReloadSummary()
            Case sender Is btnSummaryCsv
                ucSummary.OutputCsv()
            Case sender Is btnSummaryPrint
                ucSummary.Print()
        End Select
    End Sub

End Class
