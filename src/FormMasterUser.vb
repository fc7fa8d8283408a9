' Shows the enabled user records from M_TANTOU in a grid and lets an administrator open an edit
' dialog to add, change or delete a user. Each time a dialog returns OK, getList reloads the grid,
' and the row selected before the reload is selected again through dgv.Tag and the
' DataBindingComplete handler. editResult becomes OK after the first successful edit, and
' FormClosing passes it back to the caller however the form is closed. Non-administrators cannot
' see the edit buttons, the login columns or the administrator's own row. A click on a mail cell
' opens a new mail to that address.
Imports Dsr

Public Class FormMasterUser
    Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.EscapeButton = tsbExit
        ''// 管理者でない場合には、追加等のボタンは見せない
        If Not Utility.User.Current.IsAdmin Then
            ' Hiding the buttons removes insert and delete for non-administrators, since those
            ' actions can only be started from these buttons.
            tsbInsert.Visible = False
            tsbUpdate.Visible = False
            tsbDelete.Visible = False
            ' The login ID and the masked password are shown only to administrators.
            colLoginId.Visible = False
            colLoginPassword.Visible = False
        End If
    End Sub


    ''' <summary>ボタン選択時の戻り値</summary>
    Private editResult As DialogResult = DialogResult.Cancel


    ''' <summary>フォームを閉じる時</summary>
    Private Sub FormMasterUser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing with the title-bar button would otherwise give Cancel, so the caller would miss
        ' edits that have already been saved.
        If Me.DialogResult <> Me.editResult Then
            Me.DialogResult = Me.editResult
        End If
    End Sub

    ''' <summary>フォームロード時</summary>
    Private Sub FormMasterUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without this, the grid would add a column for every public property of BindData,
        ' including the masked password.
        Me.dgv.AutoGenerateColumns = False
        getList()
    End Sub

    ''' <summary>
    ''' 一覧をセットする
    ''' </summary>
    Private Sub getList()
        ' Only rows with ENABLED = 1 are listed.
        Dim strSQL As String = "SELECT * FROM " & _
                               "M_TANTOU " & _
                               "WHERE ENABLED = " & 1
        If Not Utility.User.Current.IsAdmin Then
            ' A non-administrator never sees the administrator's row, so that row can never be
            ' selected in this session.
            strSQL &= " AND TANTOU_ID <> " & Utility.User.ADMIN_USER_ID
        End If

        ''''選択IDを保持
        Me.dgv.Tag = -1
        ' The ID of the selected row is saved in Tag before the grid is rebound. Tag stays -1 when
        ' nothing is selected.
        If 0 < Me.dgv.SelectedRows.Count Then
            Me.dgv.Tag = Me.dgv.SelectedRows(0).Cells(Me.colId.Index).Value
        End If

        Dim bl As New SortBindingList(Of BindData)
        ' The read-only connection is closed when the Using block ends. Each record read becomes
        ' one BindData, so an empty result gives an empty grid.
        Using db As New DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader(strSQL)
            While db.Read
                bl.Add(New BindData(db))
            End While
        End Using
        bs.DataSource = bl
        ' Mono maps the columns to BindData's properties only when the grid binds, and the grid bound
        ' bs while it was still empty: binding it again fills the cells.
        Me.dgv.DataSource = Nothing
        Me.dgv.DataSource = bs
        ' The grid is sorted by code in ascending order after every reload, which puts the list
        ' back in a fixed order.
        Me.dgv.Sort(Me.colCode, System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>一覧のバインド完了時</summary>
    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        ''// 保持していたIDの行を選択する
        If dgv.Tag IsNot Nothing AndAlso IsNumeric(dgv.Tag) Then
            ' The comparison is late-bound between the cell value and Tag. Only the first matching
            ' row is selected. With Tag at -1, no row matches unless its ID is also -1.
            For Each row As DataGridViewRow In dgv.Rows
                If row.Cells(Me.colId.Index).Value = dgv.Tag Then
                    row.Selected = True
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>[追加][修正][削除][戻る]ボタンクリック時</summary>
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click, tsbExit.Click
        ' id stays -1 for insert, so the Reload check at the end matches only when the current
        ' user's ID is -1.
        Dim frmEdit As System.Windows.Forms.Form = Nothing
        Dim id As Int64 = -1

        ' Select Case True runs the first branch whose sender test is true, so one handler serves
        ' all four buttons.
        Select Case True
            Case sender Is tsbInsert
                '新規入力
                frmEdit = New FormEditMasterUser(EditMode.Insert, -1)
            Case sender Is tsbUpdate
                '修正
                If dgv.SelectedRows.Count <= 0 Then Exit Sub
                id = dgv.SelectedRows(0).Cells(Me.colId.Index).Value
                frmEdit = New FormEditMasterUser(EditMode.Update, id)
            Case sender Is tsbDelete
                '削除
                If dgv.SelectedRows.Count <= 0 Then Exit Sub
                id = dgv.SelectedRows(0).Cells(Me.colId.Index).Value
                frmEdit = New FormEditMasterUser(EditMode.Delete, id)
            ' Exit sets the result before closing, so FormClosing finds nothing to change.
            Case sender Is tsbExit
                ''// [戻る]ボタン
                Me.DialogResult = editResult
                Me.Close()
                Exit Sub
        End Select

        If frmEdit IsNot Nothing Then
            ' The dialog is disposed when the block ends. If the dialog does not return OK, the
            ' handler exits early: the grid is not reloaded and editResult keeps its value.
            Using frmEdit
                ''// 変更でも追加でも削除でもOKButtonなら一覧を更新する
                If frmEdit.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using
            ' Once editResult is OK, it stays OK for the rest of the form's life.
            Me.editResult = Windows.Forms.DialogResult.OK
        End If

        ''// 一覧を更新する
        getList()

        ''// ログイン中のユーザーの場合にはログインユーザーの情報を更新する
        If Utility.User.Current.Id = id Then
            ' When the logged-in user edits or deletes their own record, the session's user data
            ' is reloaded so it matches the database.
            Utility.User.Current.Reload()
        End If
    End Sub

    ''' <summary>一覧で行をダブルクリックした時</summary>
    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ''// 更新ボタンをクリック
        If e.RowIndex < 0 Then Exit Sub
        ' A double-click on a header cell has RowIndex -1 and is ignored. A double-click on any
        ' other row does the same as the update button.
        Me.tsbUpdate.PerformClick()
    End Sub

    ''' <summary>一覧でマウスが入った時</summary>
    Private Sub dgv_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellMouseEnter
        ''// メールアドレスの時にポインタを変更
        If e.ColumnIndex = Me.colMail.Index Then
            ' The column header of the mail column keeps the normal cursor.
            If e.RowIndex < 0 Then
                dgv.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim val As Object = dgv(e.ColumnIndex, e.RowIndex).Value
            ' The hand cursor appears only when the cell holds something, not when it is Nothing,
            ' empty or DBNull, so only cells with an address look clickable.
            dgv.Cursor = If(ComExtend.IsNullOrEmptyOrDBNull(val), Cursors.Default, Cursors.Hand)
        End If
    End Sub
    ''' <summary>一覧でマウスが出た時</summary>
    Private Sub dgv_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellMouseLeave
        ''// メールアドレスの時にポインタを変更
        If e.ColumnIndex = Me.colMail.Index Then
            dgv.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>一覧でマウスがクリックされた時</summary>
    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        ''// メールアドレスの時にメール発信
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex <> Me.colMail.Index Then Exit Sub
        ' The cell value is converted to a String by late binding. Empty cells are skipped, so no
        ' blank mail is started.
        Dim mail As String = dgv(e.ColumnIndex, e.RowIndex).Value
        If Not String.IsNullOrEmpty(mail) Then
            Utility.Execute.SendMail(mail, True)
        End If
    End Sub

    ''' <summary>一覧用クラス</summary>
    Private Class BindData
        ''' <summary>ID</summary>
        Private _id As Integer = -1
        ''' <summary>
        ''' Each property returns a field that is set once in the constructor, so a BindData is a
        ''' read-only snapshot of one row.
        ''' </summary>
        Public ReadOnly Property Id() As Integer
            Get
                Return Me._id
            End Get
        End Property
        ''' <summary>権限フラグ</summary>
        Private _permission As Integer = 0
        Public ReadOnly Property Permission() As Integer
            Get
                Return Me._permission
            End Get
        End Property
        ''' <summary>コード</summary>
        Private _code As String = ""
        Public ReadOnly Property Code() As String
            Get
                Return Me._code
            End Get
        End Property
        ''' <summary>名称</summary>
        Private _name As String = ""
        Public ReadOnly Property Name() As String
            Get
                Return Me._name
            End Get
        End Property
        ''' <summary>氏名かな</summary>
        Private _kana As String = ""
        Public ReadOnly Property Kana() As String
            Get
                Return Me._kana
            End Get
        End Property
        ''' <summary>メールアドレス</summary>
        Private _mail As String = ""
        Public ReadOnly Property Mail() As String
            Get
                Return Me._mail
            End Get
        End Property
        ''' <summary>ログインID</summary>
        Private _loginId As String = ""
        Public ReadOnly Property LoginId() As String
            Get
                Return Me._loginId
            End Get
        End Property
        ''' <summary>ログインパスワード</summary>
        Private _loginPassword As String = ""
        Public ReadOnly Property LoginPassword() As String
            Get
                ' The real password is never shown. A stored password always appears as five
                ' asterisks, and a blank password stays blank.
                If String.IsNullOrEmpty(Me._loginPassword) Then
                    Return ""
                End If
                Return "*****"
            End Get
        End Property
        ''' <summary>購買権限</summary>
        Public ReadOnly Property SalesPermission() As String
            Get
                ' The And keeps only the Sales bit of the permission flags. If that bit is set,
                ' the result is above zero and "○" is shown. Otherwise "×" is shown.
                If 0 < (Me._permission And Utility.User.Permissions.Sales) Then
                    Return "○"
                End If
                Return "×"
            End Get
        End Property

        ''' <summary>コンストラクタ</summary>
        ''' <param name="ma">値セットするDBアクセスオブジェクト</param>
        Public Sub New(ByVal ma As DB.MDBAssist)
            ''//DBから値をGET
            Me._id = ma("TANTOU_ID", -1)
            ' The second argument is the default value given to the reader's indexer. The defaults
            ' match the field initialisers.
            Me._code = ma("TANTOU_CODE", "")
            Me._name = ma("TANTOU_NAME", "")
            Me._kana = ma("TANTOU_KANA", "")
            Me._mail = ma("MAIL", "")
            Me._loginId = ma("LOGIN_ID", "")
            Me._loginPassword = ma("LOGIN_PASSWORD", "")
            Me._permission = ma("PERMISSION", 0)
        End Sub

    End Class


End Class
