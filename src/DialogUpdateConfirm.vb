Imports TelreLin.Utility

''' <summary>
''' 新しいバージョンがあることを知らせ、ダウンロードページを開くか尋ねる
''' </summary>
Public Class DialogUpdateConfirm

    Private ReadOnly url As String = ""

    Public Sub New(ByVal download_url As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.url = download_url
        ' The label shows exactly the address that OK will open.
        lblUrl.Text = download_url

    End Sub

    Private Sub DialogUpdateConfirm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        System.Media.SystemSounds.Asterisk.Play()
        ' Focus goes to OK, so pressing Enter opens the page.
        btnOK.Focus()
    End Sub

    Private Sub btnFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnCancel.Click
        ' Select Case True runs the first Case whose condition holds, which here means whichever
        ' button raised the click.
        Select Case True
            Case sender Is btnOK
                ' The page is opened first, and then the dialog returns OK.
                Call Execute.OpenUrl(url)

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Call Me.Close()

            Case sender Is btnCancel
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Call Me.Close()
        End Select

    End Sub

End Class
