''' <summary>
''' 顧客情報のお知らせタブ（ucCustomerEvent）。ucCustomerEvent と一緒にビルドに入る。
''' </summary>
Partial Class FormEditCustomer

    Private ucEvent As ucCustomerEvent

    Private Sub HostEventTab()
        ' The Customer and OwnerForm settings are in place before Initialize. The registered
        ' actions route the toolbar buttons and the first-view reload to this control.
        ucEvent = New ucCustomerEvent With {.Dock = DockStyle.Fill, .Customer = customer, .OwnerForm = Me}
        tpEvent.Controls.Add(ucEvent)
        ucEvent.Initialize()
        AddDataTab(tpEvent, AddressOf ucEvent.InsertData, AddressOf ucEvent.UpdateData,
                   AddressOf ucEvent.DeleteData, AddressOf ucEvent.Reload)
    End Sub

End Class
