Namespace Utility

    ''' <summary>
    ''' 一覧のチェックボックスからの完了状態の更新
    ''' </summary>
    Public Class Update

        ''' <summary>
        ''' 対応履歴の完了状態を変更する（完了にすると完了日時は現在、未完了にすると空）
        ''' </summary>
        Public Shared Sub SetContactStatus(ByVal contactId As Long, ByVal status As Boolean)
            Dim values As New Dictionary(Of String, Object)
            ' STATUS is stored as the integer 1 or 0.
            values("STATUS") = If(status, 1, 0)
            ' The completion time is written as yyyy/MM/dd HH:mm:ss text, and clearing writes
            ' DBNull. CObj gives both branches of If the type Object.
            values("FINISH_DATE") = If(status, CObj(Now.ToString("yyyy/MM/dd HH:mm:ss")), DBNull.Value)
            Dim where As New Dictionary(Of String, Object)
            ' Only CONTACT_ID is in the condition, so the one record with that ID changes.
            where("CONTACT_ID") = contactId

            ' Opened ReadWrite with no Commit call, unlike SetEventStatus below.
            Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadWrite)
                ma.UpdateData("T_CONTACT_HEAD", values, where, True, False)
            End Using
        End Sub

        ''' <summary>
        ''' お知らせ予定（T_EVENT_DATA）1件を済／未にする。済は完了日時と完了報告者（管理者は -1）を記録し、
        ''' 未はそれを消す（FormEditEvent2 の保存と同じ値）。
        ''' </summary>
        Public Shared Sub SetEventStatus(ByVal event_id As Long, ByVal sdate As Date, ByVal status As Boolean)

            ' Nothing is written when the permission check returns False.
            If Not DataBase.CheckWritePermission(True) Then Exit Sub

            Dim fields As New Dictionary(Of String, Object)
            Dim key As New Dictionary(Of String, Object)

            fields("STATUS") = If(status, 1, 0)
            fields("FINISH_DATE") = If(status, CObj(Now.ToString("yyyy/MM/dd HH:mm:ss")), DBNull.Value)
            ' The reporter is -1 for an administrator and otherwise the current user's Id. The
            ' inner If is wrapped in CObj so it shares a type with DBNull.
            fields("WRITER_ID") = If(status, CObj(If(User.Current.IsAdmin, -1, User.Current.Id)), DBNull.Value)

            key("EVENT_ID") = event_id
            ' EVENT_ID alone can match rows for several dates. SDATE, as yyyy/MM/dd text, narrows
            ' the update to the row for that day.
            key("SDATE") = sdate.ToString("yyyy/MM/dd")
            Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Transaction)
                db.UpdateData("T_EVENT_DATA", fields, key, True, False)
                ' In Transaction mode the update is committed explicitly before the connection is
                ' disposed.
                db.Commit()
            End Using

        End Sub

    End Class

End Namespace
