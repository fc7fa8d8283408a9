Imports System.Reflection
Imports TelreLin
Imports TelreLin.Tests.FormRunner
Imports TelreLin.Tests.StepRunner

''' <summary>
''' The customer form's summary tab (ucSummaryList): the customer's contacts, shared schedules, notices and
''' sales in time order, narrowed by kind and keyword; CSV and print of what it shows.
''' </summary>
Public Class SummaryTests
    Implements IDisposable

    ''' <summary>
    ''' Besides customer 1's items, the constructor adds two schedules the summary of customer 1
    ''' must leave out. Schedule 21 belongs to &lt;1&gt; but is not shared. Schedule 22 is shared
    ''' but belongs to customer 2.
    ''' </summary>
    Public Sub New()
        ReportData.Create("summary")
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 2, "CUSTOMER_CODE", "2", "CUSTOMER_NAME", "サンプル")
        ReportData.OneOfEach(1, 1)
        ReportData.Schedule(21, ReportData.Day.AddHours(15), "<1>", False, "個人の予定")
        ' START_DATE is written in the program's digit form, yyyyMMdd plus HHmm, here 1600.
        TestDataBase.Insert("T_SCHEDULE", "SCHEDULE_ID", 22, "CUSTOMER_ID", 2, "TITLE", "他社の予定", "STATUS", 0, "SHARE_TYPE", 1,
                            "TANTOU_ID", "<1>", "START_DATE", ReportData.Day.ToString("yyyyMMdd1600"), "ALL_DAY_SETTING", 0)
        Ini.Customer.RowsLimit = 1000
        ReportData.LogIn(1)
    End Sub

    ''' <summary>
    ''' Resets the shared User.Current that the constructor's LogIn(1) set.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        User.Current = New User()
    End Sub

    Private Shared Function Summary(ByVal f As FormEditCustomer) As ucSummaryList
        Return Field(Of ucSummaryList)(f, "ucSummary")
    End Function

    ''' <summary>
    ''' Listed reads the control's private "reports" list through reflection. That list is what the
    ''' tab holds after loading and filtering, whatever the grid draws.
    ''' </summary>
    Private Shared Function Listed(ByVal f As FormEditCustomer) As List(Of ucSummaryList.BaseReportData)
        Return CType(GetType(ucSummaryList).GetField("reports", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Summary(f)), List(Of ucSummaryList.BaseReportData))
    End Function

    ''' <summary>A control the form made in code (a plain field).</summary>
    Private Shared Function Plain(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return CType(owner.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    ''' <summary>
    ''' Shown keeps only the first line of each item's Detail (text up to the first CR), for example
    ''' "打合せ1", joined with commas.
    ''' </summary>
    Private Shared Function Shown(ByVal f As FormEditCustomer) As String
        Return String.Join(",", Listed(f).Select(Function(r) r.Detail.Split(ControlChars.Cr)(0)))
    End Function

    Private Shared Function OpenOnSummary() As FormEditCustomer
        Return New FormEditCustomer(EditMode.Update, 1) With {.SelectedTabIndex = CustomerTabIndex.Summary}
    End Function

    ''' <summary>
    ''' Loaded is the ready check. The tab fills after the form shows, so a step waits until the
    ''' control exists and holds at least one item.
    ''' </summary>
    Private Shared Function Loaded(ByVal f As FormEditCustomer) As Boolean
        Return Summary(f) IsNot Nothing AndAlso Listed(f).Count > 0
    End Function

    <Fact>
    Public Sub Tab_ListsTheCustomersItemsInTimeOrder_NarrowedByKindAndKeyword()
        Dim all, narrowed As String
        Call New StepRunner().Run(OpenOnSummary(),
            [On](Of FormEditCustomer)(Sub(f)
                                          all = Shown(f)
                                          ' Unchecking sales and searching for "打合せ" should leave
                                          ' only the meeting item. Both filters work together, and
                                          ' the result is read again after the search.
                                          Plain(Of CheckBox)(f, "chkSummarySales").Checked = False
                                          Plain(Of TextBox)(f, "txtSummaryKeyword").Text = "打合せ"
                                          Field(Of Button)(f, "btnSummarySearch").PerformClick()
                                          narrowed = Shown(f)
                                      End Sub, AddressOf Loaded))
        ' Time order over the four kinds: the inquiry, the meeting, the sale (Detail
        ' "売上金額：1,000円"), then the inspection.
        Assert.Equal("問合せ1,打合せ1,売上金額：1,000円,点検1", all)
        Assert.Equal("打合せ1", narrowed)
    End Sub

    <Fact>
    Public Sub Tab_ExportsCsv_AndPreviewsThePrint()
        ' The file is deleted first, so the File.Exists ready check below can only pass once this
        ' run's export has written it.
        Dim path As String = IO.Path.Combine(MySetting.ApplicationFolder, "サマリー.csv")
        If IO.File.Exists(path) Then IO.File.Delete(path)
        Dim pages As Integer
        Call New StepRunner(DialogResult.Yes).Run(OpenOnSummary(),
            [On](Of FormEditCustomer)(Sub(f) Click(f, "btnSummaryCsv"), AddressOf Loaded),
            ReportTests.SaveFileAs(path),
            [On](Of FormEditCustomer)(Sub(f) Click(f, "btnSummaryPrint"), Function(f) IO.File.Exists(path)),
            [On](Of ComPrintLibrary.DialogPrint)(Sub(dlg)
                                                     ' A PreviewPrintController renders the preview's
                                                     ' document into memory pages without a printer, and
                                                     ' GetPreviewPageInfo gives one entry per page.
                                                     Dim document = dlg.Controls.OfType(Of PrintPreviewControl).First().Document
                                                     Dim controller As New Drawing.Printing.PreviewPrintController()
                                                     document.PrintController = controller
                                                     document.Print()
                                                     pages = controller.GetPreviewPageInfo().Length
                                                 End Sub))
        ' The CSV is read as Shift-JIS with every field quoted. The four lines that start with a
        ' date are the four summary items.
        Dim lines As String() = IO.File.ReadAllLines(path, MySetting.ShiftJisEncoding)
        Assert.Equal(4, lines.Where(Function(l) l.StartsWith("""2024年")).Count())
        ' The schedule's line: date with weekday, time 10:00, kind スケジュール, then its title.
        Assert.Contains("""2024年01月17日(水)"",""10:00"","""",""スケジュール"","""",""打合せ1", lines)
        Assert.Equal(1, pages)
    End Sub

End Class
