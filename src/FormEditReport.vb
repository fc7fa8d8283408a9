Imports Dsr.DB
Imports TelreLin.Utility

''' <summary>
''' 日報の記述（FormReport・ucSummaryList から開く）。日付を渡すとログインユーザーのその日の日報を、
''' 日報IDを渡すとその日報を開く。他のユーザーの日報は閲覧のみ。
''' </summary>
Public Class FormEditReport

    ''' <summary>日報ID（新規は -1、保存で採番）</summary>
    Private thisReportId As Long = -1

    ''' <summary>日報の日付</summary>
    Private thisDate As Date = Today

    ''' <summary>提出者</summary>
    Private thisTantouId As Integer = -1

    ''' <summary>ログインユーザーの指定日の日報（まだなければ日報テンプレートから新規に書く）</summary>
    Public Sub New(ByVal sdate As Date)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.EscapeButton = tsbExit
        ' Only the date part is kept, and the lookup is for the current user; if no report exists,
        ' thisReportId stays -1 and Load starts a new one.
        thisDate = sdate.Date
        thisTantouId = User.Current.Id
        thisReportId = FindReportId(thisTantouId, thisDate)
    End Sub

    ''' <summary>指定の日報</summary>
    Public Sub New(ByVal reportId As Long)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.EscapeButton = tsbExit
        ' Owner and date remain -1 and Today until GetData reads them from the row.
        thisReportId = reportId
    End Sub

    ''' <summary>フォームロード時</summary>
    Private Sub FormEditReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A negative ID starts a new report with the current user's name and the template text. If
        ' the reportId constructor was given a negative ID, the owner stays -1 and the date is
        ' today.
        If thisReportId < 0 Then
            Me.Text = "日報－新規登録－"
            txtTantou.Text = User.Current.Name
            txtDetail.Text = DataBase.Master.GetDailyReportTemplate
        Else
            GetData()
            ' Ownership can be decided only here, after GetData has set thisTantouId from the row.
            If thisTantouId = User.Current.Id Then
                Me.Text = "日報－修正－"
            Else
                ''// 他のユーザーの日報は閲覧のみ
                Me.Text = "日報－閲覧－"
                txtDetail.ReadOnly = True
                tsbSave.Visible = False
            End If
        End If
        txtDate.Text = thisDate.ToString("yyyy/MM/dd(ddd)")
        ' Puts the caret at the end of the text with nothing selected.
        txtDetail.Select(txtDetail.TextLength, 0)

        IsChanged = False
    End Sub

    ''' <summary>その日のユーザーの日報ID（なければ -1）</summary>
    Private Shared Function FindReportId(ByVal tantouId As Integer, ByVal sdate As Date) As Long
        Dim param As New Dictionary(Of String, Object)
        param("@wh_ID") = tantouId
        ' The day is covered from 00:00:00 to 23:59:59 as text, and BETWEEN includes both ends.
        ' With no match, the -1 fallback is returned.
        param("@wh_SDATE1") = sdate.ToString("yyyy/MM/dd 00:00:00")
        param("@wh_SDATE2") = sdate.ToString("yyyy/MM/dd 23:59:59")
        Dim sql As String = "SELECT REPORT_ID FROM T_REPORT WHERE TANTOU_ID = @wh_ID AND SDATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Return CLng(ma.ExecuteScalar(sql, param, -1))
        End Using
    End Function

    ''' <summary>データを画面にセットする</summary>
    Private Sub GetData()
        Dim param As New Dictionary(Of String, Object)
        param("@wh_ID") = thisReportId
        ' The LEFT OUTER JOIN keeps the report even when its user row is missing; the name then
        ' falls back to empty.
        Dim sql As String = "SELECT TR.*, MT.TANTOU_NAME FROM T_REPORT TR LEFT OUTER JOIN M_TANTOU MT ON TR.TANTOU_ID = MT.TANTOU_ID WHERE TR.REPORT_ID = @wh_ID"
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql, param)
            If ma.Read Then
                ' The stored SDATE and TANTOU_ID replace the constructor's values, which is how
                ' the reportId constructor learns the date and owner.
                thisDate = CDate(ma("SDATE", Today)).Date
                thisTantouId = CInt(ma("TANTOU_ID", -1))
                txtTantou.Text = CStr(ma("TANTOU_NAME", ""))
                txtDetail.Text = CStr(ma("DETAIL", ""))
            End If
        End Using
    End Sub

    ''' <summary>[保存]ボタンクリック時</summary>
    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        SaveData()
    End Sub

    ''' <summary>Ctrl+S、閉じる時の保存確認</summary>
    Private Sub FormEditReport_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        ' The Save button is hidden for other users' reports, so a save request there does
        ' nothing.
        If tsbSave.Visible Then SaveData()
    End Sub

    ''' <summary>[戻る]ボタンクリック時</summary>
    Private Sub tsbExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        Me.Close()
    End Sub

    ''' <summary>日報を保存する</summary>
    Private Sub SaveData()
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        ' Whitespace-only text counts as empty, but the text is saved untrimmed.
        If txtDetail.Text.Trim = "" Then
            MsgBox("日報が入力されていません。", MsgBoxStyle.Information, Me.Text)
            txtDetail.Focus()
            Exit Sub
        End If

        Dim nowText As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim values As New Dictionary(Of String, Object)
        values("DETAIL") = txtDetail.Text
        values("LST_UPD_DATE") = nowText

        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ' A new report gets the highest REPORT_ID plus 1 (with the 0 fallback the first ID is
            ' 1). SDATE is stored as midnight of thisDate, which falls inside FindReportId's
            ' range.
            If thisReportId < 0 Then
                thisReportId = CLng(ma.ExecuteScalar("REPORT_ID", "T_REPORT", "", "REPORT_ID DESC", 0)) + 1
                values("REPORT_ID") = thisReportId
                values("TANTOU_ID") = thisTantouId
                values("SDATE") = thisDate.ToString("yyyy/MM/dd 00:00:00")
                values("LST_ADD_DATE") = nowText
                ma.InsertData("T_REPORT", values, True, False)
            Else
                ' Update changes only DETAIL and LST_UPD_DATE; the owner and date stay as
                ' inserted.
                Dim where As New Dictionary(Of String, Object)
                where("REPORT_ID") = thisReportId
                ma.UpdateData("T_REPORT", values, where, True, False)
            End If
            ma.Commit()
        End Using

        IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
