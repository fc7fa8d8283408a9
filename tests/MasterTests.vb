Imports System.Reflection
Imports Dsr.DB
Imports TelreLin
Imports TelreLin.Tests.FormRunner

''' <summary>
''' The master screens of the main window's マスター menu, each through its own code on a new database,
''' and the rules they rest on: the tax in force on a date and its rounding, the holiday lines a download
''' keeps or drops, the checks of the field names and of the negotiation types.
''' </summary>
Public Class MasterTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts from the database
    ''' TestDataBase.Create("masters") leaves. Checks such as an empty M_TAX after a declined save,
    ''' or a single enabled negotiation type, count on that starting state.
    ''' </summary>
    Public Sub New()
        TestDataBase.Create("masters")
    End Sub

    ''' <summary>
    ''' Opens its own read-only MDBAssist for each query, so it reads what the forms have already
    ''' written. defaultValue is handed to ExecuteScalar unchanged as its last argument.
    ''' </summary>
    Private Shared Function Value(ByVal sql As String, Optional ByVal defaultValue As Object = Nothing) As Object
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Return ma.ExecuteScalar(sql, Nothing, defaultValue)
        End Using
    End Function

    ''' <summary>
    ''' Clears the selection first so that only the matched row is chosen, which makes a delete ask
    ''' about "1件". It then makes that row both the current cell's row and the selected row. First
    ''' throws when no cell in the column equals text, which fails the test.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal dgv As DataGridView, ByVal column As Integer, ByVal text As String)
        Dim row As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(column).Value) = text)
        dgv.ClearSelection()
        dgv.CurrentCell = row.Cells(column)
        row.Selected = True
    End Sub

    <Fact>
    Public Sub MainMenu_OpensEachMasterScreen()
        ' Holds "TypeName:Text" for each form in the order the menu items are clicked, so it can
        ' be compared with the ordered expected list.
        Dim opened As New List(Of String)
        Dim main As New FormMain()
        ' The order here has to match the expected list below entry for entry. A menu item added,
        ' removed or moved must be changed in both places.
        Dim items As String() = {"mnuMasterGroup", "mnuMasterJob", "mnuMasterTantou", "mnuMasterOfficialType", "mnuMasterProductGroup",
                                 "mnuMasterNounyuLimit", "mnuMasterNounyuBasyo", "mnuMasterYuukouLimit", "mnuMasterShiharaiJyouken",
                                 "mnuMasterJyuchuKakudo", "mnuMasterBusinessType", "mnuMasterNegotiateType", "mnuMasterProduct",
                                 "mnuMasterTax", "mnuMasterHoliday", "mnuMasterSpecialItems", "mnuMasterContactFolder"}
        ' Each menu item gets three steps: click it, close the newest open form after recording
        ' it, and wait until only the main window is left. The wait ensures the next click's form
        ' is again the last one in OpenForms.
        Dim steps As New List(Of Action)
        For Each item As String In items
            steps.Add(Sub() Click(main, item))
            steps.Add(Sub()
                          ' Takes the last form in OpenForms as the one just opened by the click.
                          ' This holds only because the previous step's wait left nothing else
                          ' open apart from the main window.
                          Dim f As Form = Application.OpenForms.Cast(Of Form).Last()
                          opened.Add(f.GetType().Name & ":" & f.Text)
                          f.Close()
                      End Sub)
            ' Without this wait, a form that is still closing could be picked up by the next
            ' iteration's Last() and recorded under the wrong menu item.
            steps.Add(Until(Function() Application.OpenForms.Count = 1))
        Next
        ' No to the offer of the user master that the main window makes when only the admin can log in.
        Dim runner As New FormRunner(DialogResult.No)
        runner.Run(main, steps.ToArray())

        ' Twelve items open FormMasterCommon, told apart only by their titles. The product, tax,
        ' holiday, special-items and contact-folder items each open a form class of their own.
        Assert.Equal({"FormMasterCommon:グループ１マスター一覧", "FormMasterCommon:グループ２マスター一覧", "FormMasterCommon:担当者マスター一覧",
                      "FormMasterCommon:関係者区分マスター一覧", "FormMasterCommon:商品グループマスター一覧", "FormMasterCommon:納入期限マスター一覧",
                      "FormMasterCommon:納入場所マスター一覧", "FormMasterCommon:有効期限マスター一覧", "FormMasterCommon:支払条件マスター一覧",
                      "FormMasterCommon:受注確度マスター一覧", "FormMasterCommon:事業区分マスター一覧", "FormMasterCommon:商談分類マスター一覧",
                      "FormMasterProduct:商品マスター", "FormMasterTax:消費税設定", "FormMasterHoliday:公休日設定",
                      "FormEditMasterSpecialItems:顧客情報 名称変更", "FormMasterContactFolder:対応履歴－フォルダ管理"}, opened)
    End Sub

    ''' <summary>FormMasterCommon adds a row through FormEditMasterCommon into the table of its type.</summary>
    <Theory>
    <InlineData(MasterType.Group, "M_GROUP", "GROUP")>
    <InlineData(MasterType.Job, "M_JOB", "JOB")>
    <InlineData(MasterType.Tantou, "M_TANTOU", "TANTOU")>
    <InlineData(MasterType.OfficialType, "M_OFFICIAL_TYPE", "OFFICIAL_TYPE")>
    <InlineData(MasterType.ProductGroup, "M_PRODUCT_GROUP", "GROUP")>
    <InlineData(MasterType.NounyuLimit, "M_NOUNYU_LIMIT", "NOUNYU_LIMIT")>
    <InlineData(MasterType.NounyuBasyo, "M_NOUNYU_BASYO", "NOUNYU_BASYO")>
    <InlineData(MasterType.YuukouLimit, "M_YUUKOU_LIMIT", "YUUKOU_LIMIT")>
    <InlineData(MasterType.ShiharaiJyouken, "M_SHIHARAI_JYOUKEN", "SHIHARAI_JYOUKEN")>
    <InlineData(MasterType.JyuchuKakudo, "M_JYUCHU_KAKUDO", "JYUCHU_KAKUDO")>
    <InlineData(MasterType.BusinessType, "M_BUSINESS_TYPE", "BUSINESS_TYPE")>
    <InlineData(MasterType.NegotiateType, "M_NEGOTIATE_TYPE", "NEGOTIATE_TYPE")>
    Public Sub CommonMaster_AddsACodeAndNameToTheTableOfItsType(ByVal type As MasterType, ByVal table As String, ByVal prefix As String)
        ' The type comes from InlineData, and it chooses both the list's title and the table that
        ' the test later queries.
        Dim list As New FormMasterCommon(type)
        Dim names As List(Of String) = Nothing
        Dim runner As New FormRunner()
        runner.Run(list,
            Sub() Click(list, "tsbInsert"),
            Sub()
                Dim f As FormEditMasterCommon = Open(Of FormEditMasterCommon)()
                ' Code "7" is an arbitrary code that a new database does not already hold for any
                ' of these types.
                Field(Of TextBox)(f, "txtCode").Text = "7"
                Field(Of TextBox)(f, "txtName").Text = "テスト"
                Click(f, "tsbSave")
            End Sub,
            Until(Function() Column(Field(Of DataGridView)(list, "dgv"), 2).Contains("テスト")),
            Sub() names = Column(Field(Of DataGridView)(list, "dgv"), 2))

        Assert.Contains("テスト", names)
        ' The query is built from the InlineData table and column prefix. For example,
        ' ProductGroup reads GROUP_NAME from M_PRODUCT_GROUP. ENABLED = 1 shows that the new row
        ' was stored as enabled.
        Assert.Equal("テスト", Value(String.Format("SELECT {0}_NAME FROM {1} WHERE {0}_CODE = '7' AND ENABLED = 1", prefix, table)))
        ' Staff filters keep ids above 0; the admin's −999 is the only staff row of a new database.
        Assert.True(0 < CInt(Value(String.Format("SELECT {0}_ID FROM {1} WHERE {0}_CODE = '7'", prefix, table))))
    End Sub

    ''' <summary>Edit and delete through FormEditMasterCommon; the list stays open while no negotiation type is left.</summary>
    <Fact>
    Public Sub CommonMaster_EditsAndDeletes_AndKeepsOneNegotiationType()
        Dim list As New FormMasterCommon(MasterType.NegotiateType)
        Dim dgv As DataGridView = Field(Of DataGridView)(list, "dgv")
        Dim afterEdit As List(Of String) = Nothing
        Dim afterDelete As Integer = -1
        Dim closedWhileEmpty As Boolean = True
        ' Yes answers every message box: the delete confirmation, and the message the exit button
        ' shows while no negotiation type is left.
        Dim runner As New FormRunner(DialogResult.Yes)
        runner.Run(list,
            Sub()
                ' Row 0 is the single negotiation type of a new database; the one-element list the
                ' edit produces shows it is the only row. Its id is 1, as the final query expects.
                dgv.Rows(0).Selected = True
                Click(list, "tsbUpdate")
            End Sub,
            Sub()
                Dim f As FormEditMasterCommon = Open(Of FormEditMasterCommon)()
                Field(Of TextBox)(f, "txtName").Text = "訪問"
                Click(f, "tsbSave")
            End Sub,
            Until(Function() Column(dgv, 2).Contains("訪問")),
            Sub() afterEdit = Column(dgv, 2),
            Sub()
                dgv.Rows(0).Selected = True
                ' Delete reopens FormEditMasterCommon, and it is that dialog's save, in the next
                ' step, that carries out the deletion.
                Click(list, "tsbDelete")
            End Sub,
            Sub() Click(Open(Of FormEditMasterCommon)(), "tsbSave"),
            Until(Function() dgv.Rows.Count = 0),
            Sub() afterDelete = dgv.Rows.Count,
            Sub() Click(list, "tsbExit"),
            Sub() closedWhileEmpty = list.IsDisposed OrElse Not list.Visible,
            Sub() Click(list, "tsbInsert"),
            Sub()
                ' Adding code "2" gives the table one enabled type again, so the final exit is
                ' allowed to close the form.
                Dim f As FormEditMasterCommon = Open(Of FormEditMasterCommon)()
                Field(Of TextBox)(f, "txtCode").Text = "2"
                Field(Of TextBox)(f, "txtName").Text = "電話"
                Click(f, "tsbSave")
            End Sub,
            Until(Function() dgv.Rows.Count = 1),
            Sub() Click(list, "tsbExit"))

        ' The rename is reflected in the grid as the only name listed.
        Assert.Equal({"訪問"}, afterEdit)
        Assert.Equal(0, afterDelete)
        ' Mono closes a modal form when DialogResult is set, so the exit button's Close asks a second time.
        Assert.Equal({"このデータを削除しますか？", "商談分類は最低一つは必要です。"}, runner.Messages.Distinct())
        Assert.False(closedWhileEmpty)
        Assert.True(runner.ClosedBySteps)
        ' The deleted row still exists with id 1 and its new name but has ENABLED 0, so a delete
        ' here disables a row rather than removing it.
        Assert.Equal("訪問,0", Value("SELECT NEGOTIATE_TYPE_NAME || ',' || ENABLED FROM M_NEGOTIATE_TYPE WHERE NEGOTIATE_TYPE_ID = 1"))
        ' The new row takes id 2. SQLite returns an integer column as Int64, hence the 2L.
        Assert.Equal(2L, Value("SELECT NEGOTIATE_TYPE_ID FROM M_NEGOTIATE_TYPE WHERE ENABLED = 1"))
    End Sub

    ''' <summary>The rate of M_TAX in force on a date (M_COMPANY before the first), and the tax of a total with it.</summary>
    <Theory>
    <InlineData("2000/01/01", 5, SalesConfig.RoundType.Floor, 47)>
    <InlineData("2019/09/30", 8, SalesConfig.RoundType.Floor, 74)>
    <InlineData("2019/10/01", 10, SalesConfig.RoundType.Ceiling, 92)>
    <InlineData("2023/10/01", 10, SalesConfig.RoundType.Round, 91)>
    Public Sub SalesConfig_TaxInForceOnADate_AndTheRoundingOfTheTaxInATotal(
            ByVal day As String, ByVal rate As Decimal, ByVal round As SalesConfig.RoundType, ByVal taxOf1004 As Decimal)
        ' The three rows map TAX_ROUND to a rounding rule. The theory rows show 1 as Floor (8% on
        ' 2019/09/30), 2 as Ceiling (10% from 2019/10/01) and 3 as Round (from 2023/10/01).
        TestDataBase.Insert("M_TAX", "TAX_ID", 1, "TAX_DATE", "2014/04/01 00:00:00", "TAX_VALUE", "8", "TAX_ROUND", 1)
        TestDataBase.Insert("M_TAX", "TAX_ID", 2, "TAX_DATE", "2019/10/01 00:00:00", "TAX_VALUE", "10", "TAX_ROUND", 2)
        TestDataBase.Insert("M_TAX", "TAX_ID", 3, "TAX_DATE", "2023/10/01 00:00:00", "TAX_VALUE", "10", "TAX_ROUND", 3)

        ' The row chosen is the latest TAX_DATE on or before the given day. 2019/10/01 already
        ' takes row 2, so the start date itself counts. 2000/01/01 comes before all three rows and
        ' falls back to M_COMPANY's 5% with Floor.
        SalesConfig.Load(CDate(day))

        Assert.Equal(rate, SalesConfig.Tax)
        Assert.Equal(round, SalesConfig.TaxRound)
        ' FormEditSales: the tax included in a total is total / ReverseTax, then AdjustTax.
        Assert.Equal(taxOf1004, SalesConfig.AdjustTax(1004D / SalesConfig.ReverseTax))
        ' Negative totals are expected to give the exact negation. −74.37 becomes −74 under Floor,
        ' so Floor truncates toward zero here, while Ceiling takes −91.27 to −92.
        Assert.Equal(-taxOf1004, SalesConfig.AdjustTax(-1004D / SalesConfig.ReverseTax))
        ' A unit price and a line price are rounded half up.
        Assert.Equal(3D, SalesConfig.AdjustPrice(2.5D, 0))
    End Sub

    ''' <summary>
    ''' A new rate from a later date: the question about later sales, declined then accepted; then a later rate
    ''' deleted after its date was cleared.
    ''' </summary>
    <Fact>
    Public Sub TaxMaster_SavesANewRate_AfterAskingAboutLaterSales_AndDeletesOneWithItsDateCleared()
        ' Starting a year ahead places the new rate in the future, and the sale ten days after it
        ' falls inside that rate's period, which triggers the question.
        Dim start As Date = Today.AddYears(1)
        TestDataBase.Insert("T_SALES", "SALES_ID", 1, "CUSTOMER_ID", -1, "SALES_DATE", start.AddDays(10).ToString("yyyy/MM/dd"), "TOTAL", 1000)
        SalesConfig.Load()
        Dim form As New FormMasterTax()
        Dim dgv As DataGridView = Field(Of DataGridView)(form, "dgv")
        Dim savedAfterNo As Integer = -1
        ' Message boxes are answered in order: No to the question on the first save, then Yes on
        ' the second save.
        Dim runner As New FormRunner(DialogResult.No, DialogResult.Yes)
        runner.Run(form,
            Sub()
                ' Row 0 is the grid's new row. Column 2 takes the start date as yyyyMMdd, column 3
                ' the rate, and column 4 the rounding value, where 3 is Round.
                TypeCell(dgv, 0, 2, start.ToString("yyyyMMdd"))
                TypeCell(dgv, 0, 3, "12")
                dgv(4, 0).Value = 3
            End Sub,
            Sub() Click(form, "tsbSave"),
            Sub() savedAfterNo = TestDataBase.Count("M_TAX"),
            Sub() Click(form, "tsbSave"))

        ' Declining the question saves nothing at all, so M_TAX is still empty.
        Assert.Equal(0, savedAfterNo)
        ' Both saves ask the same question, which is why there are two messages.
        Assert.Equal(2, runner.Messages.Count)
        Assert.StartsWith("変更された消費税の適用開始日以降のデータが存在します。", runner.Messages(0))
        Assert.True(runner.ClosedBySteps)
        ' The date is stored with a midnight time part, and the check compares it to the second.
        Assert.Equal(start.ToString("yyyy/MM/dd 00:00:00"), CDate(Value("SELECT TAX_DATE FROM M_TAX")).ToString("yyyy/MM/dd HH:mm:ss"))
        SalesConfig.Load(start)
        Assert.Equal(12D, SalesConfig.Tax)
        Assert.Equal(SalesConfig.RoundType.Round, SalesConfig.TaxRound)

        ' Opened again with a past rate before it: the rounding shows by name, a changed rate keeps the row's
        ' start date, and the past row, read-only, is neither refused nor changed.
        TestDataBase.Insert("M_TAX", "TAX_ID", 2, "TAX_DATE", "2014/04/01", "TAX_VALUE", 8, "TAX_ROUND", 1)
        Dim again As New FormMasterTax()
        Dim grid As DataGridView = Field(Of DataGridView)(again, "dgv")
        Dim roundShown As Object = Nothing
        Dim againRunner As New FormRunner(DialogResult.Yes)
        againRunner.Run(again,
            Sub() roundShown = grid(4, 1).FormattedValue,
            Sub() TypeCell(grid, 1, 3, "9"),
            Sub() Click(again, "tsbSave"))
        Assert.Equal("四捨五入", roundShown)
        ' The unchanged 2014 row raises no message about its start date, although that date lies
        ' in the past.
        Assert.DoesNotContain(againRunner.Messages, Function(m) m.StartsWith("適用開始日"))
        ' The ordered subquery makes group_concat list the rows by date. The past row keeps 8 and
        ' rounding 1, and the later row keeps its start date but now has 9.
        Assert.Equal("2014/04/01,8,1;" & start.ToString("yyyy/MM/dd") & ",9,3",
                     Value("SELECT group_concat(substr(TAX_DATE, 1, 10) || ',' || TAX_VALUE || ',' || TAX_ROUND, ';') FROM (SELECT * FROM M_TAX ORDER BY TAX_DATE)"))

        ' The later row with its start date cleared is still deleted by its button.
        Dim third As New FormMasterTax()
        Dim thirdGrid As DataGridView = Field(Of DataGridView)(third, "dgv")
        ' OnCellContentClick is protected, so reflection calls it with the delete-button column's
        ' index on row 1, as a click on that cell would. The row's date was cleared in the step
        ' before.
        Call New FormRunner(DialogResult.Yes).Run(third,
            Sub() TypeCell(thirdGrid, 1, 2, ""),
            Sub() GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
                thirdGrid, {New DataGridViewCellEventArgs(Field(Of DataGridViewColumn)(third, "colDeleteButton").Index, 1)}),
            Sub() Click(third, "tsbSave"))
        ' Only the 2014 row remains after the save.
        Assert.Equal("2014/04/01", Value("SELECT group_concat(substr(TAX_DATE, 1, 10)) FROM M_TAX"))
    End Sub

    ''' <summary>
    ''' A day saved by hand, then the download from the stand-in: header, short and non-numeric lines are
    ''' dropped, CR/LF lines are read alike, a downloaded day is renamed, the hand-set day is kept. Then a delete.
    ''' </summary>
    <Fact>
    Public Sub HolidayMaster_SavesByHand_DownloadsTheList_KeepsHandSetDays_AndDeletes()
        ' HOLIDAY_TYPE 0 is the type the downloaded rows end up with, so the download renames this
        ' day instead of keeping it. The row saved by hand gets type 1, as the final rows show.
        TestDataBase.Insert("M_HOLIDAY", "HOLIDAY_DATE", "20300101", "HOLIDAY_NAME", "旧元日", "HOLIDAY_TYPE", 0)
        ' The list mixes CRLF and LF line endings. The header, the 7-digit date, the non-numeric
        ' date and the line without a name should all be dropped, and 20301123 is added only so it
        ' can be deleted.
        Dim list As String = "日付,名称" & vbCrLf & "20300101,元日" & vbCrLf & "20300505,こどもの日" & vbLf &
                             "2030011,桁違い" & vbLf & "abcdefgh,文字" & vbLf & "20301103" & vbLf & "20301123,勤労感謝の日" & vbLf
        Dim form As New FormMasterHoliday()
        Dim runner As New FormRunner(DialogResult.Yes)
        ' The object created in the Using block serves the list as the download's body while the
        ' form runs, and it is disposed once the runner returns.
        Using New WebServerStandIn(True, WebServerStandIn.RunningVersionPlus(0), , list)
            runner.Run(form,
                Sub()
                    ' Saving 2030/05/05 by hand gives it type 1, so the download's こどもの日 for the
                    ' same date does not replace 休業日.
                    Field(Of Dsr.Controls.DateTimeTextBox)(form, "dttHolidayDate").Text = "2030/05/05"
                    Field(Of TextBox)(form, "txtHolidayName").Text = "休業日"
                    Click(form, "btnSave")
                End Sub,
                Sub() Click(form, "tsbDownload"),
                Sub()
                    ' Selects the row by its name in column 2, so the delete's confirmation speaks
                    ' of exactly one row.
                    SelectRow(Field(Of DataGridView)(form, "dgv"), 2, "勤労感謝の日")
                    Click(form, "tsbDelete")
                End Sub,
                Sub() Click(form, "tsbExit"))
        End Using

        ' Only the first line of each message is compared, since the messages are split on LF and
        ' some of them carry further lines.
        Assert.Equal({"公休日のデータをサーバーからダウンロードします。", "公休日のダウンロードが完了しました。", "現在選択されている1件のデータを削除しますか？"},
                     runner.Messages.Select(Function(m) m.Split(vbLf(0))(0)))
        Dim rows As New List(Of String)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader("SELECT * FROM M_HOLIDAY ORDER BY HOLIDAY_DATE")
            While ma.Read
                rows.Add(ma("HOLIDAY_DATE", 0).ToString() & "," & ma("HOLIDAY_NAME", "") & "," & ma("HOLIDAY_TYPE", -1).ToString())
            End While
        End Using
        ' Only two rows remain: 元日 replaced the old name at type 0, the hand-set day kept its
        ' name, the malformed lines never arrived, and 20301123 was deleted.
        Assert.Equal({"20300101,元日,0", "20300505,休業日,1"}, rows)
    End Sub

    ''' <summary>The field names are saved; an empty or a duplicate name is refused with its message.</summary>
    <Fact>
    Public Sub SpecialItems_SavesTheNames_RefusingAnEmptyOrDuplicateName()
        Dim form As New FormEditMasterSpecialItems()
        Dim day1 As TextBox = Field(Of TextBox)(form, "txtSpecialDay1")
        Dim day2 As TextBox = Field(Of TextBox)(form, "txtSpecialDay2")
        Dim runner As New FormRunner(DialogResult.OK)
        runner.Run(form,
            Sub()
                ' A name made only of a space counts as not set and is refused for item 1.
                day1.Text = " "
                Click(form, "tsbSave")
            End Sub,
            Sub()
                day1.Text = "誕生日"
                ' Equal names in two fields are reported against the second field.
                day2.Text = "誕生日"
                Click(form, "tsbSave")
            End Sub,
            Sub()
                ' The third save passes both checks and closes the form, which ClosedBySteps
                ' confirms.
                day2.Text = "記念日"
                Click(form, "tsbSave")
            End Sub)

        Assert.Equal({"日付項目１の名称が設定されていません。", "日付項目２の名称が他の項目名と重複しています。"}, runner.Messages)
        Assert.True(runner.ClosedBySteps)
        Assert.Equal("誕生日,記念日", Value("SELECT SPECIAL_DAY1_NAME || ',' || SPECIAL_DAY2_NAME FROM M_SYSTEM"))
        ' Clearing the cached name before Reload proves that "誕生日" is read back from M_SYSTEM and
        ' not left over in memory.
        SpecialItem.Day1 = ""
        SpecialItem.Reload()
        Assert.Equal("誕生日", SpecialItem.Day1)
    End Sub

    ''' <summary>
    ''' BaseForm's closing rule on FormEditMasterSpecialItems: after an edit, closing asks to save; yes saves
    ''' (a save its checks refuse keeps the form open), no closes without saving, cancel stays.
    ''' </summary>
    <Theory>
    <InlineData("", DialogResult.Yes, 0, 0, "日付項目１", True)>
    <InlineData("誕生日", DialogResult.Yes, 1, 1, "誕生日", True)>
    <InlineData(" ", DialogResult.Yes, 1, 1, "日付項目１", False)>
    <InlineData("誕生日", DialogResult.No, 1, 0, "日付項目１", True)>
    <InlineData("誕生日", DialogResult.Cancel, 1, 0, "日付項目１", False)>
    Public Sub Closing_AsksToSaveAfterAnEdit_AndStaysOpenUnlessSavedOrDeclined(
            ByVal edit As String, ByVal answer As DialogResult, ByVal expectAsked As Integer, ByVal expectSaves As Integer,
            ByVal expectSaved As String, ByVal expectClosed As Boolean)
        Dim form As New FormEditMasterSpecialItems()
        Dim saves As Integer = 0
        ' Counts how often NeedToSave is raised, which is how a "yes" answer to the closing
        ' question carries out a save.
        AddHandler form.NeedToSave, Sub() saves += 1
        Dim runner As New FormRunner(answer)
        runner.Run(form,
            Sub() If edit <> "" Then Field(Of TextBox)(form, "txtSpecialDay1").Text = edit,
            Sub() form.Close())

        Assert.Equal(expectAsked, runner.Messages.Where(Function(m) m.StartsWith("変更された内容が保存されていません。")).Count())
        Assert.Equal(expectSaves, saves)
        Assert.Equal(expectSaved, Value("SELECT SPECIAL_DAY1_NAME FROM M_SYSTEM"))
        Assert.Equal(expectClosed, runner.ClosedBySteps)
    End Sub

    ''' <summary>A customer's list shows the shared folders and its own; a new folder there is the customer's.</summary>
    <Fact>
    Public Sub ContactFolderMaster_AddsACustomersFolder_AndDeletesASharedOne()
        ' Folder 1 is shared (SHARE_TYPE −1), and folder 2 belongs to customer 6, so customer 5's
        ' list must show folder 1 and leave folder 2 out.
        TestDataBase.Insert("M_CONTACT_FOLDER", "CONTACT_FOLDER_ID", 1, "CONTACT_FOLDER_CODE", "1", "CONTACT_FOLDER_NAME", "共通連絡", "SHARE_TYPE", -1, "ENABLED", 1)
        TestDataBase.Insert("M_CONTACT_FOLDER", "CONTACT_FOLDER_ID", 2, "CONTACT_FOLDER_CODE", "1", "CONTACT_FOLDER_NAME", "他社の", "SHARE_TYPE", 6, "ENABLED", 1)
        ' A positive argument opens the list of that customer, and a folder added in it is stored
        ' with SHARE_TYPE 5.
        Dim ofCustomer As New FormMasterContactFolder(5)
        Dim customerNames As List(Of String) = Nothing
        Dim customerResult As DialogResult = New FormRunner().Run(ofCustomer,
            Sub() Click(ofCustomer, "tsbInsert"),
            Sub()
                Dim f As FormEditMasterContactFolder = Open(Of FormEditMasterContactFolder)()
                Field(Of TextBox)(f, "txtCode").Text = "2"
                Field(Of TextBox)(f, "txtName").Text = "見積"
                Click(f, "tsbSave")
            End Sub,
            Until(Function() Column(Field(Of DataGridView)(ofCustomer, "dgv"), 4).Contains("見積")),
            Sub() customerNames = Column(Field(Of DataGridView)(ofCustomer, "dgv"), 4),
            Sub() Click(ofCustomer, "tsbExit"))

        ' −1 opens the shared list, which shows neither customer 5's new folder nor customer 6's
        ' folder.
        Dim sharedList As New FormMasterContactFolder(-1)
        Dim sharedNames As List(Of String) = Nothing
        Dim runner As New FormRunner(DialogResult.Yes)
        runner.Run(sharedList,
            Sub() sharedNames = Column(Field(Of DataGridView)(sharedList, "dgv"), 4),
            Sub() Click(sharedList, "tsbDelete"),
            Sub() Click(Open(Of FormEditMasterContactFolder)(), "tsbSave"),
            Sub() Click(sharedList, "tsbExit"))

        Assert.Equal({"共通連絡", "見積"}, customerNames)
        Assert.Equal(DialogResult.OK, customerResult)
        Assert.Equal(5L, Value("SELECT SHARE_TYPE FROM M_CONTACT_FOLDER WHERE CONTACT_FOLDER_NAME = '見積'"))
        Assert.Equal({"共通連絡"}, sharedNames)
        Assert.Equal({"このフォルダを削除しますか？"}, runner.Messages)
        ' The deleted shared folder stays in the table with ENABLED 0.
        Assert.Equal(0L, Value("SELECT ENABLED FROM M_CONTACT_FOLDER WHERE CONTACT_FOLDER_ID = 1"))
    End Sub

    ''' <summary>Products typed into the grid are saved (a duplicate code refused); a deleted product is disabled.</summary>
    <Fact>
    Public Sub ProductMaster_AddsAndDeletesProducts_RefusingADuplicateCode()
        TestDataBase.Insert("M_PRODUCT_GROUP", "GROUP_ID", 1, "GROUP_CODE", "1", "GROUP_NAME", "果物", "ENABLED", 1)
        TestDataBase.Insert("M_PRODUCT", "PRODUCT_ID", 1, "PRODUCT_CODE", "P1", "PRODUCT_NAME", "みかん", "PRICE", 100, "ENABLED", 1)
        Dim form As New FormMasterProduct()
        Dim dgv As DataGridView = Field(Of DataGridView)(form, "dgv")
        ' OK answers the message refusing the duplicate code.
        Dim runner As New FormRunner(DialogResult.OK)
        runner.Run(form,
            Sub()
                ' Row 1 is the new row below the existing P1, so typing P1 here duplicates its
                ' code and the first save is refused.
                TypeCell(dgv, 1, 1, "P1")
                TypeCell(dgv, 1, 2, "りんご")
                ' "1,200" is typed with a thousands separator and stored as 1200.
                TypeCell(dgv, 1, 4, "1,200")
                TypeCell(dgv, 1, 5, "800")
                ' Column 6 takes the product group id, here group 1 (果物).
                dgv(6, 1).Value = 1
                Click(form, "tsbSave")
            End Sub,
            Sub()
                ' Changing only the code to A2 lets the same row save, with the other values typed
                ' before.
                TypeCell(dgv, 1, 1, "A2")
                Click(form, "tsbSave")
            End Sub)

        Dim again As New FormMasterProduct()
        Dim listed As List(Of String) = Nothing
        Dim runner2 As New FormRunner(DialogResult.Yes)
        runner2.Run(again,
            Sub() listed = Column(Field(Of DataGridView)(again, "dgv"), 2),
            Sub()
                Dim grid As DataGridView = Field(Of DataGridView)(again, "dgv")
                ' Makes a cell of the P1 row current, found by the code in column 1, so that the
                ' delete acts on it; Yes then confirms.
                grid.CurrentCell = grid(1, grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = "P1").Index)
                Click(again, "tsbDelete")
            End Sub,
            Sub() Click(again, "tsbSave"))

        Assert.Equal({"商品コードが他の商品と重複しています。"}, runner.Messages)
        Assert.Equal({"りんご", "みかん"}, listed)
        ' PRODUCT_GROUP_ID 1 and ENABLED 1 show that the grid's group column and the new row's
        ' enabled state were both stored.
        Assert.Equal("りんご,1200,800,1,1", Value("SELECT PRODUCT_NAME || ',' || PRICE || ',' || COST || ',' || PRODUCT_GROUP_ID || ',' || ENABLED FROM M_PRODUCT WHERE PRODUCT_CODE = 'A2'"))
        ' The deleted product stays in the table but is disabled.
        Assert.Equal(0L, Value("SELECT ENABLED FROM M_PRODUCT WHERE PRODUCT_CODE = 'P1'"))
    End Sub

End Class
