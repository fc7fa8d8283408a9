Imports Dsr.DB

''' <summary>
''' 担当者選択：担当者（M_TANTOU）に印を付けて選ぶ。結果は "&lt;id&gt;&lt;id&gt;…"（選ばなければ "&lt;-1&gt;"）。
''' </summary>
Public Class DialogSelectCustomerTantou

    Private ReadOnly customerId As Long
    Private _tantouId As String

    ''' <param name="customer_id">顧客ID（0 より大きければ、その顧客の顧客担当者をまとめて選べる）</param>
    ''' <param name="tantou_id">今選ばれている担当者（"&lt;id&gt;…"）</param>
    Public Sub New(ByVal customer_id As Long, ByVal tantou_id As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        customerId = customer_id
        ' Nothing is turned into an empty string so that the Contains calls in CheckTantou always
        ' have a string; an empty string checks nobody.
        _tantouId = If(tantou_id, "")
        ' The customer shortcut is shown only for a customer ID above 0. With 0 or less there is
        ' no customer whose tantou could be looked up.
        btnCustomerTantou.Visible = (0 < customer_id)
    End Sub

    ''' <summary>選んだ担当者（"&lt;id&gt;&lt;id&gt;…"、一人もいなければ "&lt;-1&gt;"）</summary>
    Public ReadOnly Property TantouId As String
        Get
            Return _tantouId
        End Get
    End Property

    Private Sub DialogSelectCustomerTantou_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        clbTantou.Items.Clear()
        clbTantou.Items.AddRange(DataBase.Master.GetTantouComboItems(Nothing))
        CheckTantou(_tantouId)
    End Sub

    Private Sub CheckTantou(ByVal tantou_id As String)
        For i As Integer = 0 To clbTantou.Items.Count - 1
            Dim item As ComboItem = CType(clbTantou.Items(i), ComboItem)
            ' Matching uses the bracketed form so IDs cannot match as substrings of each other.
            ' For example, with "<12>", item 12 is checked but item 1 (looking for "<1>") is not.
            clbTantou.SetItemChecked(i, tantou_id.Contains("<" & CStr(item.Id) & ">"))
        Next
    End Sub

    Private Sub btnCustomerTantou_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCustomerTantou.Click
        Dim ids As String = ""
        ' The ids value is handed to CheckTantou, which sets every item from it, so any check that
        ' is not in ids is cleared.
        DataBase.Master.GetCustomerTantouName(customerId, ids)
        CheckTantou(ids)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Checked items are joined in list order. For example, IDs 3 and 7 checked give "<3><7>".
        Dim ids As String = String.Join("", clbTantou.CheckedItems.Cast(Of ComboItem).Select(Function(i) "<" & CStr(i.Id) & ">").ToArray())
        ' An empty selection is stored as "<-1>" and never as an empty string.
        _tantouId = If(ids = "", "<-1>", ids)
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
