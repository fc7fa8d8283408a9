Imports System.IO
Imports System.Net
Imports System.Text

Namespace Utility
    ''' <summary>
    ''' アップデートの確認：メーカーのサーバーに本製品（MySetting.ProductCode）の最新バージョンを問い合わせ、
    ''' 実行中のバージョンと比べる
    ''' </summary>
    Public Class ComUpdate

        ''' <summary>
        ''' Error covers every failure, including an answer that cannot be read as "version,url".
        ''' </summary>
        Public Enum CheckUpdateResult
            ''' <summary>最新版を使用中</summary>
            None
            ''' <summary>新しいバージョンがある（DownLoadUrl にダウンロードページ）</summary>
            Update
            ''' <summary>問い合わせに失敗した</summary>
            [Error]
        End Enum

        ''' <summary>The server answers "version,download page url" for the product code it is given.</summary>
        Private Const VersionUrl As String = "http://www.vendor-updates.example/PRODUCTS/CustomerManager/upd/version.php"

        ''' <summary>
        ''' Shared by all callers. It is set only after a version field parses, so after an Error it
        ''' keeps the previous value, or "".
        ''' </summary>
        Private Shared _downLoadUrl As String = ""

        ''' <summary>最後の CheckUpdate でサーバーが答えたダウンロードページ</summary>
        Public Shared ReadOnly Property DownLoadUrl() As String
            Get
                Return _downLoadUrl
            End Get
        End Property

        ''' <summary>
        ''' サーバーの最新バージョンが実行中のバージョンより新しければ Update
        ''' </summary>
        Public Shared Function CheckUpdate() As CheckUpdateResult
            ' Any exception maps to Error, including network failures, timeouts and a bad version
            ' text.
            Try
                ' HttpWebRequest takes the default proxy, so Mono's http_proxy setting applies.
                Dim request As HttpWebRequest = CType(WebRequest.Create(VersionUrl), HttpWebRequest)
                ' The product code is percent-escaped so characters like & or = cannot break the
                ' form field. The escaped text is pure ASCII, so ASCII encoding loses nothing.
                Dim body As Byte() = Encoding.ASCII.GetBytes("P_CODE=" & Uri.EscapeDataString(MySetting.ProductCode))
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                ' The length is set before GetRequestStream and equals the number of bytes written
                ' next.
                request.ContentLength = body.Length
                ' The timeout is in milliseconds, so 10 seconds.
                request.Timeout = 10000
                Using s As Stream = request.GetRequestStream()
                    s.Write(body, 0, body.Length)
                End Using

                Dim answer As String
                Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream(), Encoding.UTF8)
                    ' Trim removes a trailing line break, which would otherwise stay on the URL
                    ' field.
                    answer = reader.ReadToEnd().Trim()
                End Using

                Dim fields As String() = answer.Split(","c)
                If fields.Length < 2 Then Return CheckUpdateResult.Error
                ' Version needs two to four numeric parts. A lone "2" or a non-numeric text throws
                ' and ends as Error.
                Dim latest As New Version(fields(0).Trim())
                _downLoadUrl = fields(1).Trim()
                If latest > GetType(ComUpdate).Assembly.GetName().Version Then Return CheckUpdateResult.Update
                Return CheckUpdateResult.None

            Catch ex As Exception
                Return CheckUpdateResult.Error
            End Try
        End Function

    End Class
End Namespace
