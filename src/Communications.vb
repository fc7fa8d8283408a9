Imports System.Net
Imports System.Text

''' <summary>
''' サーバーとの通信
''' </summary>
Public Class Communications

    ''' <summary>
    ''' values をフォームの値として url に POST し、返ってきた本文を返す。
    ''' プロキシは既定の設定（http_proxy など）に従う。
    ''' </summary>
    ''' <param name="encodingName">送受信の文字コード名。空なら UTF-8</param>
    Public Shared Function SubmitPostData(ByVal url As String, ByVal values As Dictionary(Of String, String), ByVal encodingName As String) As String
        ' In Visual Basic, Nothing compares equal to "", so a missing encoding name also falls
        ' back to UTF-8.
        Dim enc As Encoding = If(encodingName = "", Encoding.UTF8, Encoding.GetEncoding(encodingName))
        Dim form As New Specialized.NameValueCollection()
        For Each pair As KeyValuePair(Of String, String) In values
            form.Add(pair.Key, pair.Value)
        Next

        ' The reply bytes are decoded with the same encoding that was set on the client. HTTP
        ' errors surface to the caller as WebException.
        Using client As New WebClient()
            client.Encoding = enc
            Return enc.GetString(client.UploadValues(url, "POST", form))
        End Using
    End Function

End Class
