' A dialog that reassigns a caller-supplied set of contact rows to one customer and one official
' name. The rows appear in a sortable grid. Picking a customer through the selection dialog fills
' the official-name combo. Run asks for confirmation, then updates each row's T_CONTACT_HEAD
' record in one transaction and closes with OK. Until a customer is picked, customerId stays -1
' and Run refuses to proceed.
Imports Dsr.DB

''' <summary>
''' 対応履歴のご担当と顧客を一括変更するダイアログ.
''' </summary>
Public Class DialogContactChangeCustomer
    Public Class Detail
        Public Property ContactId As Integer = -1
        Public Property SDate As String = ""
        Public Property Status As Boolean = False
        Public Property CustomerName As String = ""
        Public Property Title As String = ""
        Public Property ContactFolder As String = ""
        Public Property LimitDate As String = ""
        Public Property TantouName As String = ""
        Public Property WriterName As String = ""
    End Class

    ''' <summary>
    ''' -1 means no customer has been chosen yet, and btnRun_Click stops on any negative value.
    ''' </summary>
    Private customerId As Integer = -1
    Private officialName As String = ""
    Private details As IEnumerable(Of Detail)

    Public Sub New(ByVal details As IEnumerable(Of Detail))
        Me.InitializeComponent()

        ' Columns are not built from Detail's properties, so only columns already defined on the
        ' grid are shown.
        Me.dgv.AutoGenerateColumns = False
        Me.bs.DataSource = New SortBindingList(Of Detail)(details)

        ' This sequence, not the grid's binding list, supplies the row count and the rows that are
        ' updated.
        Me.details = details
    End Sub

    '************************************************************************
    ' 機能：実行ボタン押下イベント
    ' 引数：sender - イベント送信元
    '       e - イベント引数
    ' 戻値：なし
    '************************************************************************
    Private Sub btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRun.Click
        Dim q As String = ""

        If Me.customerId < 0 Then
            q = "顧客が選択されていません。"
            MsgBox(q, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        q = "{0:N0}件のデータの顧客とご担当を以下に変更します。" & vbLf & vbLf & _
            "担当者：{1}" & vbLf & _
            "ご担当：{2}" & vbLf & vbLf & _
            "よろしいですか？"
        ' For example, with 3 rows the message starts "3件のデータ…". The line labelled 担当者 shows the
        ' customer name text, and ご担当 shows the combo text.
        q = String.Format(q, Me.details.Count(), Me.txtCustomerName.Text, Me.cmbOfficialName.Text)
        If MsgBox(q, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) _
                <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' The same values apply to every row, while whereValues_ is reused and only its CONTACT_ID
        ' key is overwritten on each pass.
        Dim values_ As New Dictionary(Of String, Object)
        Dim whereValues_ As New Dictionary(Of String, Object)
        values_("CUSTOMER_ID") = Me.customerId
        values_("OFFICIAL_NAME") = Me.cmbOfficialName.Text

        ' Commit runs only after the loop finishes, so an exception from any UpdateData skips it.
        Using db As New MDBAssist(MDBAssist.OpenMode.Transaction)
            For Each item In Me.details
                whereValues_("CONTACT_ID") = item.ContactId
                db.UpdateData("T_CONTACT_HEAD", values_, whereValues_, _
                              True, False)
            Next

            db.Commit()
        End Using

        Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    '************************************************************************
    ' 機能：キャンセルボタン押下イベント
    ' 引数：sender - イベント送信元
    '       e - イベント引数
    ' 戻値：なし
    '************************************************************************
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    '************************************************************************
    ' 機能：選択ボタン押下イベント
    ' 引数：sender - イベント送信元
    '       e - イベント引数
    ' 戻値：なし
    '************************************************************************
    Private Sub btnSelectCustomer_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
            Handles btnSelectCustomer.Click
        Using dlg As New DialogSelectCustomer
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' The chosen customer's id is converted with CInt and replaces -1, which enables Run.
            Me.customerId = CInt(dlg.SelectedCustomerData.CustomerId)
            Me.txtCustomerName.Text = dlg.SelectedCustomerData.CustomerName
        End Using

        ' ご担当者の初期値設定.
        CustomerData.InitOfficialComboBox(Me.cmbOfficialName, Me.customerId, "")

        ' 社内ご担当者は窓口か所属か、df=1なので、ここでその中から選択.
        If 2 <= Me.cmbOfficialName.Items.Count Then
            Me.cmbOfficialName.SelectedIndex = 1
        End If
    End Sub

End Class
