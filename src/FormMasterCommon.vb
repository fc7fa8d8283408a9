' Shows the enabled records of one master table, chosen by the type passed to the constructor, and
' lets the user add, edit or delete them through FormEditMasterCommon. On load the title is filled
' in and getMasterList runs the query from getSql, turns each row into a BindData, rebinds the
' grid and reselects the row that was selected before. Each toolbar edit that returns OK reloads
' the list and sets editResult, which the closing handler reports as the form's DialogResult. For
' the negotiate type the form cannot close while the list is empty.
Imports Dsr.DB

Public Class FormMasterCommon

    ''' <summary>
    ''' マスターの種別
    ''' </summary>
    ''' <remarks></remarks>
    Private thisMasterType As MasterType = MasterType.Group

    ''' <summary>
    ''' Starts as Cancel and becomes OK after the first edit dialog that returns OK. It never goes
    ''' back to Cancel, so the caller learns that something changed even if later dialogs were
    ''' cancelled.
    ''' </summary>
    Private editResult As DialogResult = Windows.Forms.DialogResult.Cancel

    Public Sub New(ByVal master_type As MasterType)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        '個別の処理
        thisMasterType = master_type

        'ESCキーでの抜け
        EscapeButton = tsbExit

    End Sub
    Private Sub FormMasterCommon_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' This check runs for every way of closing, including tsbExit's Close call, so an empty
        ' negotiate type list keeps the form open.
        If thisMasterType = MasterType.NegotiateType AndAlso dgv.Rows.Count <= 0 Then
            MsgBox("商談分類は最低一つは必要です。", MsgBoxStyle.Information, Text)
            e.Cancel = True
            Return
        End If
        ' Closing with the window's close box would otherwise leave the default result. Copying
        ' editResult gives the caller the same answer tsbExit gives.
        If DialogResult <> editResult Then
            DialogResult = editResult
        End If
    End Sub
    Private Sub FormMasterCommon_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        dgv.AutoGenerateColumns = False

        '画面タイトルを意味するマスター名にする
        setTitle()

        ' Must follow setTitle and the AutoGenerateColumns setting, because binding happens inside
        ' getMasterList.
        getMasterList()

    End Sub
    ''' <summary>
    ''' マスター情報を表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getMasterList()

        'まず、SQLを作成する
        Dim sql As String = getSql()

        'ここに今の状態をメモする
        Dim selectedId As Long = -1
        ' The current selection's ID is saved before the data is replaced, so the same record can
        ' be highlighted again after an insert, update or delete. If nothing is selected, -1 is
        ' kept.
        If 0 < dgv.SelectedRows.Count Then
            selectedId = CLng(dgv.SelectedRows.Item(0).Cells.Item(colId.Index).Value)
        End If

        'いったんbindingクリア
        If bs.DataSource IsNot Nothing Then
            ' The old list is emptied so the grid drops its rows before the new list is attached.
            CType(bs.DataSource, SortBindingList(Of BindData)).Clear()
        End If

        Dim blist As New SortBindingList(Of BindData)

        ' The connection is opened read-only. The Using block closes it once every row has been
        ' copied into blist.
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql)
            While ma.Read()
                blist.Add(New BindData(ma))
            End While
        End Using

        bs.DataSource = blist
        ' Mono fills the cells from BindData only when the grid itself binds, and the grid bound bs
        ' while it was still empty: binding it again fills the cells.
        dgv.DataSource = Nothing
        dgv.DataSource = bs

        '該当行を反転する
        For Each dgRow As DataGridViewRow In dgv.Rows
            ' The grid cell holds an Object that is compared with the saved Long. Only the first
            ' matching row is selected and scrolled to the top, then the loop stops.
            If dgRow.Cells.Item(colId.Index).Value = selectedId Then
                dgRow.Selected = True
                'いい感じにbn目に来てほしい
                dgv.FirstDisplayedScrollingRowIndex = dgRow.Index
                Return
            End If
        Next


    End Sub
    ''' <summary>
    ''' Sqlの作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getSql() As String

        ' A master type with no Case below leaves this empty string as the returned SQL.
        Dim sql As String = ""

        Select Case thisMasterType
            Case MasterType.Group
                ' Every query aliases its columns to ID, CODE and NAME so that BindData can read
                ' any table. VAL turns the code text into a number, so codes sort numerically, for
                ' example 2 before 10, and only rows with ENABLED = 1 appear.
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                    "GROUP_ID", "GROUP_CODE", "GROUP_NAME", "M_GROUP")
            Case MasterType.Job
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                    "JOB_ID", "JOB_CODE", "JOB_NAME", "M_JOB")
            Case MasterType.Tantou
                ' Same shape as the other queries, but it also leaves out the row whose TANTOU_ID
                ' equals the admin user ID.
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 AND TANTOU_ID <> {4} ORDER BY VAL({1}) ASC", _
                                    "TANTOU_ID", "TANTOU_CODE", "TANTOU_NAME", "M_TANTOU", Utility.User.ADMIN_USER_ID)

            Case MasterType.OfficialType
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                    "OFFICIAL_TYPE_ID", "OFFICIAL_TYPE_CODE", "OFFICIAL_TYPE_NAME", "M_OFFICIAL_TYPE")

            Case MasterType.ProductGroup
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                    "GROUP_ID", "GROUP_CODE", "GROUP_NAME", "M_PRODUCT_GROUP")

            Case MasterType.NounyuLimit
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                    "NOUNYU_LIMIT_ID", "NOUNYU_LIMIT_CODE", "NOUNYU_LIMIT_NAME", "M_NOUNYU_LIMIT")
            Case MasterType.NounyuBasyo
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                    "NOUNYU_BASYO_ID", "NOUNYU_BASYO_CODE", "NOUNYU_BASYO_NAME", "M_NOUNYU_BASYO")
            Case MasterType.YuukouLimit
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                    "YUUKOU_LIMIT_ID", "YUUKOU_LIMIT_CODE", "YUUKOU_LIMIT_NAME", "M_YUUKOU_LIMIT")
            Case MasterType.ShiharaiJyouken
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                    "SHIHARAI_JYOUKEN_ID", "SHIHARAI_JYOUKEN_CODE", "SHIHARAI_JYOUKEN_NAME", "M_SHIHARAI_JYOUKEN")
            Case MasterType.JyuchuKakudo
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                    "JYUCHU_KAKUDO_ID", "JYUCHU_KAKUDO_CODE", "JYUCHU_KAKUDO_NAME", "M_JYUCHU_KAKUDO")

            Case MasterType.BusinessType
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                   "BUSINESS_TYPE_ID", "BUSINESS_TYPE_CODE", "BUSINESS_TYPE_NAME", "M_BUSINESS_TYPE")

            Case MasterType.NegotiateType
                sql = String.Format("SELECT {0} AS ID, {1} AS CODE, {2} AS NAME FROM {3} WHERE ENABLED = 1 ORDER BY VAL({1}) ASC", _
                                   "NEGOTIATE_TYPE_ID", "NEGOTIATE_TYPE_CODE", "NEGOTIATE_TYPE_NAME", "M_NEGOTIATE_TYPE")
        End Select

        Return sql
    End Function
    ''' <summary>
    ''' タイトル情報を更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setTitle()

        '元はText="{0}マスター一覧",と記載してある
        Dim itemName As String = ""

        Select Case thisMasterType
            Case MasterType.Group
                itemName = SpecialItem.Master1
            Case MasterType.Job
                itemName = SpecialItem.Master2
            Case MasterType.OfficialType
                itemName = "関係者区分"
            Case MasterType.ProductGroup
                itemName = "商品グループ"

            Case MasterType.Tantou
                itemName = "担当者"
            Case MasterType.NounyuLimit
                itemName = "納入期限"
            Case MasterType.NounyuBasyo
                itemName = "納入場所"
            Case MasterType.YuukouLimit
                itemName = "有効期限"
            Case MasterType.ShiharaiJyouken
                itemName = "支払条件"
            Case MasterType.JyuchuKakudo
                itemName = "受注確度"

            Case MasterType.BusinessType
                itemName = "事業区分"

            Case MasterType.NegotiateType
                itemName = "商談分類"

        End Select

        ' The designer's Text is used as the format string, so its {0} takes the master name. This
        ' can work only once, because the result no longer holds {0}. A type with no Case above
        ' inserts an empty string.
        Me.Text = String.Format(Text, itemName)

    End Sub
    ''' <summary>
    ''' 追加、修正、削除ボタンのクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbInsert_Click(sender As System.Object, e As System.EventArgs) Handles _
        tsbInsert.Click,
        tsbUpdate.Click,
        tsbDelete.Click,
        tsbExit.Click


        ' One handler serves all four buttons, and the Case picks the branch by the sender's
        ' identity. Insert, update and delete fall through to the reload at the end only when
        ' their dialog returns OK.
        Select Case True

            Case sender Is tsbInsert
                ' Insert has no existing record, so -1 is passed as the ID.
                Using f As New FormEditMasterCommon(thisMasterType, EditMode.Insert, -1)
                    If f.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                        Return
                    End If
                    editResult = Windows.Forms.DialogResult.OK
                End Using

            Case sender Is tsbUpdate
                '選択されている値を
                If dgv.SelectedRows.Count <= 0 Then
                    Return
                End If
                Dim selectedId As Integer = dgv.SelectedRows.Item(0).Cells.Item(colId.Index).Value
                'データを編集画面に渡して、編集する
                Using f As New FormEditMasterCommon(thisMasterType, EditMode.Update, selectedId)
                    If f.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                        Return
                    End If
                    'OKの場合、OKにする
                    editResult = Windows.Forms.DialogResult.OK
                End Using

            Case sender Is tsbDelete
                '選択されている値を
                If dgv.SelectedRows.Count <= 0 Then
                    Return
                End If
                Dim selectedId As Integer = dgv.SelectedRows.Item(0).Cells.Item(colId.Index).Value
                'データを編集画面に渡して、編集する
                Using f As New FormEditMasterCommon(thisMasterType, EditMode.Delete, selectedId)
                    If f.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                        Return
                    End If
                    'OKの場合、OKにする
                    editResult = Windows.Forms.DialogResult.OK
                End Using
            Case sender Is tsbExit
                ' DialogResult.OK is 1 and Cancel is 2. OK And OK gives 1, which is greater than
                ' 0, so the result is OK. Cancel And OK gives 0, so the result is Cancel.
                DialogResult = If((editResult And Windows.Forms.DialogResult.OK) > 0, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
                Me.Close()
                Return
        End Select
        ' The list is reloaded only after a committed edit, and the previously selected ID is
        ' selected again when it still exists.
        getMasterList()
    End Sub
    ''' <summary>
    ''' 修正
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        'タイトルのダブルクリックは対象外、行のダブルクリックで修正をする
        If e.RowIndex < 0 Then
            Return
        End If
        ' Double-clicking reuses the update button's path, including its selection check and the
        ' reload.
        tsbUpdate.PerformClick()
    End Sub
    ''' <summary>
    ''' A read-only row object that the grid binds to through bs. Its fields are set once from the
    ''' current reader row.
    ''' </summary>
    Private Class BindData
        Public ReadOnly Property Id As Integer
            Get
                Return _id
            End Get
        End Property
        Public ReadOnly Property Code As String
            Get
                Return _code
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property
        Dim _id As Integer = -1
        Dim _code As String = ""
        Dim _name As String = ""
        Sub New(ByVal ma As MDBAssist)
            ' The second arguments are fallback values for MDBAssist's indexer. They match the
            ' field initialisers, -1 and an empty string.
            _id = CInt(ma("ID", -1))
            _code = CStr(ma("CODE", ""))
            _name = CStr(ma("NAME", ""))
        End Sub
    End Class
End Class
