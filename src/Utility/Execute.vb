Option Strict On
Option Explicit On

Namespace Utility
    Public Class Execute
        ''' <summary>
        ''' Hands a mailto: URI to the shell so the default mail client opens a new message; a
        ''' failure shows an informational box unless show_error is False, and it is never rethrown.
        ''' </summary>
        Public Shared Sub SendMail(ByVal address As String, Optional ByVal show_error As Boolean = True)
            Try
                Dim cmd As String = "mailto:" & address
                System.Diagnostics.Process.Start(cmd)
            Catch
                If show_error = True Then
                    Dim msg As String = "メールリンクを開くことができませんでした。" & vbLf & "以下の可能性が考えられます。" & vbLf & "・不正なメールアドレス" & vbLf & "・メーラーがインストールされていない"
                    MsgBox(msg, MsgBoxStyle.Information, "メールエラー")
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Asks a Yes/No question that names the address; only Yes continues, and any error after
        ''' that is always reported.
        ''' </summary>
        Public Shared Sub SendMailAndConfirm(ByVal address As String)
            Dim msg = "{0} 宛のメールを作成しますか？"
            msg = String.Format(msg, address)
            Dim ret As MsgBoxResult
            ret = MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "メール確認")
            If ret <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            SendMail(address, True)
        End Sub

        ''' <summary>
        ''' Opens url with whatever the shell associates with it; failures are reported or silently
        ''' ignored in the same way as in SendMail.
        ''' </summary>
        Public Shared Sub OpenUrl(ByVal url As String, Optional ByVal show_error As Boolean = True)
            Try
                System.Diagnostics.Process.Start(url)
            Catch
                If show_error = True Then
                    MsgBox("URLリンクを開くことができませんでした。", MsgBoxStyle.Information, "URLエラー")
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Same as OpenUrl, but for a file or folder path, which opens with its associated program.
        ''' </summary>
        Public Shared Sub OpenPath(ByVal path As String, Optional ByVal show_error As Boolean = True)
            Try
                System.Diagnostics.Process.Start(path)
            Catch
                If show_error = True Then
                    MsgBox("パスを開くことができませんでした。", MsgBoxStyle.Information, "エラー")
                End If
            End Try
        End Sub
    End Class
End Namespace
