' Options dialog that loads settings from Ini and the master database into controls, lets the user
' edit them, and writes them back when OK is pressed. The Load event calls GetData, which reloads
' Ini and SpecialItem before filling each tab, and the OK path calls SetData, which reverses the
' same mappings and saves. GetDataBaseSize reads the database file on disk to show its size and
' paths, and the compact button calls it again after replacing the file. Both GetData and SetData
' encode several settings the same way (ComboItem ids, radio pairs, a per-day digit string and a
' bit mask), so a change to one side has to be mirrored on the other.
Imports TelreLin.Utility

Public Class DialogOption

    Public Enum TabKind
        Basic
        Customer
        Contact
        Schedule
        [Event]
        DailyReport
        Sales
        Summary
    End Enum

    Private openPassword As String = ""
    Private salesPassword As String = ""
    Private openTab As TabKind = TabKind.Basic
    ''' <summary>
    ''' The requested tab is only stored here; GetData selects it at the end, after every control
    ''' has been filled.
    ''' </summary>
    Public Sub New(ByVal open_tab As TabKind)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.openTab = open_tab
        '開発中まだ機能が本格実装されていないので、かくす
        gbOpenPassword.Visible = False
        tc.TabPages.Remove(tpSales)

    End Sub

    Private Sub DialogOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GetData()

    End Sub

    ''' <summary>
    ''' Ini.Load runs on every open, so the dialog shows the persisted values rather than anything
    ''' left in memory from an earlier cancelled edit.
    ''' </summary>
    Private Sub GetData()
        ' SpecialItem is reloaded first because Master1 and Master2 supply the captions for two of
        ' the sort-column entries built below.
        SpecialItem.Reload()

        Call Ini.Load()

        chkAutoUpdateCheck.Checked = Ini.Basic.AutoVersionCheck
        chkConfirmBackup.Checked = Ini.Basic.ConfirmBackup

        Call GetDataBaseSize()

        '顧客情報
        cmbEditCustomerTab.Items.Clear()
        cmbEditCustomerTab.Items.Add(New ComboItem(0, "基本情報"))
        cmbEditCustomerTab.Items.Add(New ComboItem(1, "補足情報"))
        cmbEditCustomerTab.Items.Add(New ComboItem(2, "関係者情報"))
        cmbEditCustomerTab.Items.Add(New ComboItem(3, "対応履歴"))
        cmbEditCustomerTab.Items.Add(New ComboItem(4, "購買履歴"))
        cmbEditCustomerTab.Items.Add(New ComboItem(5, "スケジュール"))
        cmbEditCustomerTab.Items.Add(New ComboItem(6, "お知らせ"))
        cmbEditCustomerTab.Items.Add(New ComboItem(7, "サマリー"))
        ' If no item matches the stored value, SelectedItem stays Nothing and the first entry is
        ' chosen; SetData casts SelectedItem to ComboItem without a check and depends on this
        ' fallback.
        cmbEditCustomerTab.SelectedItem = Ini.Customer.DefaultOpenTab
        If cmbEditCustomerTab.SelectedItem Is Nothing Then cmbEditCustomerTab.SelectedIndex = 0

        rdoNewCustomerCodeType1.Checked = (Ini.Customer.NewCodeType = 0)
        rdoNewCustomerCodeType2.Checked = Not rdoNewCustomerCodeType1.Checked

        rdoCustomerType1.Checked = (Ini.Customer.CustomerType = 0)
        rdoCustomerType2.Checked = Not rdoCustomerType1.Checked

        ' Each Id is an SQL sort expression rather than a plain column name; the selected Id is
        ' written straight back to Ini.Customer.SortColumn.
        Dim cisc_list As New List(Of ComboItem)
        cisc_list.Add(New ComboItem("VAL(CUSTOMER_CODE)", "顧客番号"))
        cisc_list.Add(New ComboItem("CUSTOMER_KANA", "顧客名ｶﾅ"))
        cisc_list.Add(New ComboItem("REGIST_DATE", "登録日"))
        cisc_list.Add(New ComboItem("VAL(MG.GROUP_CODE & '')", SpecialItem.Master1))
        cisc_list.Add(New ComboItem("VAL(MJ.JOB_CODE & '')", SpecialItem.Master2))
        cmbSortColumn.ValueMember = "Id"
        cmbSortColumn.DisplayMember = "Name"
        cmbSortColumn.DataSource = cisc_list
        ' A stored value that matches no Id leaves SelectedValue at Nothing, so the first
        ' expression is used instead.
        cmbSortColumn.SelectedValue = Ini.Customer.SortColumn
        If cmbSortColumn.SelectedValue Is Nothing Then
            cmbSortColumn.SelectedValue = cisc_list.First.Id
        End If
        Dim cdsc_list As New List(Of ComboItem)
        cdsc_list.Add(New ComboItem("ASC", "昇順"))
        cdsc_list.Add(New ComboItem("DESC", "降順"))
        cmbSortDirection.ValueMember = "Id"
        cmbSortDirection.DisplayMember = "Name"
        cmbSortDirection.DataSource = cdsc_list
        cmbSortDirection.SelectedValue = Ini.Customer.SortDirection
        If cmbSortDirection.SelectedValue Is Nothing Then
            cmbSortDirection.SelectedValue = cdsc_list.First.Id
        End If
        nudRowsLimit.Value = Ini.Customer.RowsLimit

        '対応履歴
        cmbContactSearchType.Items.Clear()
        cmbContactSearchType.Items.Add(New ComboItem(0, "未完了検索"))
        cmbContactSearchType.Items.Add(New ComboItem(1, "直近検索"))
        cmbContactSearchType.Items.Add(New ComboItem(2, "条件検索"))
        cmbContactSearchType.SelectedItem = Ini.Contact.DefaultSearchType
        If cmbContactSearchType.SelectedItem Is Nothing Then cmbContactSearchType.SelectedIndex = 0
        rdoContactStatus0.Checked = (Ini.Contact.InitialStatus = 0)
        rdoContactStatus1.Checked = (Ini.Contact.InitialStatus = 1)
        rdoContactViewMode0.Checked = (Ini.Contact.EditMode = 0)
        rdoContactViewMode1.Checked = (Ini.Contact.EditMode = 1)
        ' The contact header and the daily report template live in the master database, not in the
        ' Ini file, and SetData writes them back there.
        Me.txtContactHeader.Text = DataBase.Master.GetContactHeader

        'スケジュール
        nudScheduleRange.Value = Ini.Schedule.NaviRange
        nudTimelineStart.Value = Ini.Schedule.TimeLineStart
        nudTimeLineEnd.Value = Ini.Schedule.TimeLineEnd
        chkGetOtherSchedule.Checked = Ini.Schedule.GetOtherSchedule
        cmbStartUpView.SelectedIndex = Ini.Schedule.StartUpView
        ' WeekWidth holds one digit per weekday, "1" meaning Value1 and anything else Value2;
        ' padding with "1" fills in days missing from a short string, for example "10" becomes
        ' "1011111".
        Dim week_widthes As String = Ini.Schedule.WeekWidth
        week_widthes = week_widthes.PadRight(7, "1"c)
        lrbWeek0.Value = If(week_widthes(0) = "1", LabeledRadioButton.ValueType.Value1, LabeledRadioButton.ValueType.Value2)
        lrbWeek1.Value = If(week_widthes(1) = "1", LabeledRadioButton.ValueType.Value1, LabeledRadioButton.ValueType.Value2)
        lrbWeek2.Value = If(week_widthes(2) = "1", LabeledRadioButton.ValueType.Value1, LabeledRadioButton.ValueType.Value2)
        lrbWeek3.Value = If(week_widthes(3) = "1", LabeledRadioButton.ValueType.Value1, LabeledRadioButton.ValueType.Value2)
        lrbWeek4.Value = If(week_widthes(4) = "1", LabeledRadioButton.ValueType.Value1, LabeledRadioButton.ValueType.Value2)
        lrbWeek5.Value = If(week_widthes(5) = "1", LabeledRadioButton.ValueType.Value1, LabeledRadioButton.ValueType.Value2)
        lrbWeek6.Value = If(week_widthes(6) = "1", LabeledRadioButton.ValueType.Value1, LabeledRadioButton.ValueType.Value2)

        'イベント
        nudEventRange.Value = Ini.Event.NaviRange
        chkEventCondition.Checked = (Ini.Event.FirstCondition = 1)
        '日報
        chkNotifyDailyReport.Checked = Ini.Report.Notify
        txtReportTemplate.Text = DataBase.Master.GetDailyReportTemplate
        rdoReportDateRange1.Checked = (Ini.Report.DateRangeType = 1)
        rdoReportDateRange2.Checked = (Ini.Report.DateRangeType = 2)
        rdoReportDateRange3.Checked = (Ini.Report.DateRangeType = 3)
        ' SearchDataFlag is a bit mask with one bit per data kind, from &H1 (contact) up to &H80
        ' (estimate); SetData rebuilds it from the same bits, so contact plus event is stored as
        ' 5.
        chkReportContact.Checked = ((Ini.Report.SearchDataFlag And &H1) <> 0)
        chkReportSchedule.Checked = ((Ini.Report.SearchDataFlag And &H2) <> 0)
        chkReportEvent.Checked = ((Ini.Report.SearchDataFlag And &H4) <> 0)
        chkReportSales.Checked = ((Ini.Report.SearchDataFlag And &H8) <> 0)
        chkReportDailyReport.Checked = ((Ini.Report.SearchDataFlag And &H10) <> 0)
        chkReportComment.Checked = ((Ini.Report.SearchDataFlag And &H20) <> 0)
        chkReportProject.Checked = ((Ini.Report.SearchDataFlag And &H40) <> 0)
        chkReportEstimate.Checked = ((Ini.Report.SearchDataFlag And &H80) <> 0)
        rdoShowAllDetail1.Checked = Ini.Report.ShowAllDetail
        rdoShowAllDetail2.Checked = (Not Ini.Report.ShowAllDetail)
        ' The TabKind value is used directly as the page index of tc, so the enum order is taken
        ' as the order of its pages.
        tc.SelectedIndex = openTab

    End Sub

    ''' <summary>
    ''' Reads every control back into Ini and the database; it is called only from the OK handler,
    ''' after the write-permission check has passed.
    ''' </summary>
    Private Sub SetData()
        Ini.Basic.AutoVersionCheck = chkAutoUpdateCheck.Checked
        Ini.Basic.ConfirmBackup = chkConfirmBackup.Checked

        '顧客情報
        Ini.Customer.DefaultOpenTab = DirectCast(cmbEditCustomerTab.SelectedItem, ComboItem).Id
        Ini.Customer.NewCodeType = If(rdoNewCustomerCodeType1.Checked, 0, 1)
        Ini.Customer.CustomerType = If(rdoCustomerType1.Checked, 0, 1)
        Ini.Customer.SortColumn = cmbSortColumn.SelectedValue
        Ini.Customer.SortDirection = cmbSortDirection.SelectedValue
        ' These defaults equal the first entries of the lists built in GetData.
        If String.IsNullOrEmpty(Ini.Customer.SortColumn) Then Ini.Customer.SortColumn = "VAL(CUSTOMER_CODE)"
        If String.IsNullOrEmpty(Ini.Customer.SortDirection) Then Ini.Customer.SortDirection = "ASC"
        Ini.Customer.RowsLimit = CInt(nudRowsLimit.Value)

        '対応履歴
        Ini.Contact.DefaultSearchType = DirectCast(cmbContactSearchType.SelectedItem, ComboItem).Id
        Ini.Contact.EditMode = If(rdoContactViewMode1.Checked, 1, 0)
        Ini.Contact.InitialStatus = If(rdoContactStatus1.Checked, 1, 0)

        'スケジュール
        Ini.Schedule.NaviRange = CInt(nudScheduleRange.Value)
        Ini.Schedule.GetOtherSchedule = chkGetOtherSchedule.Checked
        Ini.Schedule.TimeLineStart = CInt(nudTimelineStart.Value)
        Ini.Schedule.TimeLineEnd = CInt(nudTimeLineEnd.Value)
        Ini.Schedule.StartUpView = cmbStartUpView.SelectedIndex
        Dim week_widthes As String = ""
        ' ValueToBoolean can yield Nothing, and the inner If treats that as True, so an unset day
        ' is stored as "1".
        week_widthes &= If(If(lrbWeek0.ValueToBoolean, True), "1", "0")
        week_widthes &= If(If(lrbWeek1.ValueToBoolean, True), "1", "0")
        week_widthes &= If(If(lrbWeek2.ValueToBoolean, True), "1", "0")
        week_widthes &= If(If(lrbWeek3.ValueToBoolean, True), "1", "0")
        week_widthes &= If(If(lrbWeek4.ValueToBoolean, True), "1", "0")
        week_widthes &= If(If(lrbWeek5.ValueToBoolean, True), "1", "0")
        week_widthes &= If(If(lrbWeek6.ValueToBoolean, True), "1", "0")
        Ini.Schedule.WeekWidth = week_widthes

        'イベント
        Ini.Event.NaviRange = CInt(nudEventRange.Value)
        Ini.Event.FirstCondition = If(chkEventCondition.Checked, 1, 0)

        '日報
        Ini.Report.Notify = chkNotifyDailyReport.Checked
        ' If none of the three radio buttons is checked, DateRangeType keeps the value loaded by
        ' Ini.Load.
        If rdoReportDateRange1.Checked Then
            Ini.Report.DateRangeType = 1
        ElseIf rdoReportDateRange2.Checked Then
            Ini.Report.DateRangeType = 2
        ElseIf rdoReportDateRange3.Checked Then
            Ini.Report.DateRangeType = 3
        End If
        Dim fd_flag As Integer = 0
        If chkReportContact.Checked Then fd_flag = fd_flag Or &H1
        If chkReportSchedule.Checked Then fd_flag = fd_flag Or &H2
        If chkReportEvent.Checked Then fd_flag = fd_flag Or &H4
        If chkReportSales.Checked Then fd_flag = fd_flag Or &H8
        If chkReportDailyReport.Checked Then fd_flag = fd_flag Or &H10
        If chkReportComment.Checked Then fd_flag = fd_flag Or &H20
        If chkReportProject.Checked Then fd_flag = fd_flag Or &H40
        If chkReportEstimate.Checked Then fd_flag = fd_flag Or &H80
        Ini.Report.SearchDataFlag = fd_flag
        Ini.Report.ShowAllDetail = rdoShowAllDetail1.Checked

        ' The database writes happen before Ini.Save, so a failure here leaves the Ini file
        ' unsaved.
        DataBase.Master.SetContactHeader(txtContactHeader.Text)
        DataBase.Master.SetDailyReportTemplate(txtReportTemplate.Text)
        Ini.Save()

        System.Media.SystemSounds.Asterisk.Play()

    End Sub

    ''' <summary>
    ''' When the file at Ini.Basic.DataBasePath does not exist, the size label and both path boxes
    ''' keep their previous text.
    ''' </summary>
    Private Sub GetDataBaseSize()
        ' The auto backup folder is the database's directory plus ".backup_" and the assembly
        ' name.
        Dim backup_ext As String = ".backup_" & My.Application.Info.AssemblyName

        If System.IO.File.Exists(Ini.Basic.DataBasePath) = True Then
            Dim fi As New System.IO.FileInfo(Ini.Basic.DataBasePath)

            Dim byte_length As Double = fi.Length
            Dim kb_length As Double = byte_length / 1024
            Dim mb_length As Double = kb_length / 1024
            Dim gb_length As Double = mb_length / 1024

            Dim db_size As String = ""

            ' The largest unit that is at least 1 is shown; a 1,572,864 byte file gives kb 1536
            ' and mb 1.5, so the text is "1.5MB (1,572,864 Byte)".
            If 1 <= gb_length Then
                db_size = String.Format("{0}GB ({1} Byte)", Round(gb_length, 1).ToString("N1"), byte_length.ToString("N0"))

            ElseIf 1 <= mb_length Then
                db_size = String.Format("{0}MB ({1} Byte)", Round(mb_length, 1).ToString("N1"), byte_length.ToString("N0"))

            ElseIf 1 <= kb_length Then
                db_size = String.Format("{0}KB ({1} Byte)", Round(kb_length, 1).ToString("N1"), byte_length.ToString("N0"))

            Else
                ' Below 1 KB only the byte count is shown, with digit grouping and no decimals.
                db_size = String.Format("{0} Byte", byte_length.ToString("#,0"))

            End If

            lblDataBaseSize.Text = String.Format("現在のデータベースのサイズ：{0}", db_size)
            txtDataBaseFilePath.Text = fi.FullName
            txtAutoBackupPath.Text = fi.DirectoryName & "\" & backup_ext

        End If

    End Sub

    ''' <summary>
    ''' Scales, adds 0.5 and takes the floor. For val 1.23 and length 1: 12.3 + 0.5 = 12.8,
    ''' floor 12, result 1.2.
    ''' </summary>
    Private Function Round(ByVal val As Double, ByVal length As Integer) As Double
        Dim multiply As Integer = CInt(10 ^ length)

        val *= multiply
        val += 0.5
        val = Math.Floor(val)
        val /= multiply

        Return val

    End Function

    ''' <summary>
    ''' One handler serves both buttons; Select Case True picks the branch whose sender matches by
    ''' reference.
    ''' </summary>
    Private Sub btnFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnCancel.Click
        Select Case True
            Case sender Is btnOK
                ' Without write access nothing is written to either the config file or the
                ' database, and the dialog stays open.
                If DataBase.CheckWritePermission(True) = False Then Return
                Call SetData()

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Call Me.Close()

            Case sender Is btnCancel
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Call Me.Close()
        End Select

    End Sub

    Private Sub _btnUpdateCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateCheck.Click
        ' Only the three listed results get a response; for Update, the confirm dialog is given
        ' the download URL and is disposed when the Using block ends.
        Dim ret As Utility.ComUpdate.CheckUpdateResult = Utility.ComUpdate.CheckUpdate
        Select Case ret
            Case Utility.ComUpdate.CheckUpdateResult.None
                MsgBox("アプリケーションは最新です。", MsgBoxStyle.Information, Me.Text)
            ' An Error result tells the user the check could not be completed.
            Case Utility.ComUpdate.CheckUpdateResult.Error
                MsgBox("更新の確認に失敗しました。", MsgBoxStyle.Exclamation, Me.Text)
            Case Utility.ComUpdate.CheckUpdateResult.Update
                Using u As New DialogUpdateConfirm(Utility.ComUpdate.DownLoadUrl)
                    u.ShowDialog(Me)
                End Using
        End Select
    End Sub

    Private Sub btnOpenPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenPassword.Click

    End Sub

    ''' <summary>
    ''' Both folder buttons share this handler and work on the paths that GetDataBaseSize placed in
    ''' the text boxes.
    ''' </summary>
    Private Sub btnOpenDatabaseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDatabaseFolder.Click, btnOpenBackupFolder.Click
        Select Case True
            Case sender Is btnOpenDatabaseFolder
                ' The database folder is taken from the parent directory of the path shown in the
                ' text box.
                Dim fi As New System.IO.FileInfo(txtDataBaseFilePath.Text)
                Call Utility.Execute.OpenPath(fi.DirectoryName, True)

            Case sender Is btnOpenBackupFolder
                Dim di As New System.IO.DirectoryInfo(txtAutoBackupPath.Text)
                ' The backup folder may not exist yet, so it is created before it is opened.
                If di.Exists = False Then Call di.Create()
                Call Utility.Execute.OpenPath(di.FullName, True)

        End Select

    End Sub

    Private Sub btnSalesPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalesPassword.Click

    End Sub

    Private Sub btnCompact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompact.Click
        Dim msg As String = "データベースを最適化します。" & vbLf & vbLf & _
                          "よろしいですか？"
        ' Closing the prompt or choosing No both end here without changing anything.
        If MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then
            Return
        End If

        ' Replaces the database file with a fresh copy: the copy is written to "<path>.tmp", the
        ' original is renamed aside, the copy takes the original name, and then the renamed
        ' original is deleted.
        Dim di As New System.IO.FileInfo(Ini.Basic.DataBasePath)
        Dim newFileName As String = di.FullName & ".tmp"
        Dim idx As Integer = 1
        Dim oldFileName As String = (di.FullName & ".tmp") & idx.ToString
        DataBase.BackupDataBase(newFileName)
        '既存に同名がある場合は避ける
        While System.IO.File.Exists(oldFileName) = True
            idx += 1
            oldFileName = di.FullName & ".tmp" & idx.ToString
        End While
        ' The original has to move first, because File.Move throws when the destination already
        ' exists.
        System.IO.File.Move(di.FullName, oldFileName)
        System.IO.File.Move(newFileName, di.FullName)
        ' A failed delete is ignored, so the old ".tmpN" file may stay beside the database.
        Try
            System.IO.File.Delete(oldFileName)
        Catch
        End Try

        '最適処理完了
        Me.btnCompact.Enabled = False
        Call GetDataBaseSize()

        msg = "最適化が完了しました。"
        System.Media.SystemSounds.Asterisk.Play()
        MsgBox(msg, MsgBoxStyle.Information, Me.Text)
    End Sub

End Class
