''' <summary>
''' 顧客情報の対応履歴タブ（ucCustomerContact）。ucCustomerContact と一緒にビルドに入る。
''' </summary>
Partial Class FormEditCustomer

    Private ucContact As ucCustomerContact

    Private Sub HostContactTab()
        ' Customer is passed in before Initialize. The four actions are registered so that the
        ' toolbar buttons and the first-view reload reach this control.
        ucContact = New ucCustomerContact With {.Dock = DockStyle.Fill, .Customer = customer, .OwnerForm = Me}
        tpContact.Controls.Add(ucContact)
        ucContact.Initialize()
        AddDataTab(tpContact, AddressOf ucContact.InsertData, AddressOf ucContact.UpdateData,
                   AddressOf ucContact.DeleteData, AddressOf ucContact.Reload)
    End Sub

End Class
