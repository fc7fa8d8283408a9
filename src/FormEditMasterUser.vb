Imports Dsr.DB

''' <summary>ユーザーマスターの追加・修正・削除（FormMasterUser から開く）</summary>
Public Class FormEditMasterUser

    ''' <summary>編集モード</summary>
    Private thisEditMode As EditMode

    ''' <summary>ユーザーID（追加時は保存で採番）</summary>
    Private thisId As Long

    ''' <summary>読み込んだ権限フラグ（購買集計権限以外のビットはそのまま残す）</summary>
    Private thisPermission As Integer = 0

    ''' <summary>
    ''' The id is the TANTOU_ID to load for Update and Delete; on Insert it is kept until SaveData
    ''' numbers a new one.
    ''' </summary>
    Public Sub New(ByVal mode As EditMode, ByVal id As Long)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.EscapeButton = tsbExit
        thisEditMode = mode
        thisId = id
    End Sub

    ''' <summary>フォームロード時</summary>
    Private Sub FormEditMasterUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Insert starts with Enabled ticked. Update and Delete load the row, and Delete then
        ' disables the controls and swaps the Save button for Delete.
        Select Case thisEditMode
            Case EditMode.Insert
                Me.Text = "ユーザーマスター追加"
                chkEnabled.Checked = True
            Case EditMode.Update
                Me.Text = "ユーザーマスター修正"
                GetData()
            Case EditMode.Delete
                Me.Text = "ユーザーマスター削除"
                GetData()
                ComFunction.DisableControls(Me)
                tsbSave.Visible = False
                tsbDelete.Visible = True
        End Select

        ' Runs after every branch, so neither the defaults nor the loaded values count as edits.
        IsChanged = False
    End Sub

    ''' <summary>データを画面にセットする</summary>
    Private Sub GetData()
        Dim params As New Dictionary(Of String, Object)
        params("@TANTOU_ID") = thisId

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader("SELECT * FROM M_TANTOU WHERE TANTOU_ID = @TANTOU_ID", params)
            If ma.Read Then
                ltbCode.Text = ma("TANTOU_CODE", "")
                txtName.Text = ma("TANTOU_NAME", "")
                txtKana.Text = ma("TANTOU_KANA", "")
                txtMail.Text = ma("MAIL", "")
                txtLoginId.Text = ma("LOGIN_ID", "")
                txtLoginPassword.Text = ma("LOGIN_PASSWORD", "")
                ' The whole flag set is kept so that SaveData rewrites only the Sales bit. The
                ' checkbox shows whether that bit is set: if Sales were 4, flags 6 give 6 And 4 =
                ' 4, which is ticked, and flags 3 give 0, which is clear.
                thisPermission = ma("PERMISSION", 0)
                chkSalesPermission.Checked = (0 < (thisPermission And Utility.User.Permissions.Sales))
                ' Only ENABLED = 1 ticks the box; 0 or a missing value leaves it clear.
                chkEnabled.Checked = (ma("ENABLED", 0) = 1)
            End If
        End Using
    End Sub

    ''' <summary>[保存]ボタンクリック時</summary>
    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        SaveData()
    End Sub

    ''' <summary>Ctrl+S、閉じる時の保存確認</summary>
    Private Sub FormEditMasterUser_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        ' In Delete mode a save request does nothing, so deletion happens only through the Delete
        ' button and its confirmation.
        If thisEditMode <> EditMode.Delete Then SaveData()
    End Sub

    ''' <summary>[削除]ボタンクリック時</summary>
    Private Sub tsbDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDelete.Click
        DeleteData()
    End Sub

    ''' <summary>[戻る]ボタンクリック時</summary>
    Private Sub tsbExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        Me.Close()
    End Sub

    ''' <summary>入力内容を保存する</summary>
    Private Sub SaveData()
        ' The permission check and then validation run before anything is built; if either fails,
        ' the form stays open and unchanged.
        If Not DataBase.CheckWritePermission(True) Then Exit Sub
        If Not CheckInput() Then Exit Sub

        Dim nowText As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        ' Clears the Sales bit and sets it again only when the box is ticked, leaving every other
        ' bit as loaded. On Insert thisPermission is 0, so the result is either 0 or the Sales bit
        ' alone.
        Dim permission As Integer = thisPermission And Not Utility.User.Permissions.Sales
        If chkSalesPermission.Checked Then permission = permission Or Utility.User.Permissions.Sales

        Dim values As New Dictionary(Of String, Object)
        values("TANTOU_CODE") = ltbCode.Text
        values("TANTOU_NAME") = txtName.Text
        values("TANTOU_KANA") = txtKana.Text
        values("MAIL") = txtMail.Text
        values("LOGIN_ID") = txtLoginId.Text
        values("LOGIN_PASSWORD") = txtLoginPassword.Text
        values("PERMISSION") = permission
        ' ENABLED comes from the checkbox, so saving in Update mode can re-enable a user that
        ' DeleteData disabled.
        values("ENABLED") = If(chkEnabled.Checked, 1, 0)
        values("LST_UPD_DATE") = nowText

        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            If thisEditMode = EditMode.Insert Then
                ''// 新しいIDは最大値+1（管理者の -999 より後は 1 から）
                thisId = Math.Max(CLng(ma.ExecuteScalar("TANTOU_ID", "M_TANTOU", "", "TANTOU_ID DESC", 0)), 0) + 1
                ' For example, a highest ID of 15 gives 16, while -999 is clamped to 0 and gives
                ' 1.
                values("TANTOU_ID") = thisId
                values("LST_ADD_DATE") = nowText
                ma.InsertData("M_TANTOU", values, True, False)
            Else
                ' Update rewrites every column in values, including PERMISSION and ENABLED, for
                ' this TANTOU_ID.
                Dim where As New Dictionary(Of String, Object)
                where("TANTOU_ID") = thisId
                ma.UpdateData("M_TANTOU", values, where, True, False)
            End If
            ma.Commit()
        End Using

        IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>削除する（一覧は ENABLED = 1 のユーザーだけを出すので、無効にする）</summary>
    Private Sub DeleteData()
        ' Without write permission the method returns before any prompt is shown.
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        Dim msg As String = String.Format("現在表示中のユーザーを削除します。{0}よろしいですか？", vbLf)
        ' No DefaultButton2 here, so Yes is the default button.
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub

        Dim values As New Dictionary(Of String, Object)
        values("ENABLED") = 0
        values("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim where As New Dictionary(Of String, Object)
        where("TANTOU_ID") = thisId

        ' A logical delete inside a transaction: the row keeps its code and login ID, and only
        ' ENABLED and the update time change.
        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ma.UpdateData("M_TANTOU", values, where, True, False)
            ma.Commit()
        End Using

        IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>入力値のチェック</summary>
    Private Function CheckInput() As Boolean
        ' Each box except the password is trimmed and written back, so the values checked here are
        ' exactly the ones SaveData writes.
        For Each tb As TextBox In New TextBox() {ltbCode, txtName, txtKana, txtMail, txtLoginId}
            tb.Text = tb.Text.Trim
        Next

        If ltbCode.Text = "" Then Return InputError("コードが入力されていません。", ltbCode)
        If txtName.Text = "" Then Return InputError("氏名が入力されていません。", txtName)
        ' Duplicates are checked only against other enabled users, so a code held only by a
        ' disabled user can be reused.
        If Used("TANTOU_CODE", ltbCode.Text) Then Return InputError("このコードは既に使われています。", ltbCode)
        ''// ログインIDはログイン時にユーザーを決めるので重ならないこと
        If txtLoginId.Text <> "" AndAlso Used("LOGIN_ID", txtLoginId.Text) Then
            Return InputError("このログインIDは既に使われています。", txtLoginId)
        End If
        Return True
    End Function

    ''' <summary>ほかの有効なユーザーがその値を使っているか</summary>
    Private Function Used(ByVal column As String, ByVal value As String) As Boolean
        ' thisId excludes the user being edited. On Insert it still holds the ID passed to the
        ' constructor, so that row is the one excluded.
        Dim params As New Dictionary(Of String, Object)
        params("@VALUE") = value
        params("@TANTOU_ID") = thisId
        ' The column name is concatenated into the SQL, and the callers pass only TANTOU_CODE or
        ' LOGIN_ID; the value goes in as @VALUE.
        Dim sql As String = "SELECT COUNT(*) FROM M_TANTOU WHERE " & column & " = @VALUE AND ENABLED = 1 AND TANTOU_ID <> @TANTOU_ID"
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Return 0 < CInt(ma.ExecuteScalar(sql, params, 0))
        End Using
    End Function

    ''' <summary>
    ''' Shows the message, focuses the box, selects its text and returns False, so callers can write
    ''' Return InputError(...).
    ''' </summary>
    Private Function InputError(ByVal msg As String, ByVal tb As TextBox) As Boolean
        MsgBox(msg, MsgBoxStyle.Information, Me.Text)
        tb.Focus()
        tb.SelectAll()
        Return False
    End Function

End Class
