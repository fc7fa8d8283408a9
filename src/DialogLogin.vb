Imports Dsr.DB

''' <summary>
''' 起動時のログイン。ログインIDとパスワードが有効なユーザー（M_TANTOU）と合えば、そのユーザーを
''' User.Current にして OK で閉じる。キャンセルで閉じたら呼び出し側がアプリケーションを終了する。
''' </summary>
Public Class DialogLogin

    ''' <summary>
    ''' The icon is set only when the icon file exists; otherwise the designer's icon stays.
    ''' </summary>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        If System.IO.File.Exists(Utility.MySetting.IconFilename) Then Me.Icon = New Icon(Utility.MySetting.IconFilename)

    End Sub

    ''' <summary>
    ''' 管理者以外にログインできるユーザーがいるか（User.CheckExistLoginUser と同じ条件）。
    ''' いなければログインを出さずに管理者で起動する。
    ''' </summary>
    Public Shared Function ExistLoginUser() As Boolean
        ' Counts enabled users with a non-empty login id, leaving out the administrator; a result
        ' of 0 means no one else can log in.
        Dim sql As String = "SELECT COUNT(*) FROM M_TANTOU WHERE LOGIN_ID IS NOT NULL AND LOGIN_ID <> '' AND ENABLED = 1 AND TANTOU_ID <> @ADMIN_ID"
        Dim params As New Dictionary(Of String, Object)
        params("@ADMIN_ID") = Utility.User.ADMIN_USER_ID

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Return 0 < CInt(ma.ExecuteScalar(sql, params, 0))
        End Using
    End Function

    ''' <summary>ログインIDとパスワードが合う有効なユーザー。合わなければ Nothing。</summary>
    Public Shared Function FindUser(ByVal loginId As String, ByVal password As String) As Utility.User
        ' An empty login id never matches, so it skips the database.
        If loginId = "" Then Return Nothing

        Dim params As New Dictionary(Of String, Object)
        params("@LOGIN_ID") = loginId

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' Several enabled users may share a login id; the first one whose password matches is
            ' returned.
            ma.ExecuteReader("SELECT * FROM M_TANTOU WHERE LOGIN_ID = @LOGIN_ID AND ENABLED = 1", params)
            While ma.Read
                ' Exact comparison, as DialogConfirmPassword compares the start-up password.
                If password.Equals(CStr(ma("LOGIN_PASSWORD", ""))) Then Return New Utility.User(ma)
            End While
        End Using
        Return Nothing
    End Function

    Private Sub DialogLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''// 前回ログインしたユーザー
        txtLoginId.Text = Utility.Ini.Basic.LastLoginUser
        ' With a remembered login id the cursor starts in the password box.
        If txtLoginId.Text <> "" Then Me.ActiveControl = txtPassword
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The login id is trimmed but the password is not, so spaces in a password count.
        Dim loginId As String = txtLoginId.Text.Trim
        Dim loginUser As Utility.User = FindUser(loginId, txtPassword.Text)

        If loginUser Is Nothing Then
            MsgBox("ログインIDまたはパスワードが違います。", MsgBoxStyle.Exclamation, Me.Text)
            txtPassword.Focus()
            txtPassword.SelectAll()
            Exit Sub
        End If

        Utility.User.Current = loginUser
        ' The login id is remembered only after a successful login, so a failed attempt does not
        ' overwrite it.
        Utility.Ini.Basic.LastLoginUser = loginId
        Utility.Ini.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
