Imports System.Reflection
Imports Dsr.DB

''' <summary>A database with customer 1, notices entered through FormEditEvent, and what they wrote.</summary>
Public MustInherit Class NoticeTestBase

    ''' <summary>
    ''' Each test gets a new "notices" database holding customer 1. User.Current is reset to a new
    ''' User, which NavigationTests treats as the admin.
    ''' </summary>
    Protected Sub New()
        TestDataBase.Create("notices")
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 1, "CUSTOMER_CODE", "1", "CUSTOMER_NAME", "山田商店")
        User.Current = New User()
    End Sub

    ''' <summary>
    ''' Fills an open FormEditEvent: title, rule, start, interval, month end, end date and the listed
    ''' days ("date=memo|date=memo"); an empty start or end leaves that field as it is.
    ''' </summary>
    Protected Shared Sub Fill(ByVal f As Form, ByVal title As String, ByVal mode As RepeatMode,
                              Optional ByVal start As String = "", Optional ByVal interval As Integer = 1,
                              Optional ByVal lastDay As Boolean = False, Optional ByVal finish As String = "",
                              Optional ByVal days As String = "")
        FormRunner.Field(Of TextBox)(f, "txtTitle").Text = title
        Dim cmb As ComboBox = FormRunner.Field(Of ComboBox)(f, "cmbRepeatMode")
        ' Picks the combo item whose Id equals the mode's integer value. First throws if the form
        ' does not list that mode.
        cmb.SelectedItem = cmb.Items.Cast(Of ComboItem).First(Function(i) CInt(i.Id) = CInt(mode))
        If start <> "" Then FormRunner.Field(Of TextBox)(f, "dttSDate").Text = start
        FormRunner.Field(Of NumericUpDown)(f, "nudRepeatInterval").Value = interval
        FormRunner.Field(Of CheckBox)(f, "chkLastDay").Checked = lastDay
        If finish <> "" Then FormRunner.Field(Of TextBox)(f, "dttRepeatEndDate").Text = finish
        Dim dgv As DataGridView = FormRunner.Field(Of DataGridView)(f, "dgvIrregular")
        ' Days are separated by "|" with empty parts skipped, and each part adds a grid row of
        ' date and memo. For example, "2/29=閏日" becomes ("2/29", "閏日"), and a part without "="
        ' gets an empty memo.
        For Each d As String In days.Split("|"c).Where(Function(s) s <> "")
            dgv.Rows.Add(d.Split("="c)(0), If(d.Contains("="), d.Split("="c)(1), ""))
        Next
    End Sub

    ''' <summary>Saves a notice for customer 1 through FormEditEvent, opened as ucCustomerEvent's 新規 opens it; the messages it showed.</summary>
    Protected Shared Function SaveNotice(ByVal enter As Action(Of Form)) As List(Of String)
        ' OK answers any message box, and the messages collected are returned, so an accepted save
        ' returns an empty list.
        Dim runner As New FormRunner(DialogResult.OK)
        runner.Run(New FormEditEvent(EditMode.Insert, -1, 1, True),
                   Sub() enter(FormRunner.Open(Of FormEditEvent)()),
                   Sub() FormRunner.Click(FormRunner.Open(Of FormEditEvent)(), "tsbSave"))
        Return runner.Messages
    End Function

    ''' <summary>The occurrences of a notice: "yyyy/MM/dd", "=memo" when it has one, "+" when done; joined by ",".</summary>
    Protected Shared Function Occurrences(ByVal eventId As Long) As String
        Dim list As New List(Of String)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' Rows are ordered by SDATE, so the string lists the occurrences in date order
            ' whatever order they were written in.
            ma.ExecuteReader("SELECT * FROM T_EVENT_DATA WHERE EVENT_ID = @wh_ID ORDER BY SDATE", New Dictionary(Of String, Object) From {{"@wh_ID", eventId}})
            While ma.Read()
                Dim memo As String = CStr(ma("IRREGULAR_MEMO", ""))
                ' The memo is read as "" when missing, and STATUS defaults to 0. For example, a
                ' done occurrence without a memo gives "2024/03/11+".
                list.Add(CDate(ma("SDATE")).ToString("yyyy/MM/dd") & If(memo = "", "", "=" & memo) & If(CInt(ma("STATUS", 0)) = 1, "+", ""))
            End While
        End Using
        Return String.Join(",", list)
    End Function

    ''' <summary>
    ''' A step that does nothing: a click posted in one step may close a dialog while the next tick is
    ''' already due, and the list reloads only after that dialog's ShowDialog has returned.
    ''' </summary>
    Protected Shared ReadOnly Settle As Action = Sub() Application.DoEvents()

    ''' <summary>A column of a grid by its name, the new row left out.</summary>
    Protected Shared Function Cells(ByVal f As Object, ByVal grid As String, ByVal column As String) As List(Of String)
        Dim dgv As DataGridView = FormRunner.Field(Of DataGridView)(f, grid)
        ' Looks the column up by its name, so the helper does not depend on the grid's column
        ' order.
        Return FormRunner.Column(dgv, dgv.Columns(column).Index)
    End Function

End Class

''' <summary>The notice jobs (お知らせ): the list, the notice settings and their occurrences.</summary>
Public Class NoticeTests
    Inherits NoticeTestBase

    <Fact>
    Public Sub MainWindow_NoticeButton_OpensTheNoticeList()
        Dim opened As String = ""
        ' No answers the main window's offer of the user master.
        Call New FormRunner(DialogResult.No).Run(New FormMain(),
            Sub() FormRunner.Click(FormRunner.Open(Of FormMain)(), "tsbEvent"),
            Sub() opened = String.Join(",", Application.OpenForms.OfType(Of FormEvent).Select(Function(f) f.Text)))
        Assert.Equal("お知らせ一覧", opened)
    End Sub

    <Fact>
    Public Sub NoticeList_AddsANoticeForTheCustomer_AndListsItAndItsOccurrences()
        Dim settings As New List(Of String)
        Dim occurrences As New List(Of String)
        Call New FormRunner().Run(New FormEvent With {.TargetCustomerId = 1},
            Sub() FormRunner.Click(FormRunner.Open(Of FormEvent)(), "tsbInsert"),
            Sub() Fill(FormRunner.Open(Of FormEditEvent)(), "定期点検", RepeatMode.EveryMonth, "2024/01/31", finish:="2024/04/30"),
            Sub() FormRunner.Click(FormRunner.Open(Of FormEditEvent)(), "tsbSave"),
            Settle,
            Sub()
                Dim list As FormEvent = FormRunner.Open(Of FormEvent)()
                ' Collects title, start date and rule for the single setting row, in that order.
                settings.AddRange({"colEvent1Title", "colEvent1SDate", "colEvent1Repeat"}.SelectMany(Function(c) Cells(list, "dgvEvent1", c)))
                ' The second tab lists occurrences from the date typed in dttSDateS, so the search
                ' starts at 2024/01/01 in order to include all four.
                FormRunner.Field(Of TabControl)(list, "tc").SelectedIndex = 1
                FormRunner.Field(Of TextBox)(list, "dttSDateS").Text = "2024/01/01"
                FormRunner.Field(Of Button)(list, "btnSearch").PerformClick()
                occurrences.AddRange(Cells(list, "dgvEvent2", "colEvent2SDate").Select(Function(d) CDate(d).ToString("MM/dd")))
            End Sub)
        ' The start date is shown in the 年月日 format, and the rule appears as 毎月.
        Assert.Equal({"定期点検", "2024年01月31日", "毎月"}, settings)
        Assert.Equal({"01/31", "02/29", "03/31", "04/30"}, occurrences)
    End Sub

    <Fact>
    Public Sub NoticeList_ChangesANotice_KeepingTicks_ThenDeletesItWithItsOccurrences()
        ' The weekly rule from 03/04 to 03/25 gives four occurrences: 03/04, 03/11, 03/18 and
        ' 03/25.
        SaveNotice(Sub(f) Fill(f, "巡回", RepeatMode.EveryWeek, "2024/03/04", finish:="2024/03/25"))
        ' Marks 03/11 done directly, so the test can check that the change keeps that tick.
        Utility.Update.SetEventStatus(1, #3/11/2024#, True)
        Dim changed As String = ""
        Dim repeat As New List(Of String)
        Dim left As New List(Of String)
        Dim runner As New FormRunner(DialogResult.Yes)
        runner.Run(New FormEvent With {.TargetCustomerId = 1},
            Sub() FormRunner.Click(FormRunner.Open(Of FormEvent)(), "tsbUpdate"),
            Sub() Fill(FormRunner.Open(Of FormEditEvent)(), "巡回", RepeatMode.ConstantWeek, "2024/03/04", 1, finish:="2024/03/18"),
            Sub() FormRunner.Click(FormRunner.Open(Of FormEditEvent)(), "tsbSave"),
            Settle,
            Sub()
                changed = Occurrences(1)
                repeat = Cells(FormRunner.Open(Of FormEvent)(), "dgvEvent1", "colEvent1Repeat")
                ' Delete from the list opens FormEditEvent, and its own delete button asks the
                ' single question that Yes confirms.
                FormRunner.Click(FormRunner.Open(Of FormEvent)(), "tsbDelete")
            End Sub,
            Sub() FormRunner.Click(FormRunner.Open(Of FormEditEvent)(), "tsbDelete"),
            Settle,
            Sub() left = Cells(FormRunner.Open(Of FormEvent)(), "dgvEvent1", "colEvent1Title"))
        Assert.Equal("2024/03/04,2024/03/11+,2024/03/18", changed)
        Assert.Equal({"1週間毎"}, repeat)
        Assert.Equal({"現在表示中のデータを削除します。" & vbLf & "よろしいですか？"}, runner.Messages)
        Assert.Equal(0, TestDataBase.Count("T_EVENT"))
        Assert.Empty(left)
        ' Deleting the notice also removes its occurrences from T_EVENT_DATA.
        Assert.Equal(0, TestDataBase.Count("T_EVENT_DATA"))
    End Sub

    <Fact>
    Public Sub NoticeList_TickMarksAnOccurrenceDone_AndUntickUndoesIt()
        SaveNotice(Sub(f) Fill(f, "請求", RepeatMode.None, "2024/05/10"))
        Dim states As New List(Of String)
        Dim tick As Action =
            Sub()
                ' The grid is fetched from the open list on each call, so both ticks act on its
                ' current row 0.
                Dim dgv As DataGridView = FormRunner.Field(Of DataGridView)(FormRunner.Open(Of FormEvent)(), "dgvEvent2")
                dgv.CurrentCell = dgv.Rows(0).Cells("colEvent2Status")
                ' Enters edit mode, sets the check box's editing value to the opposite of its
                ' stored value, and then calls the protected OnCellContentClick through
                ' reflection, as a mouse click would.
                dgv.BeginEdit(False)
                Dim cell As DataGridViewCheckBoxCell = DirectCast(dgv.CurrentCell, DataGridViewCheckBoxCell)
                cell.EditingCellFormattedValue = Not CBool(cell.Value)
                GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
                    .Invoke(dgv, {New DataGridViewCellEventArgs(cell.ColumnIndex, 0)})
                dgv.EndEdit()
                ' Records the stored occurrence and whether the finish-date cell has a value.
                ' Ticking gives "+" with a finish date, and unticking clears both.
                states.Add(Occurrences(1) & " " & CStr(Not IsNothing(dgv.Rows(0).Cells("colEvent2FinishDate").Value)))
            End Sub
        Call New FormRunner().Run(New FormEvent(), tick, tick)
        Assert.Equal({"2024/05/10+ True", "2024/05/10 False"}, states)
    End Sub

    <Fact>
    Public Sub CustomerForm_NoticeTab_AddsANotice_TicksAndUnticksAnOccurrence()
        Dim states As New List(Of String)
        ' Finds the tab's user control by name anywhere in the customer form and takes the first
        ' match.
        Dim tab As Func(Of Control) = Function() FormRunner.Open(Of FormEditCustomer)().Controls.Find("ucCustomerEvent", True)(0)
        Dim tick As Action =
            Sub()
                Dim dgv As DataGridView = FormRunner.Field(Of DataGridView)(tab(), "dgvEvent2")
                dgv.CurrentCell = dgv.Rows(0).Cells("colEvent2Status")
                ' The row is also selected, besides being made current.
                dgv.Rows(0).Selected = True
                dgv.BeginEdit(False)
                Dim cell As DataGridViewCheckBoxCell = DirectCast(dgv.CurrentCell, DataGridViewCheckBoxCell)
                cell.EditingCellFormattedValue = Not CBool(cell.Value)
                GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
                    .Invoke(dgv, {New DataGridViewCellEventArgs(cell.ColumnIndex, 0)})
                states.Add(Occurrences(1))
            End Sub
        Call New FormRunner().Run(New FormEditCustomer(EditMode.Update, 1) With {.SelectedTabIndex = CustomerTabIndex.Event},
            Sub() FormRunner.Click(FormRunner.Open(Of FormEditCustomer)(), "tsbDataInsert"),
            Sub() Fill(FormRunner.Open(Of FormEditEvent)(), "年次点検", RepeatMode.EveryYear, "2024/02/29", finish:="2026/03/01"),
            Sub() FormRunner.Click(FormRunner.Open(Of FormEditEvent)(), "tsbSave"),
            Settle,
            Sub() states.AddRange(Cells(tab(), "dgvEvent1", "colEvent1Repeat")),
            tick,
            Sub() FormRunner.Field(Of CheckBox)(tab(), "chkShowAll").Checked = True,
            tick)
        Assert.Equal({"毎年", "2024/02/29+,2025/02/28,2026/02/28", "2024/02/29,2025/02/28,2026/02/28"}, states)
    End Sub

    <Fact>
    Public Sub Occurrence_SavesDoneWithTimeAndMemo_AfterRefusingAFinishDateOrHourThatIsNone_AndUndoneClearsIt()
        SaveNotice(Sub(f) Fill(f, "点検", RepeatMode.None, "2024/06/03"))
        Dim afterRefusal As String = ""
        Dim runner As New FormRunner()
        ' FormEditEvent2 is opened on notice 1 and its 2024/06/03 occurrence.
        Dim result As DialogResult = runner.Run(New FormEditEvent2(1, #6/3/2024#),
            Sub()
                Dim f As FormEditEvent2 = FormRunner.Open(Of FormEditEvent2)()
                FormRunner.Field(Of RadioButton)(f, "rdoStatus1").Checked = True
                ' 2024/13/45 is not a valid date, so the save is refused with "完了日時が不正な値です。".
                FormRunner.Field(Of TextBox)(f, "dttFinishDate").Text = "2024/13/45"
                FormRunner.Click(f, "tsbSave")
            End Sub,
            Sub()
                Dim f As FormEditEvent2 = FormRunner.Open(Of FormEditEvent2)()
                FormRunner.Field(Of TextBox)(f, "dttFinishDate").Text = "2024/06/04"
                ' A valid date with an empty hour is refused with the same message, so both
                ' refusals read alike.
                FormRunner.Field(Of ComboBox)(f, "cmbFinishHour").Text = ""
                FormRunner.Click(f, "tsbSave")
            End Sub,
            Sub()
                Dim f As FormEditEvent2 = FormRunner.Open(Of FormEditEvent2)()
                ' After both refusals the occurrence is still undone and has no memo.
                afterRefusal = Occurrences(1)
                FormRunner.Field(Of ComboBox)(f, "cmbFinishHour").Text = "9"
                FormRunner.Field(Of ComboBox)(f, "cmbFinishMinute").Text = "5"
                FormRunner.Field(Of TextBox)(f, "txtMemo").Text = "電話済"
                ' Hour 9 and minute 5 are stored as 09:05 on the finish date, together with the
                ' memo.
                FormRunner.Click(f, "tsbSave")
            End Sub)
        Assert.Equal({"完了日時が不正な値です。", "完了日時が不正な値です。"}, runner.Messages)
        Assert.Equal("2024/06/03", afterRefusal)
        Assert.Equal(DialogResult.OK, result)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader("SELECT * FROM T_EVENT_DATA")
            ma.Read()
            Assert.Equal({"1", "2024/06/04 09:05", "電話済"}, {CStr(ma("STATUS")), CDate(ma("FINISH_DATE")).ToString("yyyy/MM/dd HH:mm"), CStr(ma("MEMO1"))})
        End Using

        ' Set back to 未, it keeps no finish date or reporter.
        Call New FormRunner().Run(New FormEditEvent2(1, #6/3/2024#),
            Sub()
                Dim f As FormEditEvent2 = FormRunner.Open(Of FormEditEvent2)()
                ' Setting the status back to 0 clears FINISH_DATE and WRITER_ID, which read back
                ' as the "" defaults.
                FormRunner.Field(Of RadioButton)(f, "rdoStatus0").Checked = True
                FormRunner.Click(f, "tsbSave")
            End Sub)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader("SELECT * FROM T_EVENT_DATA")
            ma.Read()
            Assert.Equal({"0", "", ""}, {CStr(ma("STATUS")), CStr(ma("FINISH_DATE", "")), CStr(ma("WRITER_ID", ""))})
        End Using
    End Sub

End Class

''' <summary>The dates each repeat rule gives, and the entries FormEditEvent refuses, through its own save.</summary>
Public Class NoticeRuleTests
    Inherits NoticeTestBase

    ''' <summary>
    ''' lastDay moves each date to its month's end: 2023/01/15 gives 01/31. Every third month from
    ''' 2024/11/05 gives 11/30, 02/28, 05/31 and 08/31. Listed days such as 2/29 fall back to 02/28
    ''' in years without that day, and irregular days given out of order or without padding are
    ''' stored sorted.
    ''' </summary>
    <Theory>
    <InlineData(RepeatMode.None, "2024/02/29", 1, False, "", "", "2024/02/29")>
    <InlineData(RepeatMode.EveryDay, "2024/02/27", 1, False, "2024/03/01", "", "2024/02/27,2024/02/28,2024/02/29,2024/03/01")>
    <InlineData(RepeatMode.EveryWeek, "2023/02/21", 1, False, "2023/03/07", "", "2023/02/21,2023/02/28,2023/03/07")>
    <InlineData(RepeatMode.ConstantWeek, "2024/01/01", 2, False, "2024/02/12", "", "2024/01/01,2024/01/15,2024/01/29,2024/02/12")>
    <InlineData(RepeatMode.EveryMonth, "2023/12/31", 1, False, "2024/04/30", "", "2023/12/31,2024/01/31,2024/02/29,2024/03/31,2024/04/30")>
    <InlineData(RepeatMode.EveryMonth, "2023/01/15", 1, True, "2023/03/31", "", "2023/01/31,2023/02/28,2023/03/31")>
    <InlineData(RepeatMode.ConstantMonth, "2024/11/05", 3, True, "2025/08/31", "", "2024/11/30,2025/02/28,2025/05/31,2025/08/31")>
    <InlineData(RepeatMode.EveryYear, "2024/02/29", 1, False, "2028/12/31", "", "2024/02/29,2025/02/28,2026/02/28,2027/02/28,2028/02/29")>
    <InlineData(RepeatMode.ConstantYear, "2023/02/01", 1, True, "2025/02/28", "", "2023/02/28,2024/02/29,2025/02/28")>
    <InlineData(RepeatMode.SelectMonth, "2023/06/01", 1, False, "2025/03/01", "2/29=閏日|12/31=締め", "2023/12/31=締め,2024/02/29=閏日,2024/12/31=締め,2025/02/28=閏日")>
    <InlineData(RepeatMode.Irregular, "", 1, False, "", "2024/3/5=二回目|2024/01/10=初回", "2024/01/10=初回,2024/03/05=二回目")>
    Public Sub Rules_GiveTheirDates(ByVal mode As RepeatMode, ByVal start As String, ByVal interval As Integer,
                                    ByVal lastDay As Boolean, ByVal finish As String, ByVal days As String, ByVal expected As String)
        ' An accepted save shows no message, and notice 1 is the first notice of the new database.
        Assert.Empty(SaveNotice(Sub(f) Fill(f, "規則", mode, start, interval, lastDay, finish, days)))
        Assert.Equal(expected, Occurrences(1))
    End Sub

    ''' <summary>
    ''' The rows cover an end date before the start date, a listed day that is no date (quoted back
    ''' in parentheses), and an irregular rule without any day.
    ''' </summary>
    <Theory>
    <InlineData(RepeatMode.EveryWeek, "2024/05/01", "2024/04/30", "", "終了日付が不正な値です。")>
    <InlineData(RepeatMode.SelectMonth, "2024/05/01", "2025/04/30", "13/40", "指定日が不正な値です。（13/40）")>
    <InlineData(RepeatMode.Irregular, "", "", "", "お知らせの日付がありません。")>
    Public Sub Entries_WithoutValidDates_AreRefused(ByVal mode As RepeatMode, ByVal start As String, ByVal finish As String,
                                                    ByVal days As String, ByVal expected As String)
        ' Assert.Single requires exactly one message, and the expected text only has to begin it.
        Assert.StartsWith(expected, Assert.Single(SaveNotice(Sub(f) Fill(f, "規則", mode, start, finish:=finish, days:=days))))
        ' A refused entry writes no notice at all.
        Assert.Equal(0, TestDataBase.Count("T_EVENT"))
    End Sub

End Class
