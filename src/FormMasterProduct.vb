Imports Dsr.DB

''' <summary>
''' 商品マスター（M_PRODUCT）。一覧の上で追加・修正・削除し、保存でまとめて書き込む。
''' 削除は ENABLED = 0 にする（過去の売上は商品コードを引き続き表示できる）。
''' </summary>
Public Class FormMasterProduct

    ''' <summary>一覧から削除した商品のID（保存で無効にする）</summary>
    Private deletedIds As New List(Of Integer)

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        EscapeButton = tsbExit

    End Sub

    Private Sub FormMasterProduct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '商品グループの選択肢（-1 はなし）
        Dim groups As New List(Of ComboItem)
        ' Entry -1 with an empty name comes first, so a product without a group shows a blank
        ' cell.
        groups.Add(New ComboItem(-1, ""))
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' VAL orders numeric codes by value, so code 2 comes before 10.
            db.ExecuteReader("SELECT * FROM M_PRODUCT_GROUP WHERE ENABLED = 1 ORDER BY VAL(GROUP_CODE) ASC")
            While db.Read
                groups.Add(New ComboItem(CInt(db("GROUP_ID", -1)), CStr(db("GROUP_NAME", ""))))
            End While
        End Using
        colGroup.ValueMember = "Id"
        colGroup.DisplayMember = "Name"
        colGroup.DataSource = groups.ToArray()
        DataGridViewComboItemCell.Use(colGroup)

        ' The group list is passed on so that products pointing at a group not in it can be shown
        ' as having none.
        getProductList(groups)

        ' Filling the grid counts as editing, so the flag is cleared once loading is done.
        IsChanged = False

    End Sub

    ''' <summary>有効な商品を一覧にする</summary>
    Private Sub getProductList(ByVal groups As List(Of ComboItem))

        dgv.Rows.Clear()

        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader("SELECT * FROM M_PRODUCT WHERE ENABLED = 1 ORDER BY PRODUCT_CODE ASC")
            While db.Read
                Dim groupId As Integer = CInt(db("PRODUCT_GROUP_ID", -1))
                '削除されたグループはなしとして表示する
                If Not groups.Contains(New ComboItem(groupId, "")) Then groupId = -1
                ' Values go in column order: id, code, name, kana, price, cost, group. Amounts are
                ' shown with digit grouping (N0), and isPrice and toPrice accept that text again
                ' when saving.
                dgv.Rows.Add(CInt(db("PRODUCT_ID", -1)),
                             CStr(db("PRODUCT_CODE", "")),
                             CStr(db("PRODUCT_NAME", "")),
                             CStr(db("PRODUCT_KANA", "")),
                             CDec(db("PRICE", 0)).ToString("N0"),
                             CDec(db("COST", 0)).ToString("N0"),
                             groupId)
            End While
        End Using

    End Sub

    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExit.Click, tsbSave.Click, tsbDelete.Click

        Select Case True
            Case sender Is tsbSave
                saveProduct()

            Case sender Is tsbDelete
                Dim row As DataGridViewRow = dgv.CurrentRow
                ' The placeholder row for new entries cannot be removed.
                If row Is Nothing OrElse row.IsNewRow Then Exit Sub
                If MsgBox("選択されている商品を削除しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Text) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                ' A row added in this session has no id and is simply dropped; a stored row's id
                ' is kept so that saveProduct can disable it.
                If Not ComExtend.IsNullOrEmptyOrDBNull(row.Cells(colProductId.Index).Value) Then
                    deletedIds.Add(CInt(row.Cells(colProductId.Index).Value))
                End If
                ' Removal stays on screen only until saving; closing without saving writes
                ' nothing.
                dgv.Rows.Remove(row)

            Case sender Is tsbExit
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' 保存。コード・商品名は必須、コードは重複不可（売上入力はコードで商品を引く）、金額は数値（空は 0）。
    ''' </summary>
    Private Sub saveProduct()

        ' Ends any edit still open, so the last typed value is checked and written.
        dgv.EndEdit()

        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        Dim codes As New List(Of String)
        ' Every row is checked before anything is written; the first problem stops the save and
        ' moves the cursor to the offending cell.
        For Each row As DataGridViewRow In dgv.Rows
            If row.IsNewRow Then Continue For
            Dim code As String = CStr(If(row.Cells(colCode.Index).Value, "")).Trim
            Dim name As String = CStr(If(row.Cells(colName.Index).Value, "")).Trim
            Dim msg As String = ""
            Dim cell As DataGridViewCell = Nothing
            If code = "" Then
                msg = "商品コードが設定されていません。" : cell = row.Cells(colCode.Index)
            ElseIf codes.Contains(code) Then
                msg = "商品コードが他の商品と重複しています。" : cell = row.Cells(colCode.Index)
            ElseIf name = "" Then
                msg = "商品名が設定されていません。" : cell = row.Cells(colName.Index)
            ElseIf Not isPrice(row.Cells(colPrice.Index).Value) Then
                msg = "単価に不正な値が入力されています。" : cell = row.Cells(colPrice.Index)
            ElseIf Not isPrice(row.Cells(colCost.Index).Value) Then
                msg = "原価に不正な値が入力されています。" : cell = row.Cells(colCost.Index)
            End If
            If msg <> "" Then
                MsgBox(msg, MsgBoxStyle.Information, Text)
                dgv.CurrentCell = cell
                Exit Sub
            End If
            codes.Add(code)
        Next

        Dim stamp As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim values As New Dictionary(Of String, Object)
        Dim where As New Dictionary(Of String, Object)

        Using db As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ' Removed products are disabled, not deleted, and this happens before the inserts and
            ' updates in the same transaction.
            For Each id As Integer In deletedIds
                values.Clear()
                values("ENABLED") = 0
                values("LST_UPD_DATE") = stamp
                ' where is reused, and its single key is overwritten on each pass.
                where("PRODUCT_ID") = id
                db.UpdateData("M_PRODUCT", values, where, True, False)
            Next

            '新しいIDは最大値＋１から
            Dim newId As Integer = CInt(db.ExecuteScalar("SELECT MAX(PRODUCT_ID) FROM M_PRODUCT", Nothing, 0))

            ' Every remaining row is written, whether it was changed or not.
            For Each row As DataGridViewRow In dgv.Rows
                If row.IsNewRow Then Continue For
                values.Clear()
                values("PRODUCT_CODE") = CStr(row.Cells(colCode.Index).Value).Trim
                values("PRODUCT_NAME") = CStr(row.Cells(colName.Index).Value).Trim
                values("PRODUCT_KANA") = CStr(If(row.Cells(colKana.Index).Value, "")).Trim
                values("PRICE") = toPrice(row.Cells(colPrice.Index).Value)
                values("COST") = toPrice(row.Cells(colCost.Index).Value)
                ' An empty group cell is stored as -1, the same value that stands for no group
                ' when loading.
                values("PRODUCT_GROUP_ID") = If(ComExtend.IsNullOrEmptyOrDBNull(row.Cells(colGroup.Index).Value), -1, row.Cells(colGroup.Index).Value)
                values("LST_UPD_DATE") = stamp

                If ComExtend.IsNullOrEmptyOrDBNull(row.Cells(colProductId.Index).Value) Then
                    newId += 1
                    values("PRODUCT_ID") = newId
                    values("ENABLED") = 1
                    values("LST_ADD_DATE") = stamp
                    db.InsertData("M_PRODUCT", values, True, False)
                Else
                    where("PRODUCT_ID") = CInt(row.Cells(colProductId.Index).Value)
                    db.UpdateData("M_PRODUCT", values, where, True, False)
                End If
            Next

            db.Commit()
        End Using

        IsChanged = False

        System.Media.SystemSounds.Asterisk.Play()

        ' OK tells the caller that a save took place before the form closes.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Shared Function isPrice(ByVal value As Object) As Boolean
        ' Empty counts as valid here, and toPrice turns it into 0.
        Return ComExtend.IsNullOrEmptyOrDBNull(value) OrElse IsNumeric(value)
    End Function

    Private Shared Function toPrice(ByVal value As Object) As Decimal
        Return If(ComExtend.IsNullOrEmptyOrDBNull(value), 0D, CDec(value))
    End Function

    Private Sub FormMasterProduct_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        ' A save requested this way goes through the button, so it gets the same checks and closes
        ' the form the same way.
        tsbSave.PerformClick()
    End Sub

End Class
