' Asks for a password before the application goes on. ReloadPassword reads the stored password
' from the database into a shared field. It must run before the dialog is shown, or OK compares
' against an empty string. OK closes the dialog with OK only on an exact, case-sensitive match.
' Any other close shows an exit notice.
Imports Dsr.DB
Public Class DialogConfirmPassword
    Inherits BaseForm

    ''' <summary>
    ''' Shared, so every instance compares against the last value ReloadPassword loaded.
    ''' </summary>
    Private Shared Password As String = ""

    Public Shared Sub ReloadPassword()
        Dim storedPassword As String = ""
        Using mdb = New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' A null result converts to Nothing, which HasPassword treats like an empty password.
            storedPassword = CType(mdb.ExecuteScalar("PASSWORD", _
                                               "M_INFO", _
                                               "", _
                                               "", _
                                               ""), String)
        End Using

        Password = storedPassword
    End Sub

    Public ReadOnly Property HasPassword() As Boolean
        Get
            Return Not String.IsNullOrEmpty(Password)
        End Get
    End Property

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        '--------------------
        'アイコン
        '--------------------
        If System.IO.File.Exists(Utility.MySetting.IconFilename) Then Me.Icon = New Icon(Utility.MySetting.IconFilename)

    End Sub

    Private Sub DialogConfirmPassword_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '--------------------
        'OKが押されなかったらアプリケーション終了
        '--------------------
        If Not Me.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim msg As String = _
                "パスワードが確認できなかったため、{0}" & _
                "アプリケーションを終了します。"

            ' The {0} becomes a line feed, so the notice shows on two lines.
            msg = String.Format(msg, vbLf)
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
        End If
    End Sub

    Private Sub DialogConfirmPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtPassword.Text.Equals(Password) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            Dim msg As String = "パスワードが違います。"
            MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
            ' Focusing and selecting the entry lets the user retype straight over the wrong
            ' password.
            txtPassword.Focus()
            txtPassword.SelectAll()
        End If
    End Sub
End Class
