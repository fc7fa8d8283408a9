' Shows one user's activity over a date range as a single day-by-day list, and opens the matching
' editor for any row. GetDailyData drives each load: it normalises the date range and builds the
' SQL text with getSqlArray. getData then runs the queries for each ticked category, and the
' setXxx readers turn rows into BaseReportData objects in the reports list. setEmptyDate adds a
' placeholder for each day with no data, and sortReportData filters by keyword and orders by
' SortKey. The grid works in virtual mode, so row i always shows reports(i); the painting, value,
' open, export and print handlers all rely on that index match. The initializing flag holds off
' every load until the form is first shown.
Imports Dsr.DB
Imports TelreLin.Utility
Imports TelreLin.ComExtend

Public Class FormReport

    ''' <summary>
    ''' Used to compare two moments by calendar day only, for example when finding today's row,
    ''' merging date cells, finding days without data and skipping duplicate finish rows.
    ''' </summary>
    Private Const YMD_FORMAT As String = "yyyy/MM/dd"

    Private Const WEEK_FORMAT As String = "{0:yyyy/MM/dd}～{1:yyyy/MM/dd}"

    ''' <summary>
    ''' Completion marker added on a new line to a row's type name when the source record's STATUS
    ''' is non-zero.
    ''' </summary>
    Private Const COMPLETE As String = "（完）"

    ''' <summary>
    ''' Kind of each report row. The Open button uses it to pick the editor, and the code uses it to
    ''' cast to the right subclass. None marks a placeholder day with no data. The values run from 0
    ''' upward in declaration order.
    ''' </summary>
    Public Enum DataTypes
        None = 0
        Contact
        ContactLimit
        ContactFinish
        Sales
        Schedule
        [Event]
        EventFinish
        Report
        Comment
        Project
        Mitsumori
    End Enum

    ''' <summary>
    ''' Comment to jump to when the form is shown. Any negative value, such as the default -1, means
    ''' no comment is targeted and today's row is selected instead.
    ''' </summary>
    Private commentId As Long = -1

    ''' <summary>
    ''' Rows behind the virtual-mode grid. Index i matches grid row i because GetDailyData sets
    ''' dgvList.RowCount to this list's count after sorting. It is cleared and rebuilt on every
    ''' load.
    ''' </summary>
    Private reports As New List(Of BaseReportData)

    ''' <summary>
    ''' Stays True until the Shown event. GetDailyData exits at once while it is set, so the
    ''' combo-box and control changes made in the constructor do not run queries before the form is
    ''' visible.
    ''' </summary>
    Private initializing As Boolean = True

    ''' <summary>
    ''' Copy of rdoAll.Checked taken at the start of the last load. Display code reads this copy
    ''' rather than the radio button, so the grid keeps matching the data that was actually loaded.
    ''' </summary>
    Private showAllDetail As Boolean = False

    Public Sub New()
        Me.New(-1)
    End Sub

    ''' <summary>
    ''' Sets the default date range from Ini.Report.DateRangeType. It then restores the category
    ''' check boxes from a bit field and the detail mode from saved settings. No data is loaded
    ''' here; that waits for the Shown event.
    ''' </summary>
    Public Sub New(ByVal comment_id As Long)

        Me.InitializeComponent()

        DataBase.Master.InitTantouToolStripComboBox(Me.tscbUser, "")
        Me.tscbUser.SelectedItem = User.Current.Id

        Me.commentId = comment_id

        ' The Month case runs from the 1st to the day before the 1st of the next month, so months
        ' of 28 to 31 days all end correctly.
        Select Case Ini.Report.DateRangeType
            Case DateRangeType.Today
                Me.ctbStartDate.Text = Today.ToString(Me.ctbStartDate.DateFormat)
                Me.ctbEndDate.Text = Today.ToString(Me.ctbEndDate.DateFormat)
            Case DateRangeType.Month
                Dim startDate = New Date(Now.Year, Now.Month, 1)
                Me.ctbStartDate.Text = startDate.ToString(Me.ctbStartDate.DateFormat)
                Me.ctbEndDate.Text = startDate.AddMonths(1).AddDays(-1).ToString(Me.ctbEndDate.DateFormat)
            Case Else
                ' DayOfWeek counts Sunday as 0, so subtracting it moves back to this week's
                ' Sunday. On a Thursday (4) it goes back four days. The range then ends on the
                ' Saturday, six days later.
                Dim sweek As Date = Today.AddDays(-Today.DayOfWeek)
                Me.ctbStartDate.Text = sweek.ToString(Me.ctbStartDate.DateFormat)
                Me.ctbEndDate.Text = sweek.AddDays(6).ToString(Me.ctbEndDate.DateFormat)
        End Select

        ' 読み込み
        Dim flg As Integer = Ini.Report.SearchDataFlag
        ' Each check box maps to one bit of SearchDataFlag: &H1 contact, &H2 schedule, &H4 event,
        ' &H8 sales, &H10 daily report, &H20 comment, &H40 project, &H80 estimate. A stored value
        ' of &H3 ticks only the contact and schedule boxes.
        Me.chkContact.Checked = ((flg And &H1) <> 0)
        Me.chkSchedule.Checked = ((flg And &H2) <> 0)
        Me.chkEvent.Checked = ((flg And &H4) <> 0)
        Me.chkSales.Checked = ((flg And &H8) <> 0)
        Me.chkDailyReport.Checked = ((flg And &H10) <> 0)
        Me.chkComment.Checked = ((flg And &H20) <> 0)
        Me.chkProject.Checked = ((flg And &H40) <> 0)
        Me.chkEstimate.Checked = ((flg And &H80) <> 0)

        Me.rdoAll.Checked = Ini.Report.ShowAllDetail
        Me.rdoNotAll.Checked = Not Me.rdoAll.Checked

        ' 無効
        Me.chkProject.Visible = False
        Me.chkEstimate.Visible = False

    End Sub

    ''' <summary>
    ''' Empties the shared report list when the form is torn down, then forces a garbage collection.
    ''' </summary>
    Private Sub FormReport_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Me.reports.Clear()
        GC.Collect()
    End Sub

    Private Sub FormReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Holiday data is reloaded before the first paint, because the cell-painting handler asks
        ' Holiday for colours and names.
        Holiday.Reload()

        If User.Current.IsAdmin Then
            Me.tsbReport.Visible = False
        End If

    End Sub

    Private Sub FormReport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' The flag is cleared first so that the GetDailyData call below actually runs. DoEvents
        ' then lets the form finish drawing before the query starts.
        Me.initializing = False

        Application.DoEvents()

        ' When opened for a specific comment, the comment's SDATE is read from T_REPORT_COMMENT
        ' and the range becomes the Sunday-to-Saturday week that contains it. If the lookup
        ' returns something that is not a date, the week of today is used instead.
        If 0 <= Me.commentId Then

            Dim start_date As Date = Today
            Dim findDate As String = ""

            Using ma As New Dsr.DB.MDBAssist(MDBAssist.OpenMode.ReadOnly)
                findDate = CStr(ma.ExecuteScalar(
                    "SDATE",
                    "T_REPORT_COMMENT",
                    "COMMENT_ID = " & Me.commentId.ToString,
                    "",
                    -1
                ))
            End Using

            If IsDate(findDate) Then
                start_date = CDate(findDate)
            End If

            ' Steps back one day at a time until it reaches Sunday. This gives the same week start
            ' as subtracting DayOfWeek elsewhere in this class.
            While start_date.DayOfWeek <> DayOfWeek.Sunday
                start_date = start_date.AddDays(-1)
            End While

            Me.ctbStartDate.Text = start_date.ToString(Me.ctbStartDate.DateFormat)
            Me.ctbEndDate.Text = start_date.AddDays(6).ToString(Me.ctbEndDate.DateFormat)

        End If

        ' This is the first real load. After it, the list order matches the grid, so searching by
        ' index below finds the same row the user sees.
        Me.GetDailyData()

        If 0 <= Me.commentId Then

            ' Looks for the CommentReportData whose CommentId matches. It selects that row and
            ' scrolls only if the row is off-screen, then clicks Open so the comment editor
            ' appears at once.
            For i As Integer = 0 To Me.dgvList.RowCount - 1

                If Me.reports.Count <= i Then
                    Exit Sub
                End If

                Dim rd As BaseReportData = Me.reports(i)
                If rd.DataType = DataTypes.Comment Then
                    Dim cmt As CommentReportData = DirectCast(rd, CommentReportData)
                    If cmt.CommentId = Me.commentId Then
                        Me.dgvList.Rows(i).Selected = True
                        If Me.dgvList.Rows(i).Displayed = False Then
                            Me.dgvList.FirstDisplayedScrollingRowIndex = i
                        End If
                        Exit For
                    End If
                End If
            Next

            Me.tsbOpen.PerformClick()

        Else

            ' Without a target comment, this selects the first row dated today and scrolls to it
            ' if needed. If the range does not include today, nothing is selected.
            For i As Integer = 0 To Me.dgvList.RowCount - 1

                If Me.reports.Count <= i Then
                    Exit Sub
                End If

                Dim rd As BaseReportData = Me.reports(i)
                If rd.SDate.ToString(YMD_FORMAT) = Today.ToString(YMD_FORMAT) Then
                    Me.dgvList.Rows(i).Selected = True
                    If Me.dgvList.Rows(i).Displayed = False Then
                        Me.dgvList.FirstDisplayedScrollingRowIndex = i
                    End If
                    Exit For
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' One handler serves three buttons: write a daily report, comment on another user's report,
    ''' and open the selected row. It acts on the first selected grid row and reads the matching
    ''' entry from reports by the same index. After any editor returns OK, the list reloads.
    ''' </summary>
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsbReport.Click,
            tsbComment.Click,
            tsbOpen.Click

        Dim txt As String = ""

        If Me.dgvList.SelectedRows.Count <= 0 Then
            txt = "対象の日付を選択してください。"
            MsgBox(txt, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim row As DataGridViewRow = Me.dgvList.SelectedRows(0)

        Dim index As Integer = row.Index
        If index < 0 Then
            Exit Sub
        End If

        ' The index check keeps a grid row that has no matching report entry from throwing.
        If Me.reports.Count <= index Then
            Exit Sub
        End If

        Dim data As BaseReportData = Me.reports(index)

        Dim form As System.Windows.Forms.Form = Nothing

        ' A daily report can be created only for a real user (Id 0 or above) who is the current
        ' user. The new report's date is taken from the selected row.
        If sender Is Me.tsbReport Then

            If Me.tscbUser.SelectedItem Is Nothing OrElse
                    CLng(CType(Me.tscbUser.SelectedItem, ComboItem).Id) < 0 Then
                txt = "ユーザーが条件に設定されていない場合、日報を作成することはできません。"
                MsgBox(txt, MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' 書き込み権限が無い場合、ユーザーの日報の記述の閲覧も出来ない事にする
            If CLng(CType(Me.tscbUser.SelectedItem, ComboItem).Id) <> User.Current.Id Then
                txt = "他のユーザーの日報を作成することはできません。"
                MsgBox(txt, MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' The selected row's date is passed in, so the new report is written for the day the
            ' user picked, even on a placeholder row.
            form = New FormEditReport(data.SDate)

        ElseIf sender Is Me.tsbComment Then

            If Me.tscbUser.SelectedItem Is Nothing OrElse
                CLng(CType(Me.tscbUser.SelectedItem, ComboItem).Id) < 0 Then
                txt = "ユーザーが条件に設定されていない場合、コメントを作成することはできません。"
                MsgBox(txt, MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            ' Comments go the other way: the selected user must be someone other than the current
            ' user, and that user's Id becomes the comment's recipient.
            If CLng(CType(Me.tscbUser.SelectedItem, ComboItem).Id) = User.Current.Id Then
                txt = "自分に対してはコメントをすることはできません。"
                MsgBox(txt, MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            form = New FormEditComment(EditMode.Insert, CLng(CType(Me.tscbUser.SelectedItem, ComboItem).Id), data.SDate)

        ElseIf sender Is Me.tsbOpen Then

            ' Dispatch depends on the row's DataType, and each branch casts data to the subclass
            ' its setXxx reader created. A new DataTypes value needs a matching reader and a case
            ' here. A placeholder row (None) leaves form as Nothing, so clicking Open on an empty
            ' day does nothing.
            Select Case data.DataType
                Case DataTypes.None
                    ' 何もしない
                Case DataTypes.Contact,
                    DataTypes.ContactLimit,
                    DataTypes.ContactFinish
                    Dim rd As ContactReportData = DirectCast(data, ContactReportData)
                    form = Me.makeFormEditContact(rd.CustomerId, rd.ContactId, rd.BodyId)
                Case DataTypes.Schedule
                    Dim rd As ScheduleReportData = DirectCast(data, ScheduleReportData)
                    form = New FormEditSchedule(EditMode.Update, Now, rd.ScheduleId, rd.CustomerId)
                Case DataTypes.Event,
                    DataTypes.EventFinish
                    Dim rd As EventReportData = DirectCast(data, EventReportData)
                    form = Me.makeFormEditEvent2(CLng(rd.EventId), rd.EventDate)
                Case DataTypes.Sales
                    Dim rd As SalesReportData = DirectCast(data, SalesReportData)
                    form = Me.makeFormEditSales(rd.SalesId, rd.CustomerId)
                Case DataTypes.Report
                    Dim rd As DailyReportData = DirectCast(data, DailyReportData)
                    form = New FormEditReport(CLng(rd.ReportId))
                Case DataTypes.Comment
                    Dim rd As CommentReportData = DirectCast(data, CommentReportData)
                    form = New FormEditComment(EditMode.Update, rd.CommentId, rd.SDate)
                Case DataTypes.Project
                    Dim rd As ProjectReportData = DirectCast(data, ProjectReportData)
                    form = Me.makeFormEditProject(rd.ProjectId, rd.DetailId)
                Case DataTypes.Mitsumori
                    Dim rd As EstimateReportData = DirectCast(data, EstimateReportData)
                    form = Me.makeFormEditMitsumoriData(rd.EstimateId)
            End Select
        End If

        If form Is Nothing Then
            Exit Sub
        End If

        ' The dialog is disposed whatever its result. Only an OK result reaches the reload below,
        ' so a cancelled editor leaves the list as it was.
        Using form
            If form.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        Me.GetDailyData()

    End Sub

    ''' <summary>
    ''' The settings button opens the option dialog on its daily-report tab and does not reload
    ''' afterwards. The exit button closes the form with a Cancel result.
    ''' </summary>
    Private Sub tsbFunction2_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsbSetting.Click,
            tsbExit.Click

        Dim f As Boolean = True

        Dim form As System.Windows.Forms.Form = Nothing

        If f = (sender Is Me.tsbSetting) Then

            form = Me.makeDialogOption()

            Using form
                form.ShowDialog(Me)
            End Using

            Exit Sub
        End If

        If f = (sender Is Me.tsbExit) Then

            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Paints the date column so that each day looks like one merged cell, and colours each row by
    ''' its day.
    ''' </summary>
    Private Sub _dgvList_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvList.CellPainting

        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If e.ColumnIndex <> Me.colDate.Index Then
            Exit Sub
        End If

        If Me.dgvList.RowCount <= e.RowIndex Then
            Exit Sub
        End If

        Dim cur_rd As BaseReportData = Me.reports(e.RowIndex)

        ' The bottom border is hidden when the next row falls on the same calendar day, so a day's
        ' rows look like one block. The last row always keeps its border.
        If e.RowIndex < Me.reports.Count - 1 Then
            Dim next_rd As BaseReportData = Me.reports(e.RowIndex + 1)
            If cur_rd.SDate.ToString(YMD_FORMAT) = next_rd.SDate.ToString(YMD_FORMAT) Then
                e.AdvancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
            End If
        End If

        Dim c As Color = Color.White

        ' Holidays take priority over the weekday colours. The holiday name becomes the date
        ' cell's tooltip, but only the first time, because this handler runs on every repaint.
        If Holiday.IsHoliday(cur_rd.SDate) Then
            c = ComConst.MyColor.Holiday

            Dim cell As DataGridViewCell = Me.dgvList.Rows(e.RowIndex).Cells(Me.colDate.Index)
            If String.IsNullOrEmpty(cell.ToolTipText) Then
                cell.ToolTipText = Holiday.Names(cur_rd.SDate)
            End If

        Else
            Select Case cur_rd.SDate.DayOfWeek
                Case DayOfWeek.Sunday : c = ComConst.MyColor.Sunday
                Case DayOfWeek.Saturday : c = ComConst.MyColor.Saturday
                Case Else : c = ComConst.MyColor.Everyday
            End Select
        End If

        ' The colour is set on the whole row's default style, so every column takes the day's
        ' background, not just the date cell.
        Me.dgvList.Rows(e.RowIndex).DefaultCellStyle.BackColor = c

    End Sub

    ''' <summary>
    ''' Double-clicking a data row acts like the Open button. Header clicks (row index -1) are
    ''' ignored.
    ''' </summary>
    Private Sub _dgvList_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellDoubleClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Me.tsbOpen.PerformClick()
    End Sub

    ''' <summary>
    ''' Supplies cell values on demand from reports(e.RowIndex), since the grid is in virtual mode.
    ''' Rows beyond the list are left blank instead of throwing.
    ''' </summary>
    Private Sub _dgvList_CellValueNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles dgvList.CellValueNeeded

        If e.ColumnIndex < 0 Then
            Exit Sub
        End If

        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If Me.reports.Count <= e.RowIndex Then
            Exit Sub
        End If

        Dim rd As BaseReportData = Me.reports(e.RowIndex)

        Select Case e.ColumnIndex

            ' The date is shown only on the first row of each day; later rows of the same day are
            ' left blank. DisplayDate is worked out from SDate, so rows with different times on
            ' the same day give equal values.
            Case Me.colDate.Index
                If 0 < e.RowIndex Then
                    Dim prev_rd As BaseReportData = Me.reports(e.RowIndex - 1)
                    If prev_rd.DisplayDate <> rd.DisplayDate Then
                        e.Value = rd.DisplayDate
                    End If
                Else
                    e.Value = rd.DisplayDate
                End If

            Case Me.colTime.Index
                e.Value = rd.DisplayTime

            Case Me.colType.Index
                e.Value = rd.DataTypeName

            Case Me.colCustomerName.Index
                e.Value = rd.CustomerName

            Case Me.colTitle.Index
                e.Value = rd.Capture

            Case Me.colDisplayDetail.Index

                Dim cell As DataGridViewCell = Me.dgvList(e.ColumnIndex, e.RowIndex)

                ' In all-detail mode, every call sets the tooltip. The grid's tooltips are turned
                ' off in that mode by GetDailyData. In summary mode the tooltip is built once per
                ' cell and then reused.
                If Me.showAllDetail Then
                    e.Value = rd.DisplayDetail(True)
                    cell.ToolTipText = rd.ToolTipText()
                Else
                    e.Value = rd.DisplayDetail(False)
                    If String.IsNullOrEmpty(cell.ToolTipText) Then
                        cell.ToolTipText = rd.ToolTipText()
                    End If
                End If

        End Select

    End Sub

    Private Sub _btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Me.GetDailyData()
    End Sub

    ''' <summary>
    ''' Puts back the default date range and ticks every category, including the hidden project and
    ''' estimate boxes. It also selects summary mode, clears the keyword and searches again.
    ''' </summary>
    Private Sub _btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        Select Case Ini.Report.DateRangeType
            Case DateRangeType.Today
                Me.ctbStartDate.Text = Today.ToString(Me.ctbStartDate.DateFormat)
                Me.ctbEndDate.Text = Today.ToString(Me.ctbEndDate.DateFormat)
            Case DateRangeType.Month
                Dim startDate = New Date(Now.Year, Now.Month, 1)
                Me.ctbStartDate.Text = startDate.ToString(Me.ctbStartDate.DateFormat)
                Me.ctbEndDate.Text = startDate.AddMonths(1).AddDays(-1).ToString(Me.ctbEndDate.DateFormat)
            Case Else
                Dim sweek As Date = Today.AddDays(-Today.DayOfWeek)
                Me.ctbStartDate.Text = sweek.ToString(Me.ctbStartDate.DateFormat)
                Me.ctbEndDate.Text = sweek.AddDays(6).ToString(Me.ctbEndDate.DateFormat)
        End Select

        Me.chkContact.Checked = True
        Me.chkSchedule.Checked = True
        Me.chkEvent.Checked = True
        Me.chkSales.Checked = True
        Me.chkDailyReport.Checked = True
        Me.chkComment.Checked = True
        Me.chkProject.Checked = True
        Me.chkEstimate.Checked = True

        Me.rdoNotAll.Checked = True
        Me.txtKeyword.Clear()

        Me.btnSearch.PerformClick()

    End Sub

    ''' <summary>
    ''' A null selection is reset to -1 and handled no further. Otherwise the toolbar buttons follow
    ''' the rules in tsbFunction_Click: a negative Id disables both buttons, the current user can
    ''' only write a report, and any other user can only receive a comment. The list then reloads
    ''' for the new user.
    ''' </summary>
    Private Sub _tscbUser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscbUser.SelectedIndexChanged

        If Me.tscbUser.SelectedItem Is Nothing Then
            Me.tscbUser.SelectedItem = -1
            Exit Sub
        End If

        Dim tantou_id As Integer = CInt(CType(Me.tscbUser.SelectedItem, ComboItem).Id)
        If tantou_id < 0 Then
            Me.tsbReport.Enabled = False
            Me.tsbComment.Enabled = False
        ElseIf tantou_id = User.Current.Id Then
            Me.tsbReport.Enabled = True
            Me.tsbComment.Enabled = False
        Else
            Me.tsbReport.Enabled = False
            Me.tsbComment.Enabled = True
        End If

        GetDailyData()

    End Sub

    ''' <summary>
    ''' Writes the rows currently in reports, including placeholder days and with any keyword filter
    ''' applied, to a CSV file. The default file name carries a timestamp down to the second. No
    ''' header line is written.
    ''' </summary>
    Private Sub tsbExport_Click(sender As Object, e As EventArgs) Handles tsbExport.Click

        Dim msg As String = ""
        Dim ExportName As String = "日報" & Now.ToString("yyyyMMddHHmmss") & ".csv"
        Dim ret As Boolean = False
        Dim outputFileList As New List(Of String)

        msg = "現在表示中のデータをCSV形式で出力します。{0}{0}よろしいですか？"
        msg = String.Format(msg, vbLf)

        If MsgBoxResult.Yes <> MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) Then
            Return
        End If

        ret = Utility.FileIO.SaveFileDialog(Me, "CSV出力先", "CSV形式|*.csv", ExportName, "")

        If ret = False Then
            Return
        End If

        ' Each row gives the six fields from ConvertToCells. Each field is escaped by CSVEscape
        ' before the fields are joined with commas.
        For Each rd As BaseReportData In Me.reports
            Dim cells() As String = rd.ConvertToCells()

            For idx As Integer = 0 To cells.Length - 1
                'ダブルコーテーションで囲う
                'まれにデータ内にダブルコーテーションが入っている場合があるけど、その場合はもう1つダブルコーテーションを追加する
                cells(idx) = Utility.Format.CSVEscape(cells(idx))
            Next

            Dim s As String = String.Join(",", cells.ToArray())

            outputFileList.Add(s)
        Next

        ' The file is overwritten, not appended to, and is written with the encoding from
        ' MySetting.ShiftJisEncoding.
        Using sw As New System.IO.StreamWriter(ExportName, False, MySetting.ShiftJisEncoding)
            For Each s As String In outputFileList
                sw.WriteLine(s)
            Next
        End Using

        outputFileList.Clear()

        msg = "CSV出力が完了しました。{0}{0}{1}"
        msg = String.Format(msg, vbLf, ExportName)
        MsgBox(msg, MsgBoxStyle.Information, Me.Text)

    End Sub

    ''' <summary>
    ''' Matters only in all-detail mode, where a click on the detail column starts a text-box edit
    ''' (see dgvList_CellMouseClick). The wheel is then either cancelled or used to end that edit.
    ''' </summary>
    Private Sub _dgvList_BeginMouseWheel(sender As Object, e As DoubleBufferedDataGridView.BeginMouseWheelEventArgs) Handles dgvList.BeginMouseWheel

        If Me.showAllDetail = False Then
            Return
        End If

        If Me.dgvList.IsCurrentCellInEditMode = False Then Return
        If TypeOf Me.dgvList.EditingControl Is DataGridViewTextBoxEditingControl = False Then Return

        If Me.dgvList.CurrentCell.ContentBounds.Contains(e.Location) Then
            ' EditingControlが表示されているセル内にマウスがある時、
            ' ホイールイベントが発生したら無視して、ホイールを回しても
            ' 値が変更されないようにする
            e.Cancel = True
        Else
            ' そうでない時は、編集終了してホイールを回せるようにする
            Me.dgvList.EndEdit()
        End If

    End Sub

    ''' <summary>
    ''' In all-detail mode, a click on the detail column selects that cell and enters edit mode. The
    ''' range checks drop header clicks and any index the grid no longer has.
    ''' </summary>
    Private Sub dgvList_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvList.CellMouseClick

        If Me.showAllDetail = False Then Exit Sub
        If Me.dgvList.ColumnCount <= 0 Then Exit Sub
        If e.ColumnIndex <> Me.colDisplayDetail.Index Then Exit Sub

        If e.RowIndex < 0 Then Exit Sub
        If Me.dgvList.Columns.Count - 1 < e.ColumnIndex Then Exit Sub
        If Me.dgvList.Rows.Count - 1 < e.RowIndex Then Exit Sub

        Me.dgvList(e.ColumnIndex, e.RowIndex).Selected = True
        Me.dgvList.BeginEdit(False)

    End Sub

    ''' <summary>
    ''' Prints the current reports list through rptDailyReports, with the report's user name taken
    ''' from the selected combo item. The print dialog and the report are both disposed when it
    ''' closes.
    ''' </summary>
    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click

        Dim msg As String = ""

        msg = "現在表示中のデータを印刷します。{0}{0}よろしいですか？"
        msg = String.Format(msg, vbLf)

        If MsgBoxResult.Yes <> MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) Then
            Return
        End If

        Dim selectedItem As ComboItem = DirectCast(Me.tscbUser.SelectedItem, ComboItem)

        Using rpt As New rptDailyReports(Me.reports)
            rpt.UserName = selectedItem.Name

            Using dlg As New DialogPrint("日報印刷", rpt, False)
                dlg.ShowDialog(Me)
                Exit Sub
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' One handler moves the date range for all navigation buttons, then clicks Search to reload.
    ''' The base date is the start date if it is valid, otherwise the end date, otherwise now.
    ''' </summary>
    Private Sub btnMoveDate_Click(sender As Object, e As EventArgs) Handles btnPrevMonth.Click, _
                                                                            btnNextMonth.Click, _
                                                                            btnPrevWeek.Click, _
                                                                            btnNextWeek.Click, _
                                                                            btnThisMonth.Click, _
                                                                            btnThisWeek.Click, _
                                                                            btnToday.Click, _
                                                                            btnNextDay.Click, _
                                                                            btnPrevDay.Click

        Dim cur_date As Date = Now

        If Me.ctbStartDate.IsDate Then
            cur_date = CDate(Me.ctbStartDate.Value)
        ElseIf Me.ctbEndDate.IsDate Then
            cur_date = CDate(Me.ctbEndDate.Value)
        End If

        ' Month moves: AddMonths is done before snapping to the 1st, so a base date on the 31st is
        ' first clamped to the shorter month's last day and then set to day 1. The end is one day
        ' before the next month's 1st.
        If sender Is btnPrevMonth Then

            cur_date = cur_date.AddMonths(-1)
            cur_date = New Date(cur_date.Year, cur_date.Month, 1)
            Me.ctbStartDate.Value = cur_date

            Me.ctbEndDate.Value = cur_date.AddMonths(1).AddDays(-1)

        ElseIf sender Is btnPrevWeek Then

            ' Week moves snap the base date back to its Sunday and then shift seven days. From a
            ' Wednesday (3), previous week gives the Sunday ten days earlier, and the range ends
            ' on the Saturday after it.
            cur_date = cur_date.AddDays(-cur_date.DayOfWeek)
            cur_date = cur_date.AddDays(-7)
            Me.ctbStartDate.Value = cur_date

            Me.ctbEndDate.Value = cur_date.AddDays(6)

        ElseIf sender Is btnNextWeek Then

            cur_date = cur_date.AddDays(-cur_date.DayOfWeek)
            cur_date = cur_date.AddDays(+7)
            Me.ctbStartDate.Value = cur_date

            Me.ctbEndDate.Value = cur_date.AddDays(6)

        ElseIf sender Is btnNextMonth Then

            cur_date = cur_date.AddMonths(+1)
            cur_date = New Date(cur_date.Year, cur_date.Month, 1)
            Me.ctbStartDate.Value = cur_date

            Me.ctbEndDate.Value = cur_date.AddMonths(1).AddDays(-1)

        ElseIf sender Is btnToday Then

            Me.ctbStartDate.Value = Today
            Me.ctbEndDate.Value = Today

        ElseIf sender Is btnPrevDay Then

            ' こういう風にしないと終了日の方と連動して増えない
            If Me.ctbStartDate.IsDate Then
                cur_date = CDate(Me.ctbStartDate.Value)
            ElseIf Me.ctbEndDate.IsDate Then
                cur_date = CDate(Me.ctbEndDate.Value)
            End If

            ' Previous day collapses the range to the single day before the start date. Next day
            ' below collapses it to the day after the end date, so a multi-day range lands just
            ' outside whichever end is pushed.
            Me.ctbStartDate.Value = cur_date.AddDays(-1).Date
            Me.ctbEndDate.Value = cur_date.AddDays(-1).Date

        ElseIf sender Is btnNextDay Then

            ' こういう風にしないと開始日の方と連動して増えない
            If Me.ctbEndDate.IsDate Then
                cur_date = CDate(Me.ctbEndDate.Value)
            ElseIf Me.ctbStartDate.IsDate Then
                cur_date = CDate(Me.ctbStartDate.Value)
            End If

            Me.ctbStartDate.Value = cur_date.AddDays(1).Date
            Me.ctbEndDate.Value = cur_date.AddDays(1).Date

        ElseIf sender Is btnThisWeek Then

            ' This week and this month use today, not the current range. This month builds the 1st
            ' by formatting today with day 01 and parsing it back.
            Me.ctbStartDate.Value = Today.AddDays(-Today.DayOfWeek)
            Me.ctbEndDate.Value = Today.AddDays(-Today.DayOfWeek).AddDays(6)

        ElseIf sender Is btnThisMonth Then

            Me.ctbStartDate.Value = CDate(Today.ToString("yyyy/MM/01"))
            Me.ctbEndDate.Value = CDate(Today.ToString("yyyy/MM/01")).AddMonths(1).AddDays(-1)

        Else

            Exit Sub
        End If

        Me.btnSearch.PerformClick()

    End Sub

#Region "/** make a form to edit **/"

    ''' <summary>
    ''' Each factory returns an editor dialog for one row kind; tsbFunction_Click calls them.
    ''' Contact rows open in update mode using the customer, contact head and contact body ids.
    ''' </summary>
    Private Function makeFormEditContact(ByVal customer_id As Long, _
                                        ByVal contact_id As Long, _
                                        ByVal body_id As Long
                                        ) As System.Windows.Forms.Form

        Return New FormEditContact(EditMode.Update, customer_id, contact_id, body_id)

    End Function

    Private Function makeFormEditEvent2(ByVal event_id As Long, ByVal sdate As DateTime) As System.Windows.Forms.Form
        Return New FormEditEvent2(event_id, sdate)
    End Function

    ''' <summary>
    ''' Overload for a boxed argument: it returns Nothing unless args is an object array of exactly
    ''' two items. Those items are converted to the event id and the event date.
    ''' </summary>
    Private Function makeFormEditEvent2(ByVal args As Object) As System.Windows.Forms.Form

        If TypeOf args Is Object() = False Then
            Return Nothing
        End If

        If DirectCast(args, Object()).Length <> 2 Then
            Return Nothing
        End If

        Return New FormEditEvent2(CLng(args(0)), CDate(args(1)))

    End Function

    ''' <summary>
    ''' The sales editor opens in update mode for the given sales record and customer. The final
    ''' True is passed straight through to its constructor.
    ''' </summary>
    Private Function makeFormEditSales(ByVal sales_id As Long, ByVal customer_id As Long) As System.Windows.Forms.Form

        Return New CustomerManager.FormEditSales(EditMode.Update, sales_id, customer_id, True)

    End Function

    Private Function makeFormEditProject(ByVal project_id As Long, ByVal detail_id As Long) As System.Windows.Forms.Form

        Return Nothing

    End Function

    Private Function makeFormEditMitsumoriData(ByVal mitsumori_id As Long) As System.Windows.Forms.Form

        Return Nothing

    End Function

    ''' <summary>環境設定を開くフォームのインスタンスを生成します</summary>
    ''' <returns>環境設定を開くフォームのインスタンス</returns>
    Private Function makeDialogOption() As System.Windows.Forms.Form
        Return New DialogOption(DialogOption.TabKind.DailyReport)
    End Function

#End Region

    ''' <summary>
    ''' Rebuilds the whole list in a fixed order. First it clears the grid and list, then fixes the
    ''' date range and snapshots the detail mode. Next it queries, adds placeholder days, then
    ''' filters and sorts. Last it sets the virtual row count and sizes the grid. The wait cursor is
    ''' always cleared in Finally.
    ''' </summary>
    Private Sub GetDailyData()

        Try

            If Me.initializing Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Me.dgvList.Rows.Clear()
            Me.reports.Clear()

            Me.dgvList.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

            Me.adjustDateRangeCondition()

            ' The detail mode is copied once here, so CellValueNeeded and the row-height code work
            ' from the same value for the whole load.
            Me.showAllDetail = Me.rdoAll.Checked
            Me.dgvList.ShowCellToolTips = Not (Me.showAllDetail)

            ' Assumes the combo holds a ComboItem. An Id of 0 or below makes getSqlArray drop the
            ' user filter from the queries that have one.
            Dim userId As Integer = CInt(CType(Me.tscbUser.SelectedItem, ComboItem).Id)

            Dim sqlArray As String() = getSqlArray(userId)
            Dim param1 As New Dictionary(Of String, Object)
            Dim param2 As New Dictionary(Of String, Object)

            ' adjustDateRangeCondition has already run, so both boxes now hold dates and these
            ' conversions do not fail.
            Dim sd As Date = CDate(Me.ctbStartDate.Value)
            Dim ed As Date = CDate(Me.ctbEndDate.Value)

            ' param1 covers whole days by sending the start at 00:00:00 and the end at 23:59:59,
            ' as text, for the date-typed columns. param2 is used only by the schedule query.
            param1("@wh_SDATE1") = sd.ToString("yyyy/MM/dd 00:00:00")
            param1("@wh_SDATE2") = ed.ToString("yyyy/MM/dd 23:59:59")

            param2("@wh_SDATE3") = sd.ToString("yyyyMMdd000000")
            ' START_DATE is 12-digit yyyyMMddHHmm text compared as a string. The upper bound ends
            ' in 999999, which sorts above any HHmm of the end day, so the whole day is included.
            param2("@wh_SDATE4") = ed.ToString("yyyyMMdd999999")

            ' Adds rows in category order; setContact3 depends on setContact1 having run first.
            ' Placeholders are added after the real rows so that setEmptyDate can see which days
            ' already have data.
            Me.getData(sqlArray, param1, param2)

            Me.setEmptyDate(sd, ed)

            Me.sortReportData()
            ' Setting RowCount after sorting is what ties grid row i to reports(i). Cell values
            ' come in lazily from CellValueNeeded.
            Me.dgvList.RowCount = Me.reports.Count

            Me.adjustDataGridViewSize()
            Me.dgvList.ClearSelection()
            Me.dgvList.Focus()

        Catch ex As Exception
            If ex IsNot Nothing Then
                Throw
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Makes sure both range boxes hold a date before a query. A lone valid date is copied to the
    ''' other box. When neither is valid, the range falls back to this week, Sunday to Saturday.
    ''' </summary>
    Private Sub adjustDateRangeCondition()
        If Me.ctbStartDate.IsDate AndAlso Me.ctbEndDate.IsDate Then
            ' valid
        ElseIf Me.ctbStartDate.IsDate Then
            ' valid
            Me.ctbEndDate.Value = Me.ctbStartDate.Value
        ElseIf Me.ctbEndDate.IsDate Then
            ' valid
            Me.ctbStartDate.Value = Me.ctbEndDate.Value
        Else
            ' 今週選択肢
            Dim dt As Date = Today.AddDays(-Today.DayOfWeek)
            Me.ctbStartDate.Value = dt.AddDays(0)
            Me.ctbEndDate.Value = dt.AddDays(6)

        End If

    End Sub

    ''' <summary>
    ''' Adds one placeholder for each day from check_date to end_date inclusive that has no report
    ''' row yet, so every day in the range appears in the list. A start after the end adds nothing.
    ''' Each day rescans the whole list.
    ''' </summary>
    Private Sub setEmptyDate(ByVal check_date As Date, ByVal end_date As Date)

        While check_date <= end_date

            Dim is_find As Boolean = False

            For Each rd As BaseReportData In Me.reports
                If check_date.ToString(YMD_FORMAT) = rd.SDate.ToString(YMD_FORMAT) Then
                    is_find = True
                    Exit For
                End If
            Next

            If is_find = False Then
                Me.setEmpty1(check_date)
            End If

            check_date = check_date.AddDays(1)

        End While

        Return

    End Sub

    ''' <summary>
    ''' Applies the keyword and orders by SortKey, which is what sets the row order in the grid.
    ''' Trimmed text is written back to the box. The match is a plain Contains on Detail.
    ''' Placeholder rows have an empty Detail, so a non-empty keyword also drops the empty days.
    ''' </summary>
    Private Sub sortReportData()

        Me.txtKeyword.Text = Me.txtKeyword.Text.Trim()
        Dim a As IOrderedEnumerable(Of BaseReportData)

        If String.IsNullOrEmpty(Me.txtKeyword.Text) Then
            a = From rd As BaseReportData In Me.reports Order By rd.SortKey
        Else
            a = From rd As BaseReportData In Me.reports
                 Where rd.Detail.Contains(Me.txtKeyword.Text)
                 Order By rd.SortKey
        End If
        Dim sorted As BaseReportData() = a.ToArray()

        Me.reports.Clear()
        Me.reports.AddRange(sorted)

    End Sub

    ''' <summary>
    ''' Each column is briefly set to AllCells so it sizes to its content. Assigning Width to itself
    ''' then keeps that width once auto-size is set back to NotSet. The grid's width becomes the sum
    ''' of the column widths.
    ''' </summary>
    Private Sub adjustDataGridViewSize()

        Dim width As Int64 = 0

        For Each col As System.Windows.Forms.DataGridViewColumn In Me.dgvList.Columns
            col.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            col.Width = col.Width
            col.AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

            width += col.Width

        Next

        Me.dgvList.Width = CInt(width)

        Me.adjustDataGridViewRowHeight()

    End Sub
    ''' <summary>
    ''' In all-detail mode, rows are sized to their wrapped content, but no row may be taller than
    ''' 60% of the grid. A 500-pixel grid caps rows at 300.
    ''' </summary>
    Private Sub adjustDataGridViewRowHeight()

        Dim height As Int64 = 0

        ' 改行された結果の高さ分見えてしまうので一度ここで高さを設定する
        If Me.showAllDetail Then

            For Each r As DataGridViewRow In Me.dgvList.Rows
                r.MinimumHeight = Me.dgvList.RowTemplate.Height
            Next

            Dim dic_Height As New Dictionary(Of Integer, Integer)
            ' Heights are measured with auto-sizing on, stored by row index, and capped.
            ' Auto-sizing is then turned off and the stored heights applied, because the cap would
            ' not hold while auto-sizing stays on.
            Dim limit_Height As Integer = CInt(Me.dgvList.Height * (0.6))

            ' カレント行を自動調整にして全ての行の高さを求める
            Me.dgvList.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders

            For Each r As DataGridViewRow In Me.dgvList.Rows
                If limit_Height < r.Height Then
                    dic_Height(r.Index) = limit_Height
                Else
                    dic_Height(r.Index) = r.Height
                End If
            Next

            ' 自動調整を無効にして、その時の大きさにする
            Me.dgvList.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

            For Each r As DataGridViewRow In Me.dgvList.Rows
                r.Height = dic_Height(r.Index)
            Next

        Else
            height = Me.dgvList.RowTemplate.Height * Me.dgvList.RowCount
        End If

    End Sub

#Region "/** get data **/"

    ''' <summary>
    ''' Runs the queries for each ticked category and hands each result to its reader. The SQL array
    ''' is read by position, so it must match the order getSqlArray returns.
    ''' </summary>
    Private Sub getData(ByVal sql_array As String(), _
                        ByVal param1 As Dictionary(Of String, Object), _
                        ByVal param2 As Dictionary(Of String, Object))

        Dim sql_array1 As String = sql_array(0)
        Dim sql_array2 As String = sql_array(1)
        Dim sql_array3 As String = sql_array(2)
        Dim sql_array4 As String = sql_array(3)
        Dim sql_array5 As String = sql_array(4)
        Dim sql_array6 As String = sql_array(5)
        Dim sql_array7 As String = sql_array(6)
        Dim sql_array8 As String = sql_array(7)
        Dim sql_array9 As String = sql_array(8)
        Dim sql_array10 As String = sql_array(9)
        Dim sql_array11 As String = sql_array(10)
        Dim sql_array12 As String = sql_array(11)

        ' Two read-only connections are opened. ma1 carries each main result set, and ma2 is free
        ' for the per-row product-name lookups in setSales1 while ma1 is still reading.
        Using ma1 As New Dsr.DB.MDBAssist(MDBAssist.OpenMode.ReadOnly)

            Using ma2 As New Dsr.DB.MDBAssist(MDBAssist.OpenMode.ReadOnly)

                If Me.chkContact.Checked Then
                    ma1.ExecuteReader(sql_array1, param1)
                    Me.setContact1(ma1)
                    ma1.ExecuteReader(sql_array2, param1)
                    Me.setContact2(ma1)
                    ma1.ExecuteReader(sql_array3, param1)
                    Me.setContact3(ma1)
                End If

                ' The schedule query is the only one given param2, because its START_DATE is
                ' compared as compact digit text rather than a date.
                If Me.chkSchedule.Checked Then
                    ma1.ExecuteReader(sql_array4, param2)
                    Me.setSchedule1(ma1)
                End If

                If Me.chkEvent.Checked Then
                    ma1.ExecuteReader(sql_array5, param1)
                    Me.setEvent1(ma1)
                    ma1.ExecuteReader(sql_array6, param1)
                    Me.setEvent2(ma1)
                End If

                If Me.chkSales.Checked Then
                    ma1.ExecuteReader(sql_array7, param1)
                    Me.setSales1(ma1, ma2)
                End If

                If Me.chkDailyReport.Checked Then
                    ma1.ExecuteReader(sql_array8, param1)
                    Me.setDailyReport1(ma1)
                End If

                If Me.chkComment.Checked Then
                    ma1.ExecuteReader(sql_array9, param1)
                    Me.setComment1(ma1)
                End If

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Builds the SQL text used by getData, in a fixed order: contact bodies, contact deadlines,
    ''' contact finishes, schedules, event dates, event finishes, sales, daily reports, comments,
    ''' then three more queries. Reordering the array would send results to the wrong readers.
    ''' </summary>
    Private Function getSqlArray(ByVal user_id As Integer) As String()

        Dim sql As String

        sql = ""
        sql &= " SELECT"
        sql &= "   TCH.*"
        sql &= "  ,TCB.BODY_ID"
        sql &= "  ,TCB.SDATE"
        sql &= "  ,TCB.DETAIL"
        sql &= "  ,MC.CUSTOMER_NAME"
        sql &= "  ,MCF.CONTACT_FOLDER_NAME"
        sql &= " FROM"
        sql &= "   ( ( T_CONTACT_HEAD TCH"
        sql &= "       LEFT OUTER JOIN"
        sql &= "       T_CONTACT_BODY TCB"
        sql &= "       ON TCH.CONTACT_ID = TCB.CONTACT_ID"
        sql &= "     ) LEFT OUTER JOIN"
        sql &= "     M_CUSTOMER MC"
        sql &= "     ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql &= "   ) LEFT OUTER JOIN"
        sql &= "   M_CONTACT_FOLDER MCF"
        sql &= "   ON TCH.CONTACT_FOLDER_ID = MCF.CONTACT_FOLDER_ID"
        sql &= "   "
        sql &= " WHERE"

        ' TANTOU_ID holds user ids wrapped in angle brackets. For user 7, '%<7>%' matches '<3><7>'
        ' but not '<17>'. A head whose owner is '<-1>' counts for the user who wrote the body. An
        ' id of 0 or below gives 1 = 1, which means every user.
        If 0 < user_id Then
            sql &= "   (TCH.TANTOU_ID LIKE '%<" & user_id & ">%' OR (TCH.TANTOU_ID = '<-1>' AND TCB.WRITER_ID = " & user_id & "))"
        Else
            sql &= "   1 = 1"
        End If

        sql &= "   AND TCB.SDATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"
        sql &= " "
        sql &= " "

        Dim sql2 As String

        sql2 = ""
        sql2 &= " SELECT"
        sql2 &= "   TCH.*"
        sql2 &= "  ,MC.CUSTOMER_NAME"
        sql2 &= "  ,MCF.CONTACT_FOLDER_NAME"
        sql2 &= " FROM"
        sql2 &= "   ( T_CONTACT_HEAD TCH"
        sql2 &= "     LEFT OUTER JOIN"
        sql2 &= "     M_CUSTOMER MC"
        sql2 &= "     ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql2 &= "   ) LEFT OUTER JOIN"
        sql2 &= "   M_CONTACT_FOLDER MCF"
        sql2 &= "   ON TCH.CONTACT_FOLDER_ID = MCF.CONTACT_FOLDER_ID"
        sql2 &= " WHERE"

        If 0 < user_id Then
            sql2 &= "   TCH.TANTOU_ID LIKE '%<" & user_id & ">%'"
        Else
            sql2 &= "   1 = 1"
        End If

        sql2 &= "   AND TCH.LIMIT_DATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"
        ' Only deadlines on contacts whose STATUS is 0 are listed.
        sql2 &= "   AND TCH.STATUS = 0"
        sql2 &= " "
        sql2 &= " "

        Dim sql3 As String

        sql3 = ""
        sql3 &= " SELECT"
        sql3 &= "   TCH.*"
        sql3 &= "  ,MC.CUSTOMER_NAME"
        sql3 &= "  ,MCF.CONTACT_FOLDER_NAME"
        sql3 &= " FROM"
        sql3 &= "   ( T_CONTACT_HEAD TCH"
        sql3 &= "     LEFT OUTER JOIN"
        sql3 &= "     M_CUSTOMER MC"
        sql3 &= "     ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql3 &= "   ) LEFT OUTER JOIN"
        sql3 &= "   M_CONTACT_FOLDER MCF"
        sql3 &= "   ON TCH.CONTACT_FOLDER_ID = MCF.CONTACT_FOLDER_ID"
        sql3 &= " WHERE"

        If 0 < user_id Then
            sql3 &= "   TCH.TANTOU_ID LIKE '%<" & user_id & ">%'"
        Else
            sql3 &= "   1 = 1"
        End If

        ' Finish dates in the range are listed whatever the STATUS. setContact3 later drops any
        ' whose contact already has a body row on the same day.
        sql3 &= "   AND TCH.FINISH_DATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"
        sql3 &= " "
        sql3 &= " "

        Dim sql4 As String

        sql4 = ""
        sql4 &= " SELECT"
        sql4 &= "   TS.*"
        sql4 &= " FROM"
        sql4 &= "   T_SCHEDULE TS"
        sql4 &= "   "
        sql4 &= " WHERE"

        If 0 < user_id Then
            sql4 &= "   TS.TANTOU_ID LIKE '%<" & user_id & ">%'"
        Else
            sql4 &= "   1 = 1"
        End If

        ' Only schedules with SHARE_TYPE 1 are included. START_DATE is compared against the
        ' 14-digit text bounds in param2.
        sql4 &= "   AND SHARE_TYPE = 1"
        sql4 &= "   AND START_DATE BETWEEN @wh_SDATE3 AND @wh_SDATE4"
        sql4 &= " "
        sql4 &= " "

        Dim sql5 As String

        sql5 = ""
        sql5 &= " SELECT"
        sql5 &= "   TED.*"
        sql5 &= "  ,TE.TITLE"
        sql5 &= "  ,TE.DETAIL"
        sql5 &= "  ,TE.CUSTOMER_ID"
        sql5 &= "  ,MC.CUSTOMER_NAME"
        sql5 &= " FROM"
        sql5 &= "   ( T_EVENT_DATA TED"
        sql5 &= "     INNER JOIN"
        sql5 &= "     T_EVENT TE"
        sql5 &= "     ON TED.EVENT_ID = TE.EVENT_ID"
        sql5 &= "   ) INNER JOIN"
        sql5 &= "   M_CUSTOMER MC"
        sql5 &= "   ON TE.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql5 &= "   "
        sql5 &= " WHERE"

        If 0 < user_id Then
            sql5 &= "   TE.TANTOU_ID LIKE '%<" & user_id & ">%'"
        Else
            sql5 &= "   1 = 1"
        End If

        sql5 &= "   AND (TED.SDATE BETWEEN @wh_SDATE1 AND @wh_SDATE2)"
        sql5 &= " "
        sql5 &= " "
        sql5 &= " "

        Dim sql6 As String

        sql6 = ""
        sql6 &= " SELECT"
        sql6 &= "   TED.*"
        sql6 &= "  ,TE.TITLE"
        sql6 &= "  ,TE.DETAIL"
        sql6 &= "  ,TE.CUSTOMER_ID"
        sql6 &= "  ,MC.CUSTOMER_NAME"
        sql6 &= " FROM"
        sql6 &= "   ( T_EVENT_DATA TED"
        sql6 &= "     INNER JOIN"
        sql6 &= "     T_EVENT TE"
        sql6 &= "     ON TED.EVENT_ID = TE.EVENT_ID"
        sql6 &= "   ) INNER JOIN"
        sql6 &= "   M_CUSTOMER MC"
        sql6 &= "   ON TE.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql6 &= "   "
        sql6 &= " WHERE"

        If 0 < user_id Then
            ' Event finishes use the same owner-or-writer rule as contact bodies, and are matched
            ' on the event data's FINISH_DATE instead of SDATE.
            sql6 &= "   (TE.TANTOU_ID LIKE '%<" & user_id & ">%' OR (TE.TANTOU_ID = '<-1>' AND TED.WRITER_ID = " & user_id & "))"
        Else
            sql6 &= "   1 = 1"
        End If

        sql6 &= "   AND (TED.FINISH_DATE BETWEEN @wh_SDATE1 AND @wh_SDATE2)"
        sql6 &= " "
        sql6 &= " "
        sql6 &= " "

        Dim sql7 As String

        sql7 = ""
        sql7 &= " SELECT"
        sql7 &= "   TS.*"
        sql7 &= "  ,MC.CUSTOMER_NAME AS MC_CUSTOMER_NAME"
        sql7 &= " FROM"
        sql7 &= "   T_SALES TS"
        sql7 &= "   LEFT OUTER JOIN"
        sql7 &= "   M_CUSTOMER MC"
        sql7 &= "   ON TS.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql7 &= "   "
        sql7 &= " WHERE"

        If 0 < user_id Then
            ' Sales, reports and comments compare a single numeric id rather than the bracketed id
            ' list. For comments, the user is matched as the recipient (TO_TANTOU_ID).
            sql7 &= "   TS.TANTOU_ID = " & user_id
        Else
            sql7 &= "   1 = 1"
        End If

        sql7 &= "   AND SALES_DATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"
        sql7 &= "   "
        sql7 &= " "

        Dim sql8 As String

        sql8 = ""
        sql8 &= " SELECT"
        sql8 &= "   TR.*"
        sql8 &= "  ,MT.TANTOU_NAME"
        sql8 &= " FROM"
        sql8 &= "   T_REPORT TR"
        sql8 &= "   LEFT OUTER JOIN"
        sql8 &= "   M_TANTOU MT"
        sql8 &= "   ON TR.TANTOU_ID = MT.TANTOU_ID"
        sql8 &= "   "
        sql8 &= " WHERE"

        If 0 < user_id Then
            sql8 &= "   TR.TANTOU_ID = " & user_id
        Else
            sql8 &= "   1 = 1"
        End If

        sql8 &= "   AND SDATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"
        sql8 &= "   "
        sql8 &= " "

        Dim sql9 As String

        sql9 = ""
        sql9 &= " SELECT"
        sql9 &= "   *"
        sql9 &= "  ,MT1.TANTOU_NAME AS FROM_TANTOU_NAME"
        sql9 &= "  ,MT2.TANTOU_NAME AS TO_TANTOU_NAME"
        sql9 &= " FROM"
        sql9 &= "   ( T_REPORT_COMMENT TRC"
        sql9 &= "     LEFT OUTER JOIN"
        sql9 &= "     M_TANTOU MT1"
        sql9 &= "     ON TRC.FROM_TANTOU_ID = MT1.TANTOU_ID"
        sql9 &= "   ) LEFT OUTER JOIN"
        sql9 &= "   M_TANTOU MT2"
        sql9 &= "   ON TRC.TO_TANTOU_ID = MT2.TANTOU_ID"
        sql9 &= "   "
        sql9 &= " WHERE"

        If 0 < user_id Then
            sql9 &= "   TO_TANTOU_ID = " & user_id
        Else
            sql9 &= "   1 = 1"
        End If

        sql9 &= "   AND SDATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"
        sql9 &= "   "
        sql9 &= " "
        sql9 &= " "

        Dim sql10 As String

        sql10 = ""
        sql10 &= " SELECT"
        sql10 &= "   TPD.*"
        sql10 &= "  ,TPD.TITLE AS TPD_TITLE"
        sql10 &= "  ,TP.TITLE AS TP_TITLE"
        sql10 &= "  ,MC.CUSTOMER_ID"
        sql10 &= "  ,MC.CUSTOMER_NAME"
        sql10 &= "  ,TNT.NEGOTIATE_TYPE_NAME"
        sql10 &= " FROM"
        sql10 &= "   ( ( T_PROJECT_DETAIL TPD"
        sql10 &= "       LEFT OUTER JOIN"
        sql10 &= "       T_PROJECT TP"
        sql10 &= "       ON TPD.PROJECT_ID = TP.PROJECT_ID"
        sql10 &= "     ) LEFT OUTER JOIN"
        sql10 &= "     M_CUSTOMER MC"
        sql10 &= "     ON TP.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql10 &= "   ) LEFT OUTER JOIN"
        sql10 &= "   M_NEGOTIATE_TYPE TNT"
        sql10 &= "   ON TPD.NEGOTIATE_TYPE_ID = TNT.NEGOTIATE_TYPE_ID"
        sql10 &= "   "
        sql10 &= " WHERE"
        sql10 &= "   TPD.WRITE_DATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"

        If 0 < user_id Then
            sql10 &= "   AND (TP.TANTOU_ID LIKE '%<" & user_id & ">%' OR (TP.TANTOU_ID = '<-1>' AND TPD.WRITER_ID = " & user_id & "))"
        End If

        sql10 &= "   "
        sql10 &= " "
        sql10 &= " "

        Dim sql11 As String

        sql11 = ""
        sql11 &= " SELECT"
        sql11 &= "   TPD.*"
        sql11 &= "  ,TPD.TITLE AS TPD_TITLE"
        sql11 &= "  ,TP.TITLE AS TP_TITLE"
        sql11 &= "  ,MC.CUSTOMER_ID"
        sql11 &= "  ,MC.CUSTOMER_NAME"
        sql11 &= "  ,TNT.NEGOTIATE_TYPE_NAME"
        sql11 &= " FROM"
        sql11 &= "   ( ( T_PROJECT_DETAIL TPD"
        sql11 &= "       LEFT OUTER JOIN"
        sql11 &= "       T_PROJECT TP"
        sql11 &= "       ON TPD.PROJECT_ID = TP.PROJECT_ID"
        sql11 &= "     ) LEFT OUTER JOIN"
        sql11 &= "     M_CUSTOMER MC"
        sql11 &= "     ON TP.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql11 &= "   ) LEFT OUTER JOIN"
        sql11 &= "   M_NEGOTIATE_TYPE TNT"
        sql11 &= "   ON TPD.NEGOTIATE_TYPE_ID = TNT.NEGOTIATE_TYPE_ID"
        sql11 &= "   "
        sql11 &= " WHERE"
        sql11 &= "   TPD.LIMIT_DATE IS NOT NULL"
        sql11 &= "   AND TPD.DETAIL_STATUS = 0"
        sql11 &= "   AND TPD.LIMIT_DATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"

        If 0 < user_id Then
            sql11 &= "   AND (TP.TANTOU_ID LIKE '%<" & user_id & ">%' OR (TP.TANTOU_ID = '<-1>' AND TPD.WRITER_ID = " & user_id & "))"
        End If

        sql11 &= "   "
        sql11 &= " "
        sql11 &= " "

        Dim sql12 As String

        sql12 = ""
        sql12 &= " SELECT"
        sql12 &= "   TM.*"
        sql12 &= "  ,MC.CUSTOMER_NAME AS MC_CUSTOMER_NAME"
        sql12 &= " FROM"
        sql12 &= "   T_MITSUMORI TM"
        sql12 &= "   LEFT OUTER JOIN"
        sql12 &= "   M_CUSTOMER MC"
        sql12 &= "   ON TM.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql12 &= "   "
        sql12 &= " WHERE"
        sql12 &= "   MITSUMORI_DATE BETWEEN @wh_SDATE1 AND @wh_SDATE2"

        If 0 < user_id Then
            sql12 &= "   AND TM.TANTOU_ID = " & user_id
        End If

        sql12 &= "   "
        sql12 &= " "

        Return New String() {sql, sql2, sql3, _
                             sql4, _
                             sql5, sql6, _
                             sql7, sql8, sql9, _
                             sql10, sql11, _
                             sql12
                             }

    End Function

    ''' <summary>
    ''' Reads contact-body rows. Each becomes a Contact row timed at the body's SDATE and carrying
    ''' the customer, contact head and body ids the editor needs. Detail is the title and body text
    ''' on separate lines.
    ''' </summary>
    Private Sub setContact1(ByVal ma As Dsr.DB.MDBAssist)

        While ma.Read()

            Dim sdate As Date = CDate(ma("SDATE", Date.MaxValue))
            Dim status As Integer = CType(ma("STATUS", 0), Integer)

            Dim rd As New ContactReportData()

            With rd
                .DataType = DataTypes.Contact
                .CustomerId = CType(ma("CUSTOMER_ID", -1), Integer)
                .ContactId = CType(ma("CONTACT_ID", -1), Integer)
                .BodyId = CType(ma("BODY_ID", -1), Integer)

                .SDate = sdate
                ' The 14-digit key ends in 00. A finish row from setContact3 in the same minute
                ' ends in 01, so it sorts just after.
                .SortKey = sdate.ToString("yyyyMMddHHmm00")
                .DisplayDate = sdate.ToString("MM/dd(ddd)")
                .DisplayTime = sdate.ToString("HH:mm")
                .CustomerName = CStr(ma("CUSTOMER_NAME", ""))
                .DataTypeName = "対応履歴" & If(status = 0, "", vbCrLf & COMPLETE)
                .Capture = CStr(ma("CONTACT_FOLDER_NAME", ""))

                .Detail = CStr(ma("TITLE", "") + vbCrLf + ma("DETAIL", ""))

            End With

            Me.reports.Add(rd)
        End While

    End Sub

    ''' <summary>
    ''' Reads open contact deadlines. Each becomes a ContactLimit row with no body id, dated at
    ''' LIMIT_DATE. A null LIMIT_DATE falls back to an empty string, which CDate cannot convert.
    ''' </summary>
    Private Sub setContact2(ByVal ma As Dsr.DB.MDBAssist)

        While ma.Read()

            Dim ldate As Date = CDate(ma("LIMIT_DATE", ""))
            Dim status As Integer = CType(ma("STATUS", 0), Integer)

            Dim rd As New ContactReportData()

            With rd
                .DataType = DataTypes.ContactLimit
                .CustomerId = CType(ma("CUSTOMER_ID", -1), Integer)
                .ContactId = CType(ma("CONTACT_ID", -1), Integer)
                .BodyId = -1

                .SDate = ldate
                ' The suffix 999910 sorts above any real time of day, since the hours never go
                ' past 23. Deadlines therefore come after all timed rows of that day and before
                ' all-day schedules (999920).
                .SortKey = ldate.ToString("yyyyMMdd999910")
                .DisplayDate = ldate.ToString("MM/dd(ddd)")
                .DisplayTime = "対応期限"
                .CustomerName = CStr(ma("CUSTOMER_NAME", ""))
                .DataTypeName = "対応履歴" & If(status = 0, "", vbCrLf & COMPLETE)
                .Capture = CStr(ma("CONTACT_FOLDER_NAME", ""))

                .Detail = CStr(ma("TITLE", ""))

            End With

            Me.reports.Add(rd)

        End While

    End Sub

    ''' <summary>
    ''' Reads contact finish dates. A row is skipped when setContact1 already added a body row for
    ''' the same contact on the same calendar day; a body row on a different day does not block it.
    ''' </summary>
    Private Sub setContact3(ByVal ma As Dsr.DB.MDBAssist)

        While ma.Read()

            Dim fdate As Date = CDate(ma("FINISH_DATE", ""))
            Dim contact_id As Long = CType(ma("CONTACT_ID", -1), Long)

            Dim status As Integer = CType(ma("STATUS", 0), Integer)

            ' Continue While leaves the search and skips this result row completely. Continue For
            ' only moves on to the next report when the contact matches but the day differs.
            For Each rd As BaseReportData In Me.reports
                If rd.DataType = DataTypes.Contact Then
                    Dim crd As ContactReportData = DirectCast(rd, ContactReportData)
                    If crd.ContactId = contact_id Then
                        If crd.SDate.ToString(YMD_FORMAT) = fdate.ToString(YMD_FORMAT) Then
                            Continue While
                        Else
                            Continue For
                        End If
                    End If
                End If
            Next

            Dim crd2 As New ContactReportData()

            With crd2
                .DataType = DataTypes.ContactFinish
                .CustomerId = CType(ma("CUSTOMER_ID", -1), Integer)
                .ContactId = CType(ma("CONTACT_ID", -1), Integer)
                .BodyId = -1

                .SDate = fdate
                ' The 01 suffix puts the finish right after any same-minute body row, which ends
                ' in 00.
                .SortKey = fdate.ToString("yyyyMMddHHmm01")
                .DisplayDate = fdate.ToString("MM/dd(ddd)")
                .DisplayTime = fdate.ToString("HH:mm")
                .CustomerName = CStr(ma("CUSTOMER_NAME", ""))
                .DataTypeName = "対応履歴" & If(status = 0, "", vbCrLf & COMPLETE)
                .Capture = CStr(ma("CONTACT_FOLDER_NAME", ""))

                .Detail = CStr(ma("TITLE", "") & vbCrLf & "完了日時情報")

                Me.reports.Add(crd2)
            End With
        End While

    End Sub

    ''' <summary>
    ''' START_DATE is 12-digit yyyyMMddHHmm text.
    ''' </summary>
    Private Sub setSchedule1(ByVal ma As Dsr.DB.MDBAssist)

        While ma.Read()

            ' A missing START_DATE falls back to twelve 9s. A timed schedule keeps its 12-digit
            ' string as the key, so "202401011030" sorts just before the 14-digit "20240101103000"
            ' of a contact in the same minute. An all-day schedule gets 999920 and shows a
            ' whole-day label instead of a time.
            Dim str_sdate As String = CStr(ma("START_DATE", "999999999999"))
            Dim all_day_setting As Integer = CInt(ma("ALL_DAY_SETTING", 0))
            Dim sdate As Date = CDate(Utility.Format.ToLongDateString(str_sdate))
            ' A timed schedule uses the stored 12-digit START_DATE string as its key. It is a prefix
            ' of the 14-digit keys of the same minute, so it interleaves with them by time.
            Dim key As String = If(0 < all_day_setting, sdate.ToString("yyyyMMdd999920"), str_sdate)
            Dim display_time As String = If(0 < all_day_setting, "終日", sdate.ToString("HH:mm"))
            Dim status As Integer = CType(ma("STATUS", 0), Integer)
            Dim detail As String = CStr(ma("DETAIL", ""))

            Dim rd As New ScheduleReportData()

            With rd
                .DataType = DataTypes.Schedule
                .CustomerId = CType(ma("CUSTOMER_ID", -1), Integer)
                .ScheduleId = CType(ma("SCHEDULE_ID", -1), Integer)

                .SDate = sdate
                .SortKey = key
                .DisplayDate = sdate.ToString("MM/dd(ddd)")
                .DisplayTime = display_time
                .CustomerName = CStr(ma("CUSTOMER_NAME", ""))
                .DataTypeName = "スケジュール" & If(status = 0, "", vbCrLf & COMPLETE)
                .Capture = ""

                .Detail = CStr(ma("TITLE", "") + vbCrLf + detail)

            End With

            Me.reports.Add(rd)
        End While

    End Sub

    ''' <summary>
    ''' Lists only events that are not finished (STATUS 0) and dated tomorrow or later. Today's and
    ''' past unfinished events are skipped even when they fall inside the range.
    ''' </summary>
    Private Sub setEvent1(ByVal ma As Dsr.DB.MDBAssist)

        While ma.Read()

            Dim sdate As Date = CDate(ma("SDATE", Date.MaxValue))
            Dim status As Integer = CType(ma("STATUS", 0), Integer)
            Dim detail As String = CStr(ma("DETAIL", ""))

            If status <> 0 Then
                Continue While
            End If

            ' Date.Today.AddDays(1) is midnight at the start of tomorrow, so an event at any time
            ' today counts as earlier and is skipped.
            If sdate < Date.Today.AddDays(1) Then
                Continue While
            End If

            Dim rd As New EventReportData()

            With rd
                .DataType = DataTypes.Event
                .CustomerId = CType(ma("CUSTOMER_ID", -1), Integer)
                .EventId = CType(ma("EVENT_ID", -1), Integer)

                .EventDate = sdate
                .SDate = sdate
                ' Events have no time shown and use suffix 999930, so they sort after deadlines
                ' and all-day schedules on the same day.
                .SortKey = sdate.ToString("yyyyMMdd999930")
                .DisplayDate = sdate.ToString("MM/dd(ddd)")
                .DisplayTime = ""
                .CustomerName = CStr(ma("CUSTOMER_NAME", ""))
                .DataTypeName = "お知らせ" & If(status = 0, "", vbCrLf & COMPLETE)
                .Capture = ""

                .Detail = CStr(ma("TITLE", "") + vbCrLf + detail)

            End With

            Me.reports.Add(rd)
        End While

    End Sub

    ''' <summary>
    ''' Lists only finished events (STATUS 1), placed at their finish time. EventDate keeps the
    ''' original event date, which the editor opens with.
    ''' </summary>
    Private Sub setEvent2(ByVal ma As Dsr.DB.MDBAssist)

        While ma.Read()

            Dim status As Integer = CType(ma("STATUS", 0), Integer)

            If status <> 1 Then
                Continue While
            End If

            Dim sdate As Date = CDate(ma("SDATE", Date.MaxValue))
            Dim fdate As Date = CDate(ma("FINISH_DATE", Date.MaxValue))
            Dim detail As String = CStr(ma("DETAIL", ""))

            Dim rd As New EventReportData()

            With rd
                .DataType = DataTypes.EventFinish
                .CustomerId = CType(ma("CUSTOMER_ID", -1), Integer)
                .EventId = CType(ma("EVENT_ID", -1), Integer)

                .EventDate = sdate
                .SDate = fdate
                .SortKey = fdate.ToString("yyyyMMddHHmm00")
                .DisplayDate = fdate.ToString("MM/dd(ddd)")
                .DisplayTime = fdate.ToString("HH:mm")
                .CustomerName = CStr(ma("CUSTOMER_NAME", ""))
                .DataTypeName = "お知らせ" & If(status = 0, "", vbCrLf & COMPLETE)
                .Capture = ""

                .Detail = CStr(ma("TITLE", "") + vbCrLf + "完了日時情報")

            End With

            Me.reports.Add(rd)
        End While

    End Sub

    ''' <summary>
    ''' Reads sales rows. For each one it looks up product names through the second connection and
    ''' builds a detail line with the total amount, formatted with thousands separators, followed by
    ''' the product names joined by commas.
    ''' </summary>
    Private Sub setSales1(ByVal ma1 As Dsr.DB.MDBAssist, ByVal ma2 As Dsr.DB.MDBAssist)

        While ma1.Read()

            Dim sdate As Date = CDate(ma1("SALES_DATE", Date.MaxValue))
            Dim sales_id As Integer = CType(ma1("SALES_ID", -1), Integer)
            Dim product_names() As String = DataBase.Data.GetSalesProductNames(ma2, sales_id)

            Dim value_amount As String = String.Format("売上金額：{0:#,0円}", CDec(ma1("TOTAL", 0)))

            Dim rd As New SalesReportData()

            With rd
                .DataType = DataTypes.Sales
                .CustomerId = CType(ma1("CUSTOMER_ID", -1), Integer)
                .SalesId = sales_id

                .SDate = sdate
                .SortKey = sdate.ToString("yyyyMMddHHmmss")
                .DisplayDate = sdate.ToString("MM/dd(ddd)")
                .DisplayTime = sdate.ToString("HH:mm")
                ' The joined master customer name is read first. The sales row's own CUSTOMER_NAME
                ' is passed as its fallback.
                .CustomerName = CStr(ma1("MC_CUSTOMER_NAME", ma1("CUSTOMER_NAME", "")))
                .DataTypeName = "購買記録"
                .Capture = ""

                .Detail = value_amount & vbCrLf & String.Join(", ", product_names)

            End With

            Me.reports.Add(rd)
        End While

    End Sub

    ''' <summary>
    ''' Reads daily reports. Each is shown with a fixed label in place of a time, the submitter's
    ''' name in the customer column, and the report text as detail.
    ''' </summary>
    Private Sub setDailyReport1(ByVal ma As Dsr.DB.MDBAssist)

        While ma.Read()

            Dim sdate As Date = CDate(ma("SDATE", Date.MaxValue))
            Dim detail As String = CStr(ma("DETAIL", ""))

            Dim rd As New DailyReportData()

            With rd
                .DataType = DataTypes.Report
                .ReportId = CType(ma("REPORT_ID", -1), Integer)

                .SDate = sdate
                ' The suffix 999990 places a daily report after every other row of its day except
                ' comments (999999).
                .SortKey = sdate.ToString("yyyyMMdd999990") 'という事にしておく
                .DisplayDate = sdate.ToString("MM/dd(ddd)")
                .DisplayTime = "日報"
                .CustomerName = CStr("提出者：" & ma("TANTOU_NAME", ""))
                .DataTypeName = ""
                .Capture = ""

                .Detail = detail

            End With

            Me.reports.Add(rd)
        End While

    End Sub

    ''' <summary>
    ''' Reads comments addressed to the selected user. The customer column shows sender and
    ''' recipient, and the type column shows read or unread.
    ''' </summary>
    Private Sub setComment1(ByVal ma As Dsr.DB.MDBAssist)

        While ma.Read()

            Dim sdate As Date = CDate(ma("SDATE", Date.MaxValue))
            Dim detail As String = CStr(ma("DETAIL", ""))

            Dim rd As New CommentReportData()

            With rd
                .DataType = DataTypes.Comment
                .CommentId = CType(ma("COMMENT_ID", -1), Integer)

                .SDate = sdate
                .SortKey = sdate.ToString("yyyyMMdd999999") 'という事にしておく
                .DisplayDate = sdate.ToString("MM/dd(ddd)")
                .DisplayTime = "コメント"
                .CustomerName = CStr(ma("FROM_TANTOU_NAME", "") & "　から　" & ma("TO_TANTOU_NAME", "") & "　へ")
                ' STATUS 1 counts as read; any other value, including a missing one (0), counts as
                ' unread.
                .DataTypeName = If(ma("STATUS", 0) = 1, "既読", "未読")
                .Capture = ""

                .Detail = detail

            End With

            Me.reports.Add(rd)
        End While

    End Sub

    Private Sub setProject1(ByVal ma As Dsr.DB.MDBAssist)

        While ma.Read()

            Dim sdate As Date = CDate(ma("WRITE_DATE", Date.MaxValue))
            Dim detail As String = CStr(ma("DETAIL", ""))

            Dim rd As New ProjectReportData()

            With rd
                .DataType = DataTypes.Project
                .CustomerId = CType(ma("CUSTOMER_ID", -1), Integer)
                .ProjectId = CType(ma("PROJECT_ID", -1), Integer)
                .DetailId = CType(ma("DETAIL_ID", -1), Integer)

                .SDate = sdate
                .SortKey = sdate.ToString("yyyyMMddHHmmss")
                .DisplayDate = sdate.ToString("MM/dd(ddd)")
                .DisplayTime = sdate.ToString("HH:mm")
                .CustomerName = CStr(ma("CUSTOMER_NAME", ""))
                .DataTypeName = "案件" & If(ma("DETAIL_STATUS", 0) = 1, vbCrLf & "(完了)", "")
                .Capture = CStr(ma("NEGOTIATE_TYPE_NAME"))

                .Detail = CStr(ma("TP_TITLE", "") & vbCrLf & ma("TPD_TITLE", "") & vbCrLf & detail)

            End With

            Me.reports.Add(rd)
        End While

    End Sub

    Private Sub setProject2(ByVal ma As Dsr.DB.MDBAssist)

        While ma.Read()

            Dim sdate As Date = CDate(ma("LIMIT_DATE", Date.MaxValue))
            Dim detail As String = CStr(ma("DETAIL", ""))

            Dim rd As New ProjectReportData()

            With rd
                .DataType = DataTypes.Project
                .CustomerId = CType(ma("CUSTOMER_ID", -1), Integer)
                .ProjectId = CType(ma("PROJECT_ID", -1), Integer)
                .DetailId = CType(ma("DETAIL_ID", -1), Integer)

                .SDate = sdate
                .SortKey = sdate.ToString("yyyyMMddHHmmss")
                .DisplayDate = sdate.ToString("MM/dd(ddd)")
                .DisplayTime = sdate.ToString("HH:mm")
                .CustomerName = CStr(ma("CUSTOMER_NAME", ""))
                .DataTypeName = "案件" & If(ma("DETAIL_STATUS", 0) = 1, vbCrLf & "(完了)", "")
                .Capture = CStr(ma("NEGOTIATE_TYPE_NAME"))

                .Detail = CStr(ma("TP_TITLE", "") & vbCrLf & ma("TPD_TITLE", "") & vbCrLf & detail)

            End With

            Me.reports.Add(rd)
        End While

    End Sub

    Private Sub setMitsumori1(ByVal ma1 As Dsr.DB.MDBAssist, ByVal ma2 As Dsr.DB.MDBAssist)

        While ma1.Read()

            Dim sdate As Date = CDate(ma1("MITSUMORI_DATE", Date.MaxValue))
            Dim mitsumori_id As Integer = CType(ma1("MITSUMORI_ID", -1), Integer)
            Dim product_names() As String = DataBase.Data.GetProductNames(ma2, "T_MITSUMORI_DETAIL", mitsumori_id)

            Dim value_amount As String = String.Format("売上金額：{0:#,0円}", CDec(ma1("TOTAL", 0)))

            Dim rd As New EstimateReportData()

            With rd
                .DataType = DataTypes.Mitsumori
                .CustomerId = CType(ma1("CUSTOMER_ID", -1), Integer)
                .EstimateId = mitsumori_id

                .SDate = sdate
                .SortKey = sdate.ToString("yyyyMMddHHmmss")
                .DisplayDate = sdate.ToString("MM/dd(ddd)")
                .DisplayTime = sdate.ToString("HH:mm")
                .CustomerName = CStr(ma1("MC_CUSTOMER_NAME", ma1("CUSTOMER_NAME", "")))
                .DataTypeName = "見積記録"
                .Capture = ""

                .Detail = value_amount & vbCrLf & String.Join(", ", product_names)

            End With

            Me.reports.Add(rd)
        End While

    End Sub

    ''' <summary>
    ''' A placeholder for a day with no data. Its key is the date at midnight, so it sorts as that
    ''' day's first row, and its empty Detail hides it whenever a keyword is set.
    ''' </summary>
    Private Sub setEmpty1(ByVal dt As Date)

        Dim rd As New BaseReportData

        rd.DataType = DataTypes.None
        rd.CustomerId = -1
        rd.SDate = dt
        rd.SortKey = dt.ToString("yyyyMMddHHmmss")
        rd.DisplayDate = dt.ToString("MM/dd(ddd)")

        Me.reports.Add(rd)

    End Sub

#End Region

    ''' <summary>
    ''' Data for one row of the list. SortKey sets the order, SDate the calendar day, and the
    ''' display fields feed the grid columns, the CSV export and the print report. DisplayDetail and
    ''' ToolTipText are built once and then cached.
    ''' </summary>
    Public Class BaseReportData

        Public Property DataType As DataTypes = DataTypes.None
        Public Property CustomerId As Integer = -1
        Public Property SortKey As String = ""
        Public Property SDate As Date

        ''' <summary>
        ''' The value returned is always worked out from SDate, as month/day and weekday, with the
        ''' two-digit year added only on January 1. The value passed to Set is stored in
        ''' _DisplayDate.
        ''' </summary>
        Public Property DisplayDate As String
            Get
                If Me.SDate.Month = 1 Then
                    If Me.SDate.Day = 1 Then
                        Return Me.SDate.ToString("yy/M/d(ddd)")
                    End If
                End If
                Return Me.SDate.ToString("M/d(ddd)")
            End Get
            Set(value As String)
                Me._DisplayDate = value
            End Set
        End Property
        Private _DisplayDate As String = ""

        Public Property DisplayTime As String = ""
        Public Property CustomerName As String = ""
        Public Property DataTypeName As String = ""
        Public Property Capture As String = ""
        Public Property Detail As String = ""

        ''' <summary>
        ''' Built on the first read from Detail, then cached. The all argument only matters on that
        ''' first read: all = True keeps every line, while False keeps at most three.
        ''' </summary>
        Public ReadOnly Property DisplayDetail(Optional all As Boolean = False) As String
            Get
                If Me._DisplayDetail = "" Then
                    Me.makeDisplayDetail(all)
                End If
                Return Me._DisplayDetail
            End Get
        End Property
        Private _DisplayDetail As String = ""

        ''' <summary>
        ''' With all = True it returns an empty string. Otherwise it returns Detail wrapped to at
        ''' most 30 lines, built on the first call and then cached.
        ''' </summary>
        Public ReadOnly Property ToolTipText(Optional all As Boolean = False) As String
            Get
                If all Then
                    Return ""
                Else
                    If Me._ToolTipText = "" Then
                        Me.makeToolTipText()
                    End If
                    Return Me._ToolTipText
                End If
            End Get
        End Property
        Private _ToolTipText As String = ""

        ''' <summary>詳細データの表示しない状態の表示用の内容を取り出す時に呼び出す</summary>
        Private Sub makeDisplayDetail(all As Boolean)

            ' Wraps at 78 with at most three lines when all is False. A height of 0 means no line
            ' limit.
            Dim width As Integer = 78
            Dim height As Integer = 3

            If all Then
                height = 0
            End If

            Me._DisplayDetail = Me.formatString(Me.Detail, width, height)

        End Sub

        ''' <summary>ツールチップの内容が未生成の場合、生成します</summary>
        Private Sub makeToolTipText()

            Dim width As Integer = 78
            Dim height As Integer = 30

            Me._ToolTipText = Me.formatString(Me.Detail, width, height)

        End Sub

        ''' <summary>
        ''' Splits Detail into lines and drops blank lines after trimming. Each long line is cut
        ''' into pieces of width, measured with ByteCount and SubStringByte. Once height lines have
        ''' been collected, the extra lines are removed and the loop stops. A height of 0 keeps
        ''' everything. The lines are joined with CRLF.
        ''' </summary>
        Private Function formatString(ByVal text As String, ByVal width As Integer, ByVal height As Integer) As String

            Dim retLines As New List(Of String)
            ' CChar takes only the first character of vbCrLf, so the split is on CR. Any LF left
            ' behind is removed from each piece below, so CRLF, CR-only and LF-only text all end
            ' up as lines.
            Dim words() As String = Me.Detail.Split(CChar(vbCrLf))
            Dim cut As String

            For Each word As String In words

                word = word.Replace(vbLf, String.Empty).Trim()
                If word = String.Empty Then
                    Continue For
                End If

                ' The loop runs while the remaining text is at least width long. A piece exactly
                ' width long is therefore added inside the loop, leaving an empty remainder that
                ' is not added again.
                While width <= word.ByteCount

                    cut = word.SubStringByte(0, width)
                    retLines.Add(cut)
                    word = word.Substring(cut.Length)

                End While

                If word <> String.Empty Then
                    retLines.Add(word)
                End If

                ' Example with height 3: if a 40-unit-wide line becomes five pieces, pieces four
                ' and five are removed and no further lines are read.
                If 0 < height AndAlso height <= retLines.Count Then
                    While height < retLines.Count
                        retLines.RemoveAt(height)
                    End While

                    Exit For
                End If

            Next

            text = String.Join(vbCrLf, retLines.ToArray())
            Return text

        End Function


        ''' <summary>
        ''' The six CSV fields, in column order. The date here is written out in full with year and
        ''' weekday, and Detail is the raw text, not the wrapped display form.
        ''' </summary>
        Public Function ConvertToCells() As String()

            Return New String() {
                Me.SDate.ToString("yyyy年MM月dd日(ddd)"),
                Me.DisplayTime,
                Me.CustomerName,
                Me.DataTypeName,
                Me.Capture,
                Me.Detail
            }

        End Function

    End Class

    ''' <summary>
    ''' Contact row. ContactId is used by setContact3's same-day check and, together with BodyId,
    ''' opens the contact editor. Deadline and finish rows use BodyId -1.
    ''' </summary>
    Public Class ContactReportData
        Inherits BaseReportData

        Public Property ContactId As Integer = -1
        Public Property BodyId As Integer = -1

    End Class

    Public Class ScheduleReportData
        Inherits BaseReportData

        Public Property ScheduleId As Integer = -1
    End Class

    ''' <summary>
    ''' Event row. SDate is where the row is placed in the list (the finish time for finished
    ''' events), while EventDate is the event's own date passed to the editor.
    ''' </summary>
    Public Class EventReportData
        Inherits BaseReportData

        Public Property EventId As Integer = -1
        Public Property EventDate As Date

    End Class

    Public Class SalesReportData
        Inherits BaseReportData

        Public Property SalesId As Integer = -1

    End Class

    Public Class DailyReportData
        Inherits BaseReportData

        Public Property ReportId As Integer = -1

    End Class

    Public Class CommentReportData
        Inherits BaseReportData

        Public Property CommentId As Integer = -1

    End Class

    Public Class ProjectReportData
        Inherits BaseReportData

        Public Property ProjectId As Integer = -1
        Public Property DetailId As Integer = -1

    End Class

    Public Class EstimateReportData
        Inherits BaseReportData

        Public Property EstimateId As Integer = -1

    End Class

End Class
