Imports Dsr.DB
Imports TelreLin.Utility

''' <summary>
''' スケジュールの追加・修正・削除（FormSchedule・FormReport・ucSummaryList から開く）。
''' 開始・終了は T_SCHEDULE に yyyyMMddHHmm の数字で、担当者は &lt;id&gt; を並べて保存する。
''' </summary>
Public Class FormEditSchedule

    ''' <summary>START_DATE・END_DATE の形式</summary>
    Private Const DATE_FORMAT As String = "yyyyMMddHHmm"

    ''' <summary>編集モード</summary>
    Private thisEditMode As EditMode

    ''' <summary>スケジュールID（追加は -1、保存で採番）</summary>
    Private thisScheduleId As Integer = -1

    ''' <summary>追加する日付</summary>
    Private thisDate As Date = Today

    ''' <summary>顧客ID（なしは -1）</summary>
    Private thisCustomerId As Integer = -1

    ''' <param name="mode">編集モード</param>
    ''' <param name="sdate">追加する日付（追加時のみ使う）</param>
    ''' <param name="scheduleId">スケジュールID（追加時は -1）</param>
    ''' <param name="customerId">追加時の顧客ID（なしは -1）</param>
    Public Sub New(ByVal mode As EditMode, ByVal sdate As Date, ByVal scheduleId As Integer, ByVal customerId As Integer)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.EscapeButton = tsbExit
        ' sdate gives a new schedule its start day and is ToDate's fallback when a stored start
        ' cannot be read.
        thisEditMode = mode
        thisDate = sdate
        thisScheduleId = scheduleId
        thisCustomerId = customerId
    End Sub

    ''' <summary>フォームロード時</summary>
    Private Sub FormEditSchedule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case thisEditMode
            Case EditMode.Insert
                Me.Text = "スケジュール－新規登録－"
                ''// 開始はその日のタイムライン開始時刻から１時間
                Dim start As Date = thisDate.Date.AddHours(Ini.Schedule.TimeLineStart)
                ' The start is the day plus Ini.Schedule.TimeLineStart hours, so 9 gives 09:00,
                ' and the end is one hour later at 10:00.
                SetDateTime(dttStartDate, cmbStartHour, cmbStartMinute, start)
                SetDateTime(dttEndDate, cmbEndHour, cmbEndMinute, start.AddHours(1))
                rdoStatus0.Checked = True
                ' Only a positive customer ID triggers a name lookup; -1 leaves the box empty.
                If 0 < thisCustomerId Then txtCustomerName.Text = CustomerName(thisCustomerId)
                ' Administrators start with nobody ticked; other users start with only themselves
                ' ticked, written in the <id> form that InitTantouList matches.
                InitTantouList(If(User.Current.IsAdmin, "", "<" & User.Current.Id & ">"))
            Case EditMode.Update
                Me.Text = "スケジュール－修正－"
                GetData()
            Case EditMode.Delete
                Me.Text = "スケジュール－削除－"
                GetData()
                ComFunction.DisableControls(Me)
                tsbSave.Visible = False
                tsbDelete.Visible = True
        End Select
        ' 管理者のスケジュールは共有（管理者は共有スケジュールで検索する）
        If User.Current.IsAdmin Then chkShare.Checked = True : chkShare.Enabled = False

        ' Runs after the share checkbox is set, so neither the loaded values nor the defaults
        ' count as edits.
        IsChanged = False
    End Sub

    ''' <summary>担当者の一覧（有効なユーザーと、既に担当者になっているユーザー）をセットし、tantouIds のユーザーにチェックを付ける</summary>
    Private Sub InitTantouList(ByVal tantouIds As String)
        ' Lists enabled users with positive IDs, plus any user whose <id> appears in tantouIds, so
        ' a disabled assignee still shows. With '<3><7>' a disabled user 7 is listed and ticked.
        ' The || operator concatenates text inside the SQL.
        Dim sql As String = "SELECT TANTOU_ID, TANTOU_NAME FROM M_TANTOU" &
                            " WHERE 0 < TANTOU_ID AND (ENABLED = 1 OR @wh_IDS LIKE '%<' || TANTOU_ID || '>%')" &
                            " ORDER BY TANTOU_CODE, TANTOU_ID"
        Dim param As New Dictionary(Of String, Object)
        param("@wh_IDS") = tantouIds
        clbTantou.Items.Clear()
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql, param)
            Do While ma.Read
                Dim id As Integer = CInt(ma("TANTOU_ID", -1))
                Dim index As Integer = clbTantou.Items.Add(New ComboItem(id, CStr(ma("TANTOU_NAME", ""))))
                ' The angle brackets make the match exact, so '<7>' does not tick user 17 or 70.
                clbTantou.SetItemChecked(index, tantouIds.Contains("<" & id & ">"))
            Loop
        End Using
    End Sub

    ''' <summary>顧客名</summary>
    Private Shared Function CustomerName(ByVal customerId As Integer) As String
        Dim param As New Dictionary(Of String, Object)
        param("@wh_ID") = customerId
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' A customer ID that is not found gives an empty name.
            Return CStr(ma.ExecuteScalar("SELECT CUSTOMER_NAME FROM M_CUSTOMER WHERE CUSTOMER_ID = @wh_ID", param, ""))
        End Using
    End Function

    ''' <summary>データを画面にセットする</summary>
    Private Sub GetData()
        ' The joined master name is preferred; when it is missing, the CUSTOMER_NAME copied into
        ' the schedule row is used.
        Dim sql As String = "SELECT TS.*, MC.CUSTOMER_NAME AS MC_CUSTOMER_NAME FROM T_SCHEDULE TS" &
                            " LEFT OUTER JOIN M_CUSTOMER MC ON TS.CUSTOMER_ID = MC.CUSTOMER_ID WHERE TS.SCHEDULE_ID = @wh_ID"
        Dim param As New Dictionary(Of String, Object)
        param("@wh_ID") = thisScheduleId
        Dim tantouIds As String = ""
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql, param)
            If ma.Read Then
                txtTitle.Text = CStr(ma("TITLE", ""))
                txtDetail.Text = CStr(ma("DETAIL", ""))
                ' An unreadable start falls back to thisDate, and an unreadable end falls back to
                ' the start.
                Dim start As Date = ToDate(CStr(ma("START_DATE", "")), thisDate)
                SetDateTime(dttStartDate, cmbStartHour, cmbStartMinute, start)
                SetDateTime(dttEndDate, cmbEndHour, cmbEndMinute, ToDate(CStr(ma("END_DATE", "")), start))
                chkAllDay.Checked = 0 < CInt(ma("ALL_DAY_SETTING", 0))
                thisCustomerId = CInt(ma("CUSTOMER_ID", -1))
                txtCustomerName.Text = CStr(ma("MC_CUSTOMER_NAME", ma("CUSTOMER_NAME", "")))
                tantouIds = CStr(ma("TANTOU_ID", ""))
                ' Only SHARE_TYPE 1 ticks Share, and only STATUS 1 selects rdoStatus1; any other
                ' value selects rdoStatus0.
                chkShare.Checked = CInt(ma("SHARE_TYPE", 0)) = 1
                rdoStatus1.Checked = CInt(ma("STATUS", 0)) = 1
                rdoStatus0.Checked = Not rdoStatus1.Checked
            End If
        End Using
        ' Called after the reader is closed, with the stored <id> list, so former assignees are
        ' listed and the right names are ticked.
        InitTantouList(tantouIds)
    End Sub

    ''' <summary>yyyyMMddHHmm の日時（読めなければ defaultValue）</summary>
    Private Shared Function ToDate(ByVal text As String, ByVal defaultValue As Date) As Date
        ' Any text that IsDate rejects after formatting yields defaultValue.
        Dim s As String = Utility.Format.ToLongDateString(text)
        Return If(IsDate(s), CDate(s), defaultValue)
    End Function

    Private Shared Sub SetDateTime(ByVal dtt As Dsr.Controls.DateTimeTextBox, ByVal cmbHour As ComboBox, ByVal cmbMinute As ComboBox, ByVal value As Date)
        ' The hour and minute are written as plain numbers, so 9:05 gives 9 and 5.
        dtt.Text = value.ToString("yyyy/MM/dd")
        cmbHour.Text = CStr(value.Hour)
        cmbMinute.Text = CStr(value.Minute)
    End Sub

    ''' <summary>入力された日時（終日は日付のみ）。正しくなければ False</summary>
    Private Function GetDateTime(ByVal dtt As Dsr.Controls.DateTimeTextBox, ByVal cmbHour As ComboBox, ByVal cmbMinute As ComboBox, ByRef value As Date) As Boolean
        ' An invalid date returns False and leaves value unchanged. With All day ticked, the time
        ' boxes are ignored and midnight is returned.
        If Not dtt.IsDate Then Return False
        value = CDate(dtt.Text).Date
        If chkAllDay.Checked Then Return True
        Dim h, m As Integer
        ' The hour must parse within 0–23 and the minute within 0–59; 9 and 30 added to the date
        ' give 09:30.
        If Not Integer.TryParse(cmbHour.Text, h) OrElse h < 0 OrElse 23 < h Then Return False
        If Not Integer.TryParse(cmbMinute.Text, m) OrElse m < 0 OrElse 59 < m Then Return False
        value = value.AddHours(h).AddMinutes(m)
        Return True
    End Function

    ''' <summary>終日の時は時刻を入力しない</summary>
    Private Sub chkAllDay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllDay.CheckedChanged
        ' The time combos are only enabled or disabled; their values remain, and GetDateTime
        ' ignores them while All day is ticked.
        For Each c As Control In New Control() {cmbStartHour, cmbStartMinute, cmbEndHour, cmbEndMinute}
            c.Enabled = Not chkAllDay.Checked
        Next
    End Sub

    ''' <summary>[選択]ボタンクリック時</summary>
    Private Sub btnSelectCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectCustomer.Click
        Using dlg As New DialogSelectCustomer With {.MultiSelect = False}
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' The ID and the displayed name are replaced together; cancelling the dialog keeps the
            ' previous customer.
            thisCustomerId = CInt(dlg.SelectedCustomerData.CustomerId)
            txtCustomerName.Text = dlg.SelectedCustomerData.CustomerName
        End Using
    End Sub

    ''' <summary>[クリア]ボタンクリック時</summary>
    Private Sub btnClearCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearCustomer.Click
        ' -1 is the no-customer value that SaveData writes to CUSTOMER_ID.
        thisCustomerId = -1
        txtCustomerName.Text = ""
    End Sub

    ''' <summary>[保存]ボタンクリック時</summary>
    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        SaveData()
    End Sub

    ''' <summary>Ctrl+S、閉じる時の保存確認</summary>
    Private Sub FormEditSchedule_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        ' In Delete mode a save request does nothing; removal happens only through the Delete
        ' button.
        If thisEditMode <> EditMode.Delete Then SaveData()
    End Sub

    ''' <summary>[削除]ボタンクリック時</summary>
    Private Sub tsbDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDelete.Click
        DeleteData()
    End Sub

    ''' <summary>[戻る]ボタンクリック時</summary>
    Private Sub tsbExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        Me.Close()
    End Sub

    ''' <summary>入力内容を保存する</summary>
    Private Sub SaveData()
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        txtTitle.Text = txtTitle.Text.Trim
        ' Each check stops the save at the first failure and focuses the control that failed.
        If txtTitle.Text = "" Then InputError("タイトルが入力されていません。", txtTitle) : Return
        Dim startDate, endDate As Date
        If Not GetDateTime(dttStartDate, cmbStartHour, cmbStartMinute, startDate) Then InputError("開始日時が正しくありません。", dttStartDate) : Return
        If Not GetDateTime(dttEndDate, cmbEndHour, cmbEndMinute, endDate) Then InputError("終了日時が正しくありません。", dttEndDate) : Return
        ' An end equal to the start is accepted. With All day ticked both are midnight, so a
        ' one-day entry passes.
        If endDate < startDate Then InputError("終了日時が開始日時より前です。", dttEndDate) : Return

        ' The ticked users are joined as <id> strings with no separator, so IDs 3 and 7 give
        ' '<3><7>'.
        Dim tantouIds As String = String.Concat(clbTantou.CheckedItems.Cast(Of ComboItem).Select(Function(c) "<" & CStr(c.Id) & ">"))

        Dim nowText As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim values As New Dictionary(Of String, Object)
        values("CUSTOMER_ID") = thisCustomerId
        ' The displayed customer name is copied into the row; GetData falls back to it when the
        ' join finds no customer.
        values("CUSTOMER_NAME") = txtCustomerName.Text
        values("TITLE") = txtTitle.Text
        values("DETAIL") = txtDetail.Text
        values("STATUS") = If(rdoStatus1.Checked, 1, 0)
        values("SHARE_TYPE") = If(chkShare.Checked, 1, 0)
        ' When nobody is ticked, '<-1>' is stored instead of an empty string.
        values("TANTOU_ID") = If(tantouIds = "", "<-1>", tantouIds)
        ' Both times are stored as 12-digit yyyyMMddHHmm text, so 14:30 ends in 1430; with All day
        ' ticked the time digits are 0000.
        values("START_DATE") = startDate.ToString(DATE_FORMAT)
        values("END_DATE") = endDate.ToString(DATE_FORMAT)
        values("ALL_DAY_SETTING") = If(chkAllDay.Checked, 1, 0)
        values("LST_UPD_DATE") = nowText

        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            If thisEditMode = EditMode.Insert Then
                ' The new ID is the highest SCHEDULE_ID plus 1, with no clamp; the ScheduleId
                ' property exposes it after the dialog closes.
                thisScheduleId = CInt(ma.ExecuteScalar("SCHEDULE_ID", "T_SCHEDULE", "", "SCHEDULE_ID DESC", 0)) + 1
                values("SCHEDULE_ID") = thisScheduleId
                values("LST_ADD_DATE") = nowText
                ma.InsertData("T_SCHEDULE", values, True, False)
            Else
                Dim where As New Dictionary(Of String, Object)
                where("SCHEDULE_ID") = thisScheduleId
                ma.UpdateData("T_SCHEDULE", values, where, True, False)
            End If
            ma.Commit()
        End Using

        CloseWith(Windows.Forms.DialogResult.OK)
    End Sub

    ''' <summary>削除する</summary>
    Private Sub DeleteData()
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        Dim msg As String = String.Format("現在表示中のスケジュールを削除します。{0}よろしいですか？", vbLf)
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub

        Dim where As New Dictionary(Of String, Object)
        where("SCHEDULE_ID") = thisScheduleId
        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ' Unlike the master and user dialogs, the schedule row is physically deleted rather
            ' than disabled.
            ma.DeleteData("T_SCHEDULE", where, True, False)
            ma.Commit()
        End Using

        CloseWith(Windows.Forms.DialogResult.OK)
    End Sub

    ''' <summary>
    ''' The shared end of save and delete: clear the change flag, play the sound, set the result and
    ''' close.
    ''' </summary>
    Private Sub CloseWith(ByVal result As DialogResult)
        IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = result
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only focuses the control; unlike the user dialog, the text is not selected.
    ''' </summary>
    Private Sub InputError(ByVal msg As String, ByVal c As Control)
        MsgBox(msg, MsgBoxStyle.Information, Me.Text)
        c.Focus()
    End Sub

    ''' <summary>このスケジュールのID（保存後は採番したID）</summary>
    Public ReadOnly Property ScheduleId As Integer
        Get
            ' Holds the constructor's ID until an insert assigns a new one, so read it after the
            ' dialog returns OK.
            Return thisScheduleId
        End Get
    End Property

End Class
