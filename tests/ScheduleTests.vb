Imports Dsr.DB
Imports TelreLin
Imports TelreLin.Tests.FormRunner
Imports TelreLin.Tests.StepRunner

''' <summary>
''' The schedule list (FormSchedule) with its editor (FormEditSchedule): adding, editing and deleting a
''' schedule, opening on a given one; and which schedules a user sees there.
''' </summary>
Public Class ScheduleTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a new "schedules" database, and the same two schedule settings are written
    ''' into the shared Ini first, so every test sees the list start from one known state whatever
    ''' ran before it.
    ''' </summary>
    Public Sub New()
        ReportData.Create("schedules")
        Ini.Schedule.StartUpView = 1
        Ini.Schedule.TimeLineStart = 9
    End Sub

    ''' <summary>
    ''' User.Current is shared by all tests, so the user that ReportData.LogIn set is replaced by a
    ''' new User here, and the next test does not start logged in as someone else.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        User.Current = New User()
    End Sub

    ''' <summary>The list's rows: title and status.</summary>
    Private Shared Function Rows(ByVal f As FormSchedule) As List(Of String)
        ' Rows joins column 3 (title) and column 6 (status) of each grid row as "title:status",
        ' for example "テスト商事訪問:未". Every list assert compares these strings, so moving either
        ' column changes all of them.
        Return Field(Of DataGridView)(f, "dgv").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value) & ":" & CStr(r.Cells(6).Value)).ToList()
    End Function

    ''' <summary>
    ''' Value opens its own read-only MDBAssist for each query and disposes it, so it sees only what
    ''' the forms have already committed.
    ''' </summary>
    Private Shared Function Value(ByVal sql As String) As Object
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Return ma.ExecuteScalar(sql, Nothing, Nothing)
        End Using
    End Function

    <Fact>
    Public Sub AddEditAndDelete_ThroughTheEditor()
        ReportData.LogIn(1)
        Dim added, edited, deleted As List(Of String)
        ' The one answer, Yes, goes to every message box of the run because StepRunner repeats its
        ' last answer, so any confirmation raised on the way is accepted.
        Call New StepRunner(DialogResult.Yes).Run(New FormSchedule(),
            [On](Of FormSchedule)(Sub(f) Click(f, "tsbInsert")),
            [On](Of FormEditSchedule)(Sub(edit)
                                          Field(Of TextBox)(edit, "txtTitle").Text = "テスト商事訪問"
                                          Field(Of ComboBox)(edit, "cmbStartMinute").Text = "30"
                                          Field(Of ComboBox)(edit, "cmbEndHour").Text = "11"
                                          Field(Of CheckBox)(edit, "chkShare").Checked = True
                                          Click(edit, "btnClearCustomer")
                                          Click(edit, "tsbSave")
                                      End Sub),
            [On](Of FormSchedule)(Sub(f)
                                      ' The ready check (Count > 0) holds this step back until the
                                      ' list has reloaded after the editor closed. Without it,
                                      ' added could be read before the new row appears.
                                      added = Rows(f)
                                      Click(f, "tsbUpdate")
                                  End Sub, Function(f) Rows(f).Count > 0),
            [On](Of FormEditSchedule)(Sub(edit)
                                          Field(Of TextBox)(edit, "txtTitle").Text = "テスト商事再訪問"
                                          Field(Of RadioButton)(edit, "rdoStatus1").Checked = True
                                          Click(edit, "tsbSave")
                                      End Sub),
            [On](Of FormSchedule)(Sub(f)
                                      edited = Rows(f)
                                      ' The list's delete opens the editor, and the editor's own
                                      ' delete, in the next step, removes the schedule.
                                      Click(f, "tsbDelete")
                                  End Sub, Function(f) Rows(f).Any(Function(r) r.Contains("再訪問"))),
            [On](Of FormEditSchedule)(Sub(edit) Click(edit, "tsbDelete")),
            [On](Of FormSchedule)(Sub(f) deleted = Rows(f), Function(f) Rows(f).Count = 0))

        ' The status reads 未 after the insert and 済 once rdoStatus1 was chosen in the edit.
        Assert.Equal({"テスト商事訪問:未"}, added.ToArray())
        Assert.Equal({"テスト商事再訪問:済"}, edited.ToArray())
        Assert.Empty(deleted)
        ' An empty T_SCHEDULE shows that delete removes the row and does not just hide it from the
        ' list.
        Assert.Equal(0, TestDataBase.Count("T_SCHEDULE"))
    End Sub

    ''' <summary>The admin sees the shared schedules: what the admin saves is shared, and listed.</summary>
    <Fact>
    Public Sub Admin_SavesASharedSchedule_ThatTheListShows()
        ' A new User is the admin: the login tests see its Id as User.ADMIN_USER_ID. The step
        ' below sets no sharing, so the SHARE_TYPE of 1 checked at the end comes from saving as
        ' the admin.
        User.Current = New User()
        Dim added As List(Of String)
        Call New StepRunner(DialogResult.Yes).Run(New FormSchedule(),
            [On](Of FormSchedule)(Sub(f) Click(f, "tsbInsert")),
            [On](Of FormEditSchedule)(Sub(edit)
                                          Field(Of TextBox)(edit, "txtTitle").Text = "全体会議"
                                          Click(edit, "tsbSave")
                                      End Sub),
            [On](Of FormSchedule)(Sub(f) added = Rows(f), Function(f) Rows(f).Count > 0))
        Assert.Equal({"全体会議:未"}, added.ToArray())
        ' The query has no WHERE clause. It reads the only schedule, because this test's database
        ' holds just the one it saved.
        Assert.Equal(1L, CLng(Value("SELECT SHARE_TYPE FROM T_SCHEDULE")))
    End Sub

    ''' <summary>What the editor writes, as the panel, the report and the summary read it.</summary>
    <Fact>
    Public Sub Editor_WritesStartAndEndAsDigits_TheStaffAsAnIdList_AndTheSharing()
        ReportData.LogIn(1)
        Call New StepRunner().Run(New FormEditSchedule(EditMode.Insert, New Date(2024, 1, 17), -1, 1),
            [On](Of FormEditSchedule)(Sub(edit)
                                          Field(Of TextBox)(edit, "txtTitle").Text = "展示会"
                                          ' The staff are stored in TANTOU_ID as bracketed ids.
                                          ' With user 1 logged in and item 1 checked, the expected
                                          ' value is "<1><2>".
                                          Field(Of CheckedListBox)(edit, "clbTantou").SetItemChecked(1, True)
                                          ' All day plus an end date of 2024/01/18 is expected to
                                          ' store START_DATE 202401170000 and END_DATE
                                          ' 202401180000: yyyyMMddHHmm digits with the time at
                                          ' zero.
                                          Field(Of CheckBox)(edit, "chkAllDay").Checked = True
                                          Field(Of TextBox)(edit, "dttEndDate").Text = "2024/01/18"
                                          Click(edit, "tsbSave")
                                      End Sub))
        ' Each column is read by its own query and the results are joined with commas in the
        ' listed order. The expected string follows that order and ends with SHARE_TYPE 0 and
        ' STATUS 0.
        Assert.Equal("1,テスト商事,展示会,202401170000,202401180000,1,<1><2>,0,0",
                     String.Join(",", {"CUSTOMER_ID", "CUSTOMER_NAME", "TITLE", "START_DATE", "END_DATE", "ALL_DAY_SETTING", "TANTOU_ID", "SHARE_TYPE", "STATUS"}.Select(Function(c) Value("SELECT " & c & " FROM T_SCHEDULE"))))
    End Sub

    ''' <summary>The list opens on the week of the given schedule with it selected, and shows a user their own and the shared schedules.</summary>
    <Fact>
    Public Sub List_OpensOnTheGivenSchedule_ShowingOwnAndSharedOnes()
        ' Four schedules for user 1 to see, or not. The first is user 1's own. The second is user
        ' 2's and private, so it is hidden. The third is user 2's but shared, so it is shown. The
        ' fourth is one week later, outside the week shown.
        ReportData.Schedule(1, ReportData.Day.AddHours(9), "<1>", False, "山田の予定")
        ReportData.Schedule(2, ReportData.Day.AddHours(10), "<2>", False, "鈴木の予定")
        ReportData.Schedule(3, ReportData.Day.AddHours(11), "<2>", True, "鈴木の共有予定")
        ReportData.Schedule(4, ReportData.Day.AddDays(7), "<1>", False, "翌週の予定")
        ReportData.LogIn(1)
        Dim listed As List(Of String)
        Dim selected As String = ""
        Dim period As String = ""
        ' Opening on schedule 3 makes the list show that schedule's week and select its row, which
        ' is why selected is read from SelectedRows(0).
        Call New StepRunner().Run(New FormSchedule(3),
            [On](Of FormSchedule)(Sub(f)
                                      listed = Rows(f)
                                      selected = CStr(Field(Of DataGridView)(f, "dgv").SelectedRows(0).Cells(3).Value)
                                      period = Field(Of Label)(f, "lblPeriod").Text
                                  End Sub))
        Assert.Equal({"山田の予定:未", "鈴木の共有予定:未"}, listed.ToArray())
        Assert.Equal("鈴木の共有予定", selected)
        ' The period runs Sunday to Saturday, so for ReportData.Day the week is
        ' 2024/01/14(日)～2024/01/20(土).
        Assert.Equal("2024/01/14(日)～2024/01/20(土)", period)
    End Sub

End Class
