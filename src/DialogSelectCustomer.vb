''' <summary>
''' 顧客選択：検索した顧客の一覧から一人を選ぶ（ダブルクリックでも決定）
''' </summary>
Public Class DialogSelectCustomer

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>一覧で複数の顧客を選べるか</summary>
    Public Property MultiSelect As Boolean
        Get
            ' The setting passes straight through to the embedded list control and is not stored
            ' here.
            Return usc.MultiSelect
        End Get
        Set(ByVal value As Boolean)
            usc.MultiSelect = value
        End Set
    End Property

    ''' <summary>選んだ顧客</summary>
    Public ReadOnly Property SelectedCustomerData As CustomerData
        Get
            Return usc.SelectionCustomerData
        End Get
    End Property

    Private Sub DialogSelectCustomer_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The list is loaded with an empty search on Shown, once the form is on screen.
        usc.GetCustomerList("")
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' A CustomerId of 0 or less counts as no selection, and the dialog stays open.
        If SelectedCustomerData.CustomerId <= 0 Then
            MsgBox("顧客を選択してください。", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub usc_CustomerDoubleClicked(ByVal sender As Object, ByVal e As EventArgs) Handles usc.CustomerDoubleClicked
        ' A double-click goes through OK, so the same selection check applies.
        btnOK.PerformClick()
    End Sub

End Class
