Imports System.Drawing.Printing

''' <summary>
''' 一覧の帳票（rptDailyReports・rptCustomerSummary）：表題と条件、見出し行のある表をページに分けて描く。
''' DialogPrint がプレビューと印刷で何度でも Print するので、BeginPrint で最初の行から描き直す。
''' </summary>
Public MustInherit Class ListReport
    Inherits PrintDocument

    ''' <summary>列の見出しと、表の幅に対する割合</summary>
    Protected Class Column
        ''' <summary>
        ''' OnPrintPage multiplies Ratio by the margin width, so a report's ratios should add up to
        ''' at most 1, or the table runs past the right margin; both subclasses' ratios add to
        ''' exactly 1.00.
        ''' </summary>
        Public ReadOnly Header As String
        Public ReadOnly Ratio As Single
        Public Sub New(ByVal header As String, ByVal ratio As Single)
            Me.Header = header
            Me.Ratio = ratio
        End Sub
    End Class

    ''' <summary>
    ''' These GDI objects belong to this document and are released in Dispose.
    ''' </summary>
    Private ReadOnly titleFont As New Font("MS UI Gothic", 14.0!, FontStyle.Bold)
    Private ReadOnly bodyFont As New Font("MS UI Gothic", 8.0!)
    Private ReadOnly cellFormat As New StringFormat() With {.Trimming = StringTrimming.Character}

    ''' <summary>次のページで最初に描く行</summary>
    Private nextRow As Integer
    ''' <summary>
    ''' pageNo and printedAt are reset in OnBeginPrint, so each preview or print numbers from page 1
    ''' and stamps one time on every page.
    ''' </summary>
    Private pageNo As Integer
    Private printedAt As Date

    ''' <summary>表題</summary>
    Protected MustOverride ReadOnly Property Title As String

    ''' <summary>表題の下の条件</summary>
    Protected MustOverride ReadOnly Property Condition As String

    Protected MustOverride ReadOnly Property Columns As Column()

    ''' <summary>表の行（列と同じ数のセル）</summary>
    Protected MustOverride ReadOnly Property Rows As List(Of String())

    ''' <summary>期間の表示（日付の最小～最大、行がなければ空）</summary>
    Protected Shared Function PeriodText(ByVal dates As IEnumerable(Of Date)) As String
        If Not dates.Any() Then Return ""
        Return String.Format("期間：{0:yyyy/MM/dd}～{1:yyyy/MM/dd}", dates.Min(), dates.Max())
    End Function

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        ' Without this reset a second Print of the same document would begin where the last one
        ' ended and print no rows.
        nextRow = 0
        pageNo = 0
        printedAt = Now
        MyBase.OnBeginPrint(e)
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim g As Graphics = e.Graphics
        Dim area As Rectangle = e.MarginBounds
        pageNo += 1

        ''// 表題・条件・ページ
        Dim y As Single = area.Top
        g.DrawString(Title, titleFont, Brushes.Black, area.Left, y)
        ' The date and page text is measured so that its right edge meets the right margin.
        Dim pageText As String = String.Format("{0:yyyy/MM/dd HH:mm}　{1} ページ", printedAt, pageNo)
        Dim pageSize As SizeF = g.MeasureString(pageText, bodyFont)
        g.DrawString(pageText, bodyFont, Brushes.Black, area.Right - pageSize.Width, y)
        ' The title's measured height plus 2 moves y below the title, and one body line plus 6
        ' moves it below the condition.
        y += g.MeasureString(Title, titleFont).Height + 2
        g.DrawString(Condition, bodyFont, Brushes.Black, area.Left, y)
        y += bodyFont.GetHeight(g) + 6

        ''// 見出し行
        Dim cols As Column() = Columns
        Dim widths(cols.Length - 1) As Single
        For i As Integer = 0 To cols.Length - 1
            ' For example, a margin width of 700 and a Ratio of 0.42 give a column 294 wide.
            widths(i) = area.Width * cols(i).Ratio
        Next
        ' The shaded header row is repeated on every page and is given the height left below the
        ' condition.
        y = DrawRow(g, cols.Select(Function(c) c.Header).ToArray(), widths, area.Left, y, area.Bottom - y, Brushes.Gainsboro)

        ''// 明細行：入りきらない行は次のページへ（１ページに入らない行は切って描く）
        Dim list As List(Of String()) = Rows
        Dim firstOnPage As Boolean = True
        While nextRow < list.Count
            Dim h As Single = RowHeight(g, list(nextRow), widths)
            ' The first row on a page is always drawn, even if it is taller than the room left,
            ' and DrawRow cuts it at the margin. Without this a row taller than a page would
            ' produce endless pages holding only headers.
            If area.Bottom < y + h AndAlso Not firstOnPage Then Exit While
            y = DrawRow(g, list(nextRow), widths, area.Left, y, area.Bottom - y, Nothing)
            nextRow += 1
            firstOnPage = False
        End While
        e.HasMorePages = nextRow < list.Count
    End Sub

    Private Function RowHeight(ByVal g As Graphics, ByVal cells As String(), ByVal widths As Single()) As Single
        Dim h As Single = bodyFont.GetHeight(g)
        For i As Integer = 0 To cells.Length - 1
            ' The width minus 4 leaves the 2-point padding on each side that DrawRow uses, and a
            ' Nothing cell is measured as empty.
            h = Math.Max(h, g.MeasureString(If(cells(i), ""), bodyFont, CInt(widths(i) - 4), cellFormat).Height)
        Next
        ' The extra 4 is the top and bottom padding.
        Return h + 4
    End Function

    ''' <summary>１行を描き、次の行の位置を返す</summary>
    Private Function DrawRow(ByVal g As Graphics, ByVal cells As String(), ByVal widths As Single(), ByVal left As Single, ByVal top As Single, ByVal room As Single, ByVal back As Brush) As Single
        ' Capping the height at room makes a cut row end at the bottom margin.
        Dim h As Single = Math.Min(RowHeight(g, cells, widths), room)
        Dim x As Single = left
        For i As Integer = 0 To cells.Length - 1
            Dim cell As New RectangleF(x, top, widths(i), h)
            If back IsNot Nothing Then g.FillRectangle(back, cell)
            g.DrawRectangle(Pens.Gray, cell.X, cell.Y, cell.Width, cell.Height)
            ' The text box is inset by 2 on every side, and cellFormat trims text that does not
            ' fit at a character.
            g.DrawString(If(cells(i), ""), bodyFont, Brushes.Black, New RectangleF(x + 2, top + 2, widths(i) - 4, h - 4), cellFormat)
            x += widths(i)
        Next
        Return top + h
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            titleFont.Dispose()
            bodyFont.Dispose()
            cellFormat.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
