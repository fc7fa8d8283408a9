Option Strict On
Option Explicit On

Namespace Utility
    ''' <summary>
    ''' 一覧のチェックボックスから状態だけを書き換える更新
    ''' </summary>
    Public Class Update

        ''' <summary>
        ''' 対応履歴の完了状態を変更する（完了にすると完了日時は現在、未完了にすると空）
        ''' </summary>
        Public Shared Sub SetContactStatus(ByVal contactId As Long, ByVal status As Boolean)
            Dim values As New Dictionary(Of String, Object)
            values("STATUS") = If(status, 1, 0)
            values("FINISH_DATE") = If(status, CObj(Now.ToString("yyyy/MM/dd HH:mm:ss")), DBNull.Value)
            Dim where As New Dictionary(Of String, Object)
            where("CONTACT_ID") = contactId

            Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadWrite)
                ma.UpdateData("T_CONTACT_HEAD", values, where, True, False)
            End Using
        End Sub

    End Class
End Namespace
