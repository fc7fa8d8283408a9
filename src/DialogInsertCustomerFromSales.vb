Imports Dsr.DB
Imports TelreLin.Utility

''' <summary>
''' 顧客新規登録（売上から）：売上に入力された顧客名で顧客を登録し、その顧客IDと顧客名を返す
''' </summary>
Public Class DialogInsertCustomerFromSales

    ''' <summary>
    ''' Stays -1 unless the customer was saved, so a caller reading it after Cancel gets -1.
    ''' </summary>
    Private _newCustomerId As Long = -1

    ''' <param name="customer_name">売上に入力された顧客名</param>
    Public Sub New(ByVal customer_name As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        txtCustomerName.Text = If(customer_name, "")
    End Sub

    ''' <summary>登録した顧客の ID</summary>
    Public ReadOnly Property NewCustomerId As Long
        Get
            Return _newCustomerId
        End Get
    End Property

    ''' <summary>登録した顧客の顧客名</summary>
    Public ReadOnly Property CustomerName As String
        Get
            ' Reads the text box, so a name the user changed before OK is what the caller gets.
            Return txtCustomerName.Text
        End Get
    End Property

    Private Sub DialogInsertCustomerFromSales_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' A new code is proposed on load; the user may change it, and it is checked on OK.
            txtCustomerCode.Text = CustomerData.GetNewCustomerCode(ma)
        End Using
        ' The default customer type comes from the settings; any value other than 0 selects type
        ' 1.
        rdoCustomerType0.Checked = (Ini.Customer.CustomerType = 0)
        rdoCustomerType1.Checked = Not rdoCustomerType0.Checked
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        ' The code is checked first; the name is tested only when the code passes, and focus goes
        ' to whichever field failed.
        Dim message As String = CustomerData.CheckCustomerCode(txtCustomerCode.Text, -1)
        Dim target As Control = txtCustomerCode
        If message = "" AndAlso txtCustomerName.Text = "" Then
            message = "顧客名が入力されていません。"
            target = txtCustomerName
        End If
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Information, Text)
            target.Focus()
            Exit Sub
        End If

        ' The registration date is stored as today's date text in yyyy/MM/dd.
        Dim customer As New CustomerData With {
            .CustomerCode = txtCustomerCode.Text,
            .CustomerTypeId = If(rdoCustomerType1.Checked, 1, 0),
            .CustomerName = txtCustomerName.Text,
            .CustomerKana = txtCustomerKana.Text,
            .Tel1 = txtTel1.Text,
            .RegistDate = Now.ToString("yyyy/MM/dd")}
        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            customer.Save(ma)
            ma.Commit()
        End Using
        ' The id is read only after Save and Commit have both completed; an exception before this
        ' leaves it at -1.
        _newCustomerId = customer.CustomerId

        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
