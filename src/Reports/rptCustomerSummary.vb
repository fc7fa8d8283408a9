''' <summary>顧客サマリーの印刷（ucSummaryList の表示中の一覧）：日付、時刻、ご担当、種別、件名、内容、担当者</summary>
Public Class rptCustomerSummary
    Inherits ListReport

    ''' <summary>
    ''' The caller's list is copied, so later changes to it do not change a print already set up.
    ''' </summary>
    Private ReadOnly reports As List(Of ucSummaryList.BaseReportData)

    Public Sub New(ByVal reports As List(Of ucSummaryList.BaseReportData))
        Me.reports = New List(Of ucSummaryList.BaseReportData)(reports)
    End Sub

    Protected Overrides ReadOnly Property Title As String
        Get
            Return "顧客サマリー"
        End Get
    End Property

    Protected Overrides ReadOnly Property Condition As String
        Get
            ' The period runs from the earliest to the latest SDate and is empty when there are no
            ' rows.
            Return PeriodText(reports.Select(Function(r) r.SDate))
        End Get
    End Property

    Protected Overrides ReadOnly Property Columns As Column()
        Get
            ' These ratios add up to 1.00, and the column order must match the cells built in
            ' Rows.
            Return New Column() {New Column("日付", 0.14!), New Column("時刻", 0.07!), New Column("ご担当", 0.13!), New Column("種別", 0.1!),
                                 New Column("件名", 0.1!), New Column("内容", 0.34!), New Column("担当者", 0.12!)}
        End Get
    End Property

    ''' <summary>日付は日の最初の行だけに書く（一覧と同じ）</summary>
    Protected Overrides ReadOnly Property Rows As List(Of String())
        Get
            Dim list As New List(Of String())
            For i As Integer = 0 To reports.Count - 1
                Dim r As ucSummaryList.BaseReportData = reports(i)
                ' Each row is compared only with the one before it, so the list must be in date
                ' order; for three rows on one day, only the first shows the date.
                Dim sameDay As Boolean = 0 < i AndAlso reports(i - 1).SDate.Date = r.SDate.Date
                list.Add(New String() {If(sameDay, "", r.SDate.ToString("yyyy/MM/dd(ddd)")), r.DisplayTime, r.CustomerName,
                                       r.DataTypeName, r.Capture, r.Detail, r.TantouName})
            Next
            Return list
        End Get
    End Property

End Class
