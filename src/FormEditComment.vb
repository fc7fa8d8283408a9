Imports Dsr.DB
Imports TelreLin.Utility

''' <summary>
''' 日報へのコメント（FormReport・ucSummaryList から開く）。追加は宛先ユーザーとその日付、修正はコメントIDで開く。
''' 書いた本人だけが修正でき、宛先のユーザーが開くと既読になる。
''' </summary>
Public Class FormEditComment

    ''' <summary>編集モード</summary>
    Private thisEditMode As EditMode

    ''' <summary>コメントID（追加は -1、保存で採番）</summary>
    Private thisCommentId As Long = -1

    ''' <summary>記入者</summary>
    Private thisFromId As Integer = -1

    ''' <summary>宛先</summary>
    Private thisToId As Integer = -1

    ''' <summary>コメントする日付</summary>
    Private thisDate As Date = Today

    ''' <summary>開いた時に既読にしたかどうか（一覧の再表示のため OK で閉じる）</summary>
    Private markedRead As Boolean = False

    ''' <param name="mode">Insert：id は宛先のユーザーID、Update：id はコメントID</param>
    Public Sub New(ByVal mode As EditMode, ByVal id As Long, ByVal sdate As Date)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.EscapeButton = tsbExit
        ' For Insert, id is the recipient and the writer is the current user. For Update, only the
        ' comment ID is known, and GetData later reads the writer, recipient and date, overwriting
        ' sdate.
        thisEditMode = mode
        ' .Date drops the time, so the stored and displayed date is the day only.
        thisDate = sdate.Date
        If mode = EditMode.Insert Then
            thisFromId = User.Current.Id
            thisToId = CInt(id)
        Else
            thisCommentId = id
        End If
    End Sub

    ''' <summary>フォームロード時</summary>
    Private Sub FormEditComment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If thisEditMode = EditMode.Insert Then
            Me.Text = "日報コメント－新規登録－"
            txtFrom.Text = User.Current.Name
            txtTo.Text = TantouName(thisToId)
        Else
            ' GetData has to run before the ownership check because thisFromId stays -1 until the
            ' row is read. If no row is found, the form therefore opens view-only.
            GetData()
            If thisFromId = User.Current.Id Then
                Me.Text = "日報コメント－修正－"
            Else
                ''// 書いた本人以外は閲覧のみ
                Me.Text = "日報コメント－閲覧－"
                txtDetail.ReadOnly = True
                ' Hiding Save also stops the NeedToSave handler from writing anything.
                tsbSave.Visible = False
            End If
            ' Only the recipient marks the comment as read, and only while the status read from
            ' the database says unread, so opening an already-read comment writes nothing.
            If thisToId = User.Current.Id AndAlso lblStatus.Text = "未読" Then
                SetRead()
            End If
        End If
        ' The date is formatted after GetData, so Update shows the stored date rather than the one
        ' passed in.
        txtDate.Text = thisDate.ToString("yyyy/MM/dd(ddd)")

        ' The change flag is reset after the controls are filled, so the loaded values do not
        ' count as edits.
        IsChanged = False
    End Sub

    ''' <summary>ユーザー名</summary>
    Private Shared Function TantouName(ByVal tantouId As Integer) As String
        Dim param As New Dictionary(Of String, Object)
        param("@wh_ID") = tantouId
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Return CStr(ma.ExecuteScalar("SELECT TANTOU_NAME FROM M_TANTOU WHERE TANTOU_ID = @wh_ID", param, ""))
        End Using
    End Function

    ''' <summary>データを画面にセットする</summary>
    Private Sub GetData()
        Dim sql As String = ""
        ' M_TANTOU is joined twice under two aliases to get both the writer's and the recipient's
        ' names. The LEFT joins keep the comment even when a user row is missing, in which case
        ' the name reads empty.
        sql &= " SELECT TRC.*, MT1.TANTOU_NAME AS FROM_TANTOU_NAME, MT2.TANTOU_NAME AS TO_TANTOU_NAME"
        sql &= " FROM ( T_REPORT_COMMENT TRC"
        sql &= "   LEFT OUTER JOIN M_TANTOU MT1 ON TRC.FROM_TANTOU_ID = MT1.TANTOU_ID"
        sql &= " ) LEFT OUTER JOIN M_TANTOU MT2 ON TRC.TO_TANTOU_ID = MT2.TANTOU_ID"
        sql &= " WHERE TRC.COMMENT_ID = @wh_ID"
        Dim param As New Dictionary(Of String, Object)
        param("@wh_ID") = thisCommentId
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql, param)
            If ma.Read Then
                thisFromId = CInt(ma("FROM_TANTOU_ID", -1))
                thisToId = CInt(ma("TO_TANTOU_ID", -1))
                ' When SDATE is null, the date passed to the constructor is kept.
                thisDate = CDate(ma("SDATE", thisDate)).Date
                txtFrom.Text = CStr(ma("FROM_TANTOU_NAME", ""))
                txtTo.Text = CStr(ma("TO_TANTOU_NAME", ""))
                txtDetail.Text = CStr(ma("DETAIL", ""))
                ' A STATUS of 1 means read; any other value, null included, shows as unread.
                lblStatus.Text = If(CInt(ma("STATUS", 0)) = 1, "既読", "未読")
            End If
        End Using
    End Sub

    ''' <summary>宛先のユーザーが開いたコメントを既読にする</summary>
    Private Sub SetRead()
        ' If the permission check fails, the comment stays unread and markedRead stays False.
        If Not DataBase.CheckWritePermission(False) Then Exit Sub

        Dim values As New Dictionary(Of String, Object)
        values("STATUS") = 1
        values("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim where As New Dictionary(Of String, Object)
        where("COMMENT_ID") = thisCommentId
        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ma.UpdateData("T_REPORT_COMMENT", values, where, True, False)
            ma.Commit()
        End Using
        lblStatus.Text = "既読"
        ' The flag makes Exit return OK even though nothing was edited here.
        markedRead = True
    End Sub

    ''' <summary>[保存]ボタンクリック時</summary>
    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        SaveData()
    End Sub

    ''' <summary>Ctrl+S、閉じる時の保存確認</summary>
    Private Sub FormEditComment_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        ' Saving happens only when the form is editable. In the view-only form Save is hidden and
        ' this writes nothing.
        If tsbSave.Visible Then SaveData()
    End Sub

    ''' <summary>[戻る]ボタンクリック時（既読にした時は一覧を再表示させる）</summary>
    Private Sub tsbExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        Me.DialogResult = If(markedRead, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
        Me.Close()
    End Sub

    ''' <summary>コメントを保存する</summary>
    Private Sub SaveData()
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        ' Text that is only whitespace counts as empty, but the text is stored untrimmed.
        If txtDetail.Text.Trim = "" Then
            MsgBox("コメントが入力されていません。", MsgBoxStyle.Information, Me.Text)
            txtDetail.Focus()
            Exit Sub
        End If

        Dim nowText As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim values As New Dictionary(Of String, Object)
        values("DETAIL") = txtDetail.Text
        values("LST_UPD_DATE") = nowText

        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            If thisEditMode = EditMode.Insert Then
                ' The new ID is the highest existing COMMENT_ID plus 1, read inside the same
                ' transaction as the insert. For example, a maximum of 41 gives 42, and an empty
                ' table falls back to 0 and gives 1.
                thisCommentId = CLng(ma.ExecuteScalar("COMMENT_ID", "T_REPORT_COMMENT", "", "COMMENT_ID DESC", 0)) + 1
                values("COMMENT_ID") = thisCommentId
                values("FROM_TANTOU_ID") = thisFromId
                values("TO_TANTOU_ID") = thisToId
                ' The date is stored as text at midnight, and GetData reads it back with .Date.
                values("SDATE") = thisDate.ToString("yyyy/MM/dd 00:00:00")
                ' A new comment starts unread (0) until the recipient opens it.
                values("STATUS") = 0
                values("LST_ADD_DATE") = nowText
                ma.InsertData("T_REPORT_COMMENT", values, True, False)
            Else
                Dim where As New Dictionary(Of String, Object)
                where("COMMENT_ID") = thisCommentId
                ma.UpdateData("T_REPORT_COMMENT", values, where, True, False)
            End If
            ma.Commit()
        End Using

        ' The flag is cleared before Close so closing does not ask to save again, and OK tells the
        ' caller the comment changed.
        IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
