''' <summary>
''' Edits one notice rule for a customer. The rule is stored as a T_EVENT row, and the dated
''' occurrences it produces are kept as T_EVENT_DATA rows. Load fills the repeat-mode list first. It
''' then either sets defaults or reads the stored row, depending on the edit mode, and ends by
''' showing the customer. Saving runs CheckInputData and then turns the controls into a rule.
''' GetEventDates expands that rule into dates, and one transaction writes the rule and brings its
''' occurrence rows into line. HasEndDate, HasDateList and HasLastDay decide which fields count;
''' validation, saving and the visibility handler all share them. The customer id, event id and
''' tantou text are held in fields that all these steps read and change.
''' </summary>
Public Class FormEditEvent

    ''' <summary>
    ''' Starts as Insert; the constructor always sets it, and Load uses it to choose between
    ''' defaults, loading, or a read-only delete view.
    ''' </summary>
    Private thisEditMode As EditMode = EditMode.Insert
    ''' <summary>
    ''' Stays -1 for a new notice until SaveData gives it the next free id.
    ''' </summary>
    Private thisEventId As Long = -1
    ''' <summary>
    ''' -1 means no customer. CheckInputData refuses to save then, and ChangeCustomer shows nothing.
    ''' </summary>
    Private thisCustomerId As Long = -1
    Private thisCustomerCode As String = ""
    Private thisCustomerName As String = ""
    ''' <summary>
    ''' Tantou ids are kept as text in the form "&lt;id&gt;". "&lt;-1&gt;" means none is chosen.
    ''' </summary>
    Private selectedTantouId As String = "<-1>"  '選択された担当者IDのリスト

    '*********************************************************************
    '編集モード（fix_customer = True：顧客の変更不可）.
    '*********************************************************************
    Public Sub New(ByVal edit_mode As EditMode, ByVal event_id As Long, _
                   Optional ByVal customer_id As Long = -1, Optional ByVal fix_customer As Boolean = False)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。.
        Me.thisEditMode = edit_mode
        ' In Insert mode event_id is not read. SaveData replaces it.
        Me.thisEventId = event_id
        ' A customer passed in here preselects the customer for a new notice. In Update and Delete
        ' mode, GetData overwrites it with the stored customer.
        Me.thisCustomerId = customer_id
        ' With fix_customer the customer chosen by the caller cannot be changed.
        Me.btnSelectCustomer.Enabled = Not fix_customer
        Me.EscapeButton = Me.tsbExit

    End Sub
    '*********************************************************************
    'Loadイベント.
    '*********************************************************************
    Private Sub FormEditEvent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '繰り返しの種類（REPEAT_MODE）.
        Me.cmbRepeatMode.Items.AddRange(New Object() { _
            New ComboItem(RepeatMode.None, "なし"), _
            New ComboItem(RepeatMode.EveryDay, "毎日"), _
            New ComboItem(RepeatMode.EveryWeek, "毎週"), _
            New ComboItem(RepeatMode.ConstantWeek, "数週間毎"), _
            New ComboItem(RepeatMode.EveryMonth, "毎月"), _
            New ComboItem(RepeatMode.ConstantMonth, "数ヶ月毎"), _
            New ComboItem(RepeatMode.SelectMonth, "指定月日毎"), _
            New ComboItem(RepeatMode.EveryYear, "毎年"), _
            New ComboItem(RepeatMode.ConstantYear, "数年毎"), _
            New ComboItem(RepeatMode.Irregular, "不定期")})

        ' The combo items must already exist here, because both branches call SelectRepeatMode,
        ' which looks its item up among them.
        Select Case thisEditMode

            Case EditMode.Insert  '新規.
                makeNewData()

            Case EditMode.Update  '編集.
                GetData()

            ' Delete shows the stored values with every control disabled, and offers Delete in
            ' place of Save.
            Case EditMode.Delete  '削除.
                GetData()
                ComFunction.DisableControls(Me)
                tsbSave.Visible = False
                tsbDelete.Visible = True

        End Select

        ' Runs after the branch, because GetData may have replaced the customer id with the stored
        ' one.
        ChangeCustomer()

        ' Cleared only after every control has been filled, so the loaded values are not counted
        ' as edits.
        Me.IsChanged = False

    End Sub
    '*********************************************************************
    'ボタンイベント(save, delete, exit).
    '*********************************************************************
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsbSave.Click, tsbDelete.Click, tsbExit.Click

        ' The focus move ends an edit still open in the date grid.
        Me.txtTitle.Focus()

        ' Select Case True picks the first Case whose test is true, here the one matching the
        ' clicked button.
        Select Case True
            Case sender Is tsbSave
                SaveData()
            Case sender Is tsbDelete
                DeleteData()
            Case sender Is tsbExit
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select

    End Sub
    '*********************************************************************
    'キーボードショートカットからの保存要求.
    '*********************************************************************
    Private Sub FormEditEvent_NeedToSave(sender As Object, e As EventArgs) Handles Me.NeedToSave
        ' Going through the Save button gives a keyboard save the same path as a click, including
        ' the focus move that ends an open grid edit.
        Me.tsbSave.PerformClick()
    End Sub
    '*********************************************************************
    '新規データ.
    '*********************************************************************
    Private Sub makeNewData()

        ' A new notice starts today and, if a repeat is chosen, runs for one year by default.
        Me.dttSDate.Text = Today.ToString("yyyy/MM/dd")
        Me.dttRepeatEndDate.Text = Today.AddYears(1).ToString("yyyy/MM/dd")
        SelectRepeatMode(RepeatMode.None)

        '担当者名＆担当者IDを設定（顧客の担当者、いなければ自分）.
        If (0 < thisCustomerId) Then
            ' Takes the customer's own tantou when a customer was given to the constructor.
            Me.txtTantouNames.Text = DataBase.Master.GetCustomerTantouName(thisCustomerId, selectedTantouId)
        End If
        ' If no tantou was found, a user who is not an admin becomes the tantou. An admin may
        ' leave it as "<-1>".
        If (selectedTantouId = "<-1>" AndAlso Not Utility.User.Current.IsAdmin) Then
            selectedTantouId = String.Format("<{0}>", Utility.User.Current.Id)
            Me.txtTantouNames.Text = Utility.User.Current.Name
        End If

    End Sub
    '*********************************************************************
    '値のDBからの取得.
    '*********************************************************************
    Private Sub GetData()

        ' The parameter name matches @wh_ID in the query text.
        Dim params As New Dictionary(Of String, Object)()
        params("@wh_ID") = thisEventId

        Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)

            ma.ExecuteReader("SELECT * FROM T_EVENT WHERE EVENT_ID = @wh_ID", params)
            While ma.Read()
                ' Stored values replace the defaults. The literals passed with each field are what
                ' is used when the field has no value.
                thisCustomerId = CLng(ma("CUSTOMER_ID", -1))
                selectedTantouId = CStr(ma("TANTOU_ID", "<-1>"))
                Me.txtTitle.Text = CStr(ma("TITLE", ""))
                Me.txtDetail.Text = CStr(ma("DETAIL", ""))
                Me.dttSDate.Text = CDate(ma("SDATE", Today)).ToString("yyyy/MM/dd")
                Me.chkLastDay.Checked = (0 < CInt(ma("LAST_DAY", 0)))
                ' Clamped into the box's 1 to 99 range, since setting Value outside Minimum and
                ' Maximum would fail.
                Me.nudRepeatInterval.Value = Math.Max(1, Math.Min(99, CInt(ma("REPEAT_INTERVAL", 1))))
                Me.dttRepeatEndDate.Text = CDate(ma("REPEAT_END_DATE", Today)).ToString("yyyy/MM/dd")
                Me.nudCallRange.Value = Math.Max(0, Math.Min(365, CInt(ma("CALL_RANGE", 0))))

                ' IRREGULAR holds one "date<TAB>memo" line per chosen day, as FormEvent reads it.
                Me.dgvIrregular.Rows.Clear()
                ' Each non-blank line becomes one grid row, so the grid shows the stored days in
                ' the order they were saved.
                For Each line As String In CStr(ma("IRREGULAR", "")).Split(vbLf)
                    If line.Trim() = "" Then Continue For
                    Dim cells() As String = line.Split(vbTab)
                    ' Grows a line without a tab to two cells, so cells(1) exists and is Nothing.
                    ' A line with more than one tab loses its extra parts.
                    ReDim Preserve cells(1)
                    Me.dgvIrregular.Rows.Add(cells(0), If(cells(1), ""))
                Next

                ' Set last, so the change handler shows the fields for the loaded rule over the
                ' values already filled in.
                SelectRepeatMode(CType(CInt(ma("REPEAT_MODE", 0)), RepeatMode))
            End While

            '担当者名の取得.
            Me.txtTantouNames.Text = String.Join(", ", DataBase.Master.GetTantouNames(ma, selectedTantouId))

        End Using

    End Sub
    '*********************************************************************
    'チェック後データ保存（お知らせ設定と、その繰り返しが生むお知らせ予定）.
    '*********************************************************************
    Private Sub SaveData()

        ' Write permission is checked before the input, so a user who may not write is stopped
        ' before any validation message.
        If Not DataBase.CheckWritePermission(True) Then Return

        If Not CheckInputData() Then Return

        Dim mode As RepeatMode = SelectedRepeatMode
        ' A checkbox left ticked from a monthly or yearly rule is ignored once another rule is
        ' chosen.
        Dim last_day As Boolean = HasLastDay(mode) AndAlso Me.chkLastDay.Checked
        Dim interval As Integer = 0
        ' None, SelectMonth and Irregular keep interval 0. GetEventDates only uses the interval
        ' for the stepping rules, which get 1 or the box's number here.
        Select Case mode
            Case RepeatMode.EveryDay, RepeatMode.EveryWeek, RepeatMode.EveryMonth, RepeatMode.EveryYear
                interval = 1
            Case RepeatMode.ConstantWeek, RepeatMode.ConstantMonth, RepeatMode.ConstantYear
                interval = NumberOf(Me.nudRepeatInterval)
        End Select

        '指定日の一覧（不定期は年月日、指定月日毎は月日）.
        Dim lines As New List(Of String)
        If HasDateList(mode) Then
            For Each row As DataGridViewRow In Me.dgvIrregular.Rows
                ' Appending "" turns an empty cell's Nothing into an empty string.
                Dim d As String = CStr(row.Cells(Me.colIrregularDate.Index).Value) & ""
                If d.Trim() = "" Then Continue For
                Dim memo As String = CStr(row.Cells(Me.colIrregularMemo.Index).Value) & ""
                If mode = RepeatMode.SelectMonth Then
                    ' Month and day are parsed in 2012, a leap year, and stored in a fixed form;
                    ' for example "3/5" becomes "03/05". Irregular days keep the year, so
                    ' "2024/3/5" becomes "2024/03/05".
                    d = CDate("2012/" & d.Trim()).ToString("MM/dd")
                Else
                    d = CDate(d).ToString("yyyy/MM/dd")
                End If
                ' Tabs and line breaks in the memo become spaces or are dropped, so a memo cannot
                ' split the tab-and-line format that GetData and GetEventDates read back.
                lines.Add(d & vbTab & memo.Replace(vbTab, " ").Replace(vbCr, "").Replace(vbLf, " "))
            Next
        End If
        Dim irregular As String = String.Join(vbLf, lines)

        ' Irregular hides the start date, so it may not parse. Today is only a placeholder there,
        ' replaced below by the first chosen day.
        Dim s_date As Date = If(Me.dttSDate.IsDate, CDate(Me.dttSDate.Text), Today)
        ' Rules without an end date end on their start day.
        Dim end_date As Date = If(HasEndDate(mode), CDate(Me.dttRepeatEndDate.Text), s_date)
        ' The start moves to the month's end, so 2024/01/15 becomes 2024/01/31. If the end date
        ' was 2024/01/20, no occurrence is left and the message below is shown.
        If last_day Then s_date = New Date(s_date.Year, s_date.Month, Date.DaysInMonth(s_date.Year, s_date.Month))

        Dim dates As SortedDictionary(Of Date, String) = GetEventDates(mode, s_date, interval, last_day, end_date, irregular)
        If dates.Count = 0 Then
            MsgBox("お知らせの日付がありません。" & vbLf & "実施日・終了日付・指定日を確認してください。", MsgBoxStyle.Exclamation, "お知らせ設定　入力エラー")
            Return
        End If
        ' An irregular notice runs from its first chosen day to its last.
        If mode = RepeatMode.Irregular Then
            ' SortedDictionary keys come back in date order, so First and Last are the earliest
            ' and latest chosen days.
            s_date = dates.Keys.First()
            end_date = dates.Keys.Last()
        End If

        ' One timestamp is taken for every row written in this save.
        Dim now_str As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim fields As New Dictionary(Of String, Object)()
        Dim key As New Dictionary(Of String, Object)()

        Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Transaction)

            If thisEditMode = EditMode.Insert Then
                ' Takes the highest EVENT_ID, or the fallback 0 when there is none, so the first
                ' notice gets id 1.
                Dim max_id As Long = ma.ExecuteScalar("EVENT_ID", "T_EVENT", "", "EVENT_ID DESC", 0)
                thisEventId = max_id + 1
                fields("EVENT_ID") = thisEventId
                fields("LST_ADD_DATE") = now_str
                ' The new row holds only its id and add date. The update below then fills every
                ' other field, the same way for new and existing notices.
                ma.InsertData("T_EVENT", fields, True, False)
                ' Cleared so the add date is not written again by the update.
                fields.Clear()
            End If

            fields("CUSTOMER_ID") = thisCustomerId
            fields("TITLE") = Me.txtTitle.Text
            fields("DETAIL") = Me.txtDetail.Text
            fields("TANTOU_ID") = selectedTantouId
            fields("SDATE") = s_date.ToString("yyyy/MM/dd")
            fields("REPEAT_MODE") = CInt(mode)
            fields("LAST_DAY") = If(last_day, 1, 0)
            fields("CALL_RANGE") = NumberOf(Me.nudCallRange)
            fields("REPEAT_INTERVAL") = interval
            fields("REPEAT_END_DATE") = end_date.ToString("yyyy/MM/dd")
            fields("IRREGULAR") = irregular
            fields("LST_UPD_DATE") = now_str
            ' key keeps EVENT_ID for the occurrence rows too. Each occurrence step adds SDATE to
            ' it, so those deletes and updates hit one day of this notice.
            key("EVENT_ID") = thisEventId
            ma.UpdateData("T_EVENT", fields, key, True, False)

            ' The occurrences follow the rule: days it no longer gives are removed, new days are
            ' added, and the days kept keep their status, finish time, writer and memo.
            Dim params As New Dictionary(Of String, Object)()
            params("@wh_ID") = thisEventId
            Dim existing As New List(Of Date)
            ma.ExecuteReader("SELECT SDATE FROM T_EVENT_DATA WHERE EVENT_ID = @wh_ID", params)
            While ma.Read()
                ' The time part is cut off so the stored days compare equal to the keys in dates.
                existing.Add(CDate(ma("SDATE")).Date)
            End While

            For Each d As Date In existing
                If dates.ContainsKey(d) Then Continue For
                key("SDATE") = d.ToString("yyyy/MM/dd")
                ma.DeleteData("T_EVENT_DATA", key, True, False)
            Next

            ' For a kept day only the memo from the rule is rewritten. A new day starts with
            ' status 0 and an empty MEMO1.
            For Each pair As KeyValuePair(Of Date, String) In dates
                fields.Clear()
                key("SDATE") = pair.Key.ToString("yyyy/MM/dd")
                fields("IRREGULAR_MEMO") = pair.Value
                If existing.Contains(pair.Key) Then
                    ma.UpdateData("T_EVENT_DATA", fields, key, True, False)
                Else
                    fields("EVENT_ID") = thisEventId
                    fields("SDATE") = key("SDATE")
                    fields("MEMO1") = ""
                    fields("STATUS") = 0
                    fields("LST_ADD_DATE") = now_str
                    ma.InsertData("T_EVENT_DATA", fields, True, False)
                End If
            Next

            ' The rule and all its occurrence changes are committed together.
            ma.Commit()
        End Using

        Me.IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        ' OK tells the caller that a save took place. Exit sets Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    '*********************************************************************
    'データの削除（お知らせ設定とそのお知らせ予定）.
    '*********************************************************************
    Private Sub DeleteData()

        ' Write permission is checked before the confirmation is shown.
        If Not DataBase.CheckWritePermission(True) Then Return

        Dim message As String
        message = "現在表示中のデータを削除します。{0}よろしいですか？"
        message = String.Format(message, vbLf)
        ' Anything but Yes leaves the data untouched.
        If (MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes) Then
            Return
        End If

        Dim params As New Dictionary(Of String, Object)
        ' The key is the column name, with no @. The same key removes the rule and every
        ' occurrence row of this notice in one transaction.
        params("EVENT_ID") = thisEventId

        Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Transaction)
            ma.DeleteData("T_EVENT", params, True, False)
            ma.DeleteData("T_EVENT_DATA", params, True, False)
            ma.Commit()
        End Using

        Me.IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    '*********************************************************************
    '入力値のチェック.
    '*********************************************************************
    Private Function CheckInputData() As Boolean

        Const TITLE As String = "お知らせ設定　入力エラー"
        Dim mode As RepeatMode = SelectedRepeatMode

        ' -1 is the value for no customer, set by the field default or the constructor.
        If (thisCustomerId < 0) Then
            MsgBox("顧客が選択されていません。", MsgBoxStyle.Exclamation, TITLE)
            Me.btnSelectCustomer.Focus()
            Return False
        End If

        ' The title is trimmed back into the box, so the saved title has no outer spaces and a
        ' title of only spaces counts as empty.
        Me.txtTitle.Text = Me.txtTitle.Text.Trim()
        If String.IsNullOrEmpty(Me.txtTitle.Text) Then
            MsgBox("概要が入力されていません。", MsgBoxStyle.Exclamation, TITLE)
            Me.txtTitle.Focus()
            Return False
        End If

        ' Irregular hides the start date, so only the other rules must have a valid one.
        If mode <> RepeatMode.Irregular AndAlso Not Me.dttSDate.IsDate Then
            MsgBox("実施日が不正な値です。", MsgBoxStyle.Exclamation, TITLE)
            Me.dttSDate.Focus()
            Return False
        End If

        If HasEndDate(mode) AndAlso _
            (Not Me.dttRepeatEndDate.IsDate OrElse CDate(Me.dttRepeatEndDate.Text) < CDate(Me.dttSDate.Text)) Then
            MsgBox("終了日付が不正な値です。" & vbLf & "実施日以降の日付を入力してください。", MsgBoxStyle.Exclamation, TITLE)
            Me.dttRepeatEndDate.Focus()
            Return False
        End If

        If HasDateList(mode) Then
            ' 指定月日毎 takes month and day only; a leap year lets 02/29 pass, as in FormEvent.
            For Each row As DataGridViewRow In Me.dgvIrregular.Rows
                Dim d As String = (CStr(row.Cells(Me.colIrregularDate.Index).Value) & "").Trim()
                If d = "" Then Continue For
                Dim ok As Boolean
                If mode = RepeatMode.SelectMonth Then
                    ' Only digits and one slash are allowed; for example "2/29" passes, while
                    ' "02-29" and "2/30" fail. The parse then rejects days that do not exist.
                    ok = System.Text.RegularExpressions.Regex.IsMatch(d, "^\d{1,2}/\d{1,2}$") AndAlso IsDate("2012/" & d)
                Else
                    ok = IsDate(d)
                End If
                If Not ok Then
                    MsgBox(String.Format("指定日が不正な値です。（{0}）", d), MsgBoxStyle.Exclamation, TITLE)
                    ' Moves the grid to the bad cell, so the user sees which row failed.
                    Me.dgvIrregular.CurrentCell = row.Cells(Me.colIrregularDate.Index)
                    Me.dgvIrregular.Focus()
                    Return False
                End If
            Next
        End If

        Return True

    End Function
    '*********************************************************************
    '繰り返しの規則が生むお知らせ予定の日付と、その日のメモ.
    '*********************************************************************
    Private Shared Function GetEventDates(ByVal mode As RepeatMode, ByVal s_date As Date, ByVal interval As Integer, _
                                          ByVal last_day As Boolean, ByVal end_date As Date, ByVal irregular As String) As SortedDictionary(Of Date, String)

        ' Keys are dates, so a day produced twice is stored once, and a later memo for the same
        ' day replaces the earlier one.
        Dim dates As New SortedDictionary(Of Date, String)
        s_date = s_date.Date
        end_date = end_date.Date

        Select Case mode
            Case RepeatMode.None
                dates(s_date) = ""

            Case RepeatMode.SelectMonth, RepeatMode.Irregular
                ' Reads the "date<TAB>memo" lines SaveData built. Lines with a blank date are
                ' skipped, and a line without a tab gets an empty memo.
                For Each line As String In irregular.Split(vbLf)
                    Dim cells() As String = line.Split(vbTab)
                    If cells(0).Trim() = "" Then Continue For
                    Dim memo As String = If(cells.Length > 1, cells(1), "")
                    If mode = RepeatMode.Irregular Then
                        dates(CDate(cells(0)).Date) = memo
                        Continue For
                    End If
                    ' Each year in the range on that month and day; 02/29 falls on 02/28 in the
                    ' years that have no 29th.
                    Dim md As Date = CDate("2012/" & cells(0).Trim())
                    ' For example, 02/29 over 2023/01/01 to 2025/12/31 gives 2023/02/28,
                    ' 2024/02/29 and 2025/02/28. Days outside the range in the first and last year
                    ' are dropped.
                    For y As Integer = s_date.Year To end_date.Year
                        Dim d As New Date(y, md.Month, Math.Min(md.Day, Date.DaysInMonth(y, md.Month)))
                        If s_date <= d AndAlso d <= end_date Then dates(d) = memo
                    Next
                Next

            Case Else
                ' The n-th day is counted from the start each time, so a 31st or a 29 February
                ' that a short month or year moved comes back where it exists.
                Dim n As Integer = 0
                ' Stops at the first date after end_date. Every step moves forward because the
                ' interval SaveData passes for these rules is at least 1.
                Do
                    Dim d As Date
                    Select Case mode
                        Case RepeatMode.EveryDay
                            d = s_date.AddDays(n)
                        Case RepeatMode.EveryWeek, RepeatMode.ConstantWeek
                            ' ConstantWeek with interval 2 gives day 0, 14, 28 and so on from the
                            ' start.
                            d = s_date.AddDays(7 * interval * n)
                        Case RepeatMode.EveryMonth, RepeatMode.ConstantMonth
                            ' From 2024/01/31, monthly gives 2024/02/29, then 2024/03/31 and
                            ' 2024/04/30.
                            d = s_date.AddMonths(interval * n)
                        Case Else
                            d = s_date.AddYears(interval * n)
                    End Select
                    ' With last_day each date moves to its month's end; for example a 2023/02/15
                    ' step becomes 2023/02/28.
                    If last_day Then d = New Date(d.Year, d.Month, Date.DaysInMonth(d.Year, d.Month))
                    If end_date < d Then Exit Do
                    dates(d) = ""
                    n += 1
                Loop
        End Select

        Return dates

    End Function
    '*********************************************************************
    '繰り返しの種類.
    '*********************************************************************
    Private ReadOnly Property SelectedRepeatMode() As RepeatMode
        Get
            Dim item As ComboItem = TryCast(Me.cmbRepeatMode.SelectedItem, ComboItem)
            ' With nothing selected, None is assumed.
            Return If(item Is Nothing, RepeatMode.None, CType(item.Id, RepeatMode))
        End Get
    End Property

    Private Sub SelectRepeatMode(ByVal mode As RepeatMode)
        For Each item As ComboItem In Me.cmbRepeatMode.Items
            ' Compares as Integer because item.Id is stored as a plain value. If no item matches,
            ' the selection stays as it was.
            If CInt(item.Id) = CInt(mode) Then Me.cmbRepeatMode.SelectedItem = item
        Next
    End Sub
    ''' <summary>
    ''' The number a box shows, within its range: Mono keeps Value at its old number after the user
    ''' typed one, until the box validates.
    ''' </summary>
    Private Shared Function NumberOf(ByVal nud As NumericUpDown) As Integer
        ' For example, text "150" with a maximum of 99 gives 99. Text that does not start with a
        ' number gives 0 through Val, which is then raised to the minimum.
        Return CInt(Math.Max(nud.Minimum, Math.Min(nud.Maximum, CDec(Val(nud.Text)))))
    End Function

    ''' <summary>The rules that run until an end date.</summary>
    Private Shared Function HasEndDate(ByVal mode As RepeatMode) As Boolean
        ' None and Irregular have no end date, so these two rules use the start date or the chosen
        ' days instead.
        Return mode <> RepeatMode.None AndAlso mode <> RepeatMode.Irregular
    End Function

    ''' <summary>The rules whose days are listed one by one.</summary>
    Private Shared Function HasDateList(ByVal mode As RepeatMode) As Boolean
        Return mode = RepeatMode.SelectMonth OrElse mode = RepeatMode.Irregular
    End Function

    ''' <summary>The rules that may fall on the last day of the month (LAST_DAY).</summary>
    Private Shared Function HasLastDay(ByVal mode As RepeatMode) As Boolean
        Return mode = RepeatMode.EveryMonth OrElse mode = RepeatMode.ConstantMonth OrElse _
               mode = RepeatMode.EveryYear OrElse mode = RepeatMode.ConstantYear
    End Function
    '*********************************************************************
    '繰り返しの種類に応じた入力欄.
    '*********************************************************************
    Private Sub cmbRepeatMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRepeatMode.SelectedIndexChanged

        Dim mode As RepeatMode = SelectedRepeatMode

        ' The unit text only matters for the three "every n" rules. For the others the box and
        ' label are hidden below.
        Select Case mode
            Case RepeatMode.ConstantWeek
                Me.lblRepeatUnit.Text = "週間毎"
            Case RepeatMode.ConstantMonth
                Me.lblRepeatUnit.Text = "ヶ月毎"
            Case RepeatMode.ConstantYear
                Me.lblRepeatUnit.Text = "年毎"
        End Select
        Me.nudRepeatInterval.Visible = (mode = RepeatMode.ConstantWeek OrElse mode = RepeatMode.ConstantMonth OrElse mode = RepeatMode.ConstantYear)
        Me.lblRepeatUnit.Visible = Me.nudRepeatInterval.Visible

        Me.chkLastDay.Visible = HasLastDay(mode)

        ' Label5 and the start date are hidden only for Irregular, whose days all come from the
        ' grid.
        Me.Label5.Visible = (mode <> RepeatMode.Irregular)
        Me.dttSDate.Visible = Me.Label5.Visible
        Me.lblRepeatEndDate.Visible = HasEndDate(mode)
        Me.dttRepeatEndDate.Visible = Me.lblRepeatEndDate.Visible

        Me.lblIrregular.Visible = HasDateList(mode)
        Me.dgvIrregular.Visible = Me.lblIrregular.Visible
        ' The header tells the user which date form the grid expects, and this matches the check
        ' in CheckInputData.
        Me.colIrregularDate.HeaderText = If(mode = RepeatMode.SelectMonth, "月日(MM/dd)", "日付")

    End Sub
    '*********************************************************************
    '顧客の選択.
    '*********************************************************************
    Private Sub btnSelectCustomer_Click(sender As Object, e As EventArgs) Handles btnSelectCustomer.Click

        Using dialog As New DialogSelectCustomer()
            ' Anything but OK keeps the current customer.
            If (dialog.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK) Then
                Return
            End If

            thisCustomerId = dialog.SelectedCustomerData.CustomerId
            thisCustomerName = dialog.SelectedCustomerData.CustomerName
        End Using

        ' Reads the code and name again from M_CUSTOMER and overwrites the name just taken from
        ' the dialog.
        ChangeCustomer()

    End Sub
    '*********************************************************************
    '担当者選択ボタンイベント.
    '*********************************************************************
    Private Sub btnSelectTantou_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectTantou.Click

        ' The current customer and tantou text are passed so the dialog can start from the present
        ' selection.
        Using dialog As New DialogSelectCustomerTantou(thisCustomerId, selectedTantouId)
            If (dialog.ShowDialog(Me) <> DialogResult.OK) Then
                Return
            End If

            selectedTantouId = dialog.TantouId
        End Using

        ' Only the names are refreshed; the new tantou text is written to the row when the user
        ' saves.
        Me.txtTantouNames.Text = String.Join(", ", DataBase.Master.GetTantouNames(selectedTantouId))

    End Sub
    '*********************************************************************
    '顧客情報の表示.
    '*********************************************************************
    Private Sub ChangeCustomer()

        ' With no customer, the window title and customer box keep their current text.
        If (thisCustomerId < 0) Then Return

        Dim params As New Dictionary(Of String, Object)()
        params("@wh_ID") = thisCustomerId
        Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader("SELECT * FROM M_CUSTOMER WHERE CUSTOMER_ID = @wh_ID", params)
            While ma.Read()
                thisCustomerCode = CStr(ma("CUSTOMER_CODE", ""))
                thisCustomerName = CStr(ma("CUSTOMER_NAME", ""))
            End While
        End Using

        ' The window title shows the customer number and name, so the user can see which customer
        ' the notice belongs to.
        Me.Text = String.Format("お知らせ設定　顧客番号：{0}　顧客名：{1}", thisCustomerCode, thisCustomerName)
        Me.txtCustomerName.Text = thisCustomerName

    End Sub

End Class
