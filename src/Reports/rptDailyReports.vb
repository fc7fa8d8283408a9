''' <summary>日報の印刷（FormReport の表示中の一覧）：日付、時刻、顧客名、種別、件名、内容</summary>
Public Class rptDailyReports
    Inherits ListReport

    ''' <summary>
    ''' The caller's list is copied, so later changes to it do not alter the print.
    ''' </summary>
    Private ReadOnly reports As List(Of FormReport.BaseReportData)

    ''' <summary>表示しているユーザー</summary>
    Public Property UserName As String = ""

    Public Sub New(ByVal reports As List(Of FormReport.BaseReportData))
        Me.reports = New List(Of FormReport.BaseReportData)(reports)
    End Sub

    Protected Overrides ReadOnly Property Title As String
        Get
            Return "日報"
        End Get
    End Property

    Protected Overrides ReadOnly Property Condition As String
        Get
            ' The user and the period are joined on the single condition line under the title.
            Return "ユーザー：" & UserName & "　" & PeriodText(reports.Select(Function(r) r.SDate))
        End Get
    End Property

    Protected Overrides ReadOnly Property Columns As Column()
        Get
            ' These ratios add up to 1.00, and the column order must match the cells built in
            ' Rows.
            Return New Column() {New Column("日付", 0.14!), New Column("時刻", 0.07!), New Column("顧客名", 0.17!),
                                 New Column("種別", 0.1!), New Column("件名", 0.1!), New Column("内容", 0.42!)}
        End Get
    End Property

    ''' <summary>日付は日の最初の行だけに書く（一覧と同じ）</summary>
    Protected Overrides ReadOnly Property Rows As List(Of String())
        Get
            Dim list As New List(Of String())
            For i As Integer = 0 To reports.Count - 1
                Dim r As FormReport.BaseReportData = reports(i)
                ' Each row is compared only with the one before it, so the list must be in date
                ' order for the date to appear once per day.
                Dim sameDay As Boolean = 0 < i AndAlso reports(i - 1).SDate.Date = r.SDate.Date
                list.Add(New String() {If(sameDay, "", r.SDate.ToString("yyyy/MM/dd(ddd)")), r.DisplayTime, r.CustomerName,
                                       r.DataTypeName, r.Capture, r.Detail})
            Next
            Return list
        End Get
    End Property

End Class
