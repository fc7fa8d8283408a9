''' <summary>
''' 顧客情報の購買履歴タブ（ucCustomerSales）。ucCustomerSales と一緒にビルドに入る。
''' </summary>
Partial Class FormEditCustomer

    Private ucSales As ucCustomerSales

    Private Sub HostSalesTab()
        ' The customer is assigned before Initialize. The four actions then link the toolbar and
        ' the first showing of the tab to this control.
        ucSales = New ucCustomerSales With {.Dock = DockStyle.Fill, .Customer = customer, .OwnerForm = Me}
        tpSales.Controls.Add(ucSales)
        ucSales.Initialize()
        AddDataTab(tpSales, AddressOf ucSales.InsertData, AddressOf ucSales.UpdateData,
                   AddressOf ucSales.DeleteData, AddressOf ucSales.Reload)
    End Sub

End Class
