Imports System.Drawing.Printing

''' <summary>
''' 対応履歴の印刷（一覧型、A4横）：内容1件を1行とする表（対応日時・顧客名・ご担当・対応分類・概要・
''' 内容・担当者・記録者・完了状態）。見出し行はページごとに繰り返す。
''' </summary>
Public Class rptContactListOld
    Inherits PrintDocument

    ''' <summary>印刷する内容1件（縦型と同じ項目）</summary>
    Public Class PrintData
        Inherits rptContactListPortrait.PrintData

        ''' <summary>
        ''' This reads the same columns as the portrait PrintData, so the two layouts can print the
        ''' same query.
        ''' </summary>
        Public Sub New(ByVal ma As Dsr.DB.MDBAssist)
            MyBase.New(ma)
        End Sub
    End Class

    ''' <summary>
    ''' This must have as many entries as Widths and as the cells built in OnPrintPage, because
    ''' DrawRow reads lefts(i + 1) for each cell.
    ''' </summary>
    Private Shared ReadOnly Headers As String() = {"対応日時", "顧客名", "ご担当", "対応分類", "概要", "内容", "担当者", "記録者", "状態"}
    ''' <summary>The columns' shares of the width.</summary>
    Private Shared ReadOnly Widths As Single() = {12, 13, 9, 9, 14, 31, 9, 8, 5}

    ''' <summary>
    ''' This is the caller's list as passed in, read again from the start on each print.
    ''' </summary>
    Private ReadOnly datas As List(Of PrintData)
    Private ReadOnly fontTitle As New Font("MS UI Gothic", 14, FontStyle.Bold)
    Private ReadOnly fontHead As New Font("MS UI Gothic", 9, FontStyle.Bold)
    Private ReadOnly fontText As New Font("MS UI Gothic", 9)
    Private ReadOnly fontSmall As New Font("MS UI Gothic", 8)
    ''' <summary>
    ''' rowIndex is the next entry to print. It and pageNo are reset in OnBeginPrint, so a preview
    ''' followed by a print both start at page 1.
    ''' </summary>
    Private rowIndex As Integer
    Private pageNo As Integer
    Private printed As Date

    Public Sub New(ByVal datas As List(Of PrintData))
        Me.datas = datas
        Me.DocumentName = "対応履歴一覧"
        ' The page is landscape, with 40 margins given in PrintDocument's hundredths of an inch.
        Me.DefaultPageSettings.Landscape = True
        Me.DefaultPageSettings.Margins = New Margins(40, 40, 40, 40)
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        rowIndex = 0
        pageNo = 0
        ' The time is taken once per print, so every page carries the same stamp.
        printed = Now
        MyBase.OnBeginPrint(e)
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim g As Graphics = e.Graphics
        Dim area As Rectangle = e.MarginBounds
        pageNo += 1

        g.DrawString("対応履歴一覧", fontTitle, Brushes.Black, area.Left, area.Top)
        Dim stamp As String = "印刷日時：" & printed.ToString("yyyy/MM/dd HH:mm")
        g.DrawString(stamp, fontSmall, Brushes.Black, area.Right - g.MeasureString(stamp, fontSmall).Width, area.Top + 8)
        Dim y As Single = area.Top + fontTitle.GetHeight(g) + 6
        ' bottom leaves room for the centred page number plus a 6-point gap.
        Dim bottom As Single = area.Bottom - fontSmall.GetHeight(g) - 6

        ' The widths are divided by their sum of 110, so the content column's 31 gets 31/110 of
        ' the margin width.
        Dim total As Single = Widths.Sum()
        ' lefts has one entry more than Widths: lefts(i) and lefts(i + 1) are the edges of column
        ' i, and the last entry is the table's right edge.
        Dim lefts(Widths.Length) As Single
        lefts(0) = area.Left
        For i As Integer = 0 To Widths.Length - 1
            lefts(i + 1) = lefts(i) + area.Width * Widths(i) / total
        Next

        ' The shaded header row is drawn again at the top of every page.
        y = DrawRow(g, Headers, fontHead, lefts, y, bottom, True)
        Dim firstRow As Boolean = True
        While rowIndex < datas.Count
            Dim d As PrintData = datas(rowIndex)
            ' The order of these cells must match Headers.
            Dim cells As String() = {d.SDate, d.CustomerName, d.OfficialName, d.ContactFolderName, d.Title,
                                     d.Detail.Replace(vbCrLf, vbLf), d.TantouName, d.WriterName, d.Status}
            ' A row that does not fit goes to the next page; one taller than a whole page is cut at its foot.
            If Not firstRow AndAlso y + RowHeight(g, cells, fontText, lefts) > bottom Then Exit While
            ' A row drawn here may be cut off by bottom only when it is the first row on the page.
            y = DrawRow(g, cells, fontText, lefts, y, bottom, False)
            firstRow = False
            rowIndex += 1
        End While

        Dim pageText As String = pageNo & " ページ"
        ' The page number is centred by subtracting its measured width from the margin width and
        ' halving the difference.
        g.DrawString(pageText, fontSmall, Brushes.Black, area.Left + (area.Width - g.MeasureString(pageText, fontSmall).Width) / 2, area.Bottom - fontSmall.GetHeight(g))
        ' Printing continues while entries remain.
        e.HasMorePages = rowIndex < datas.Count
    End Sub

    ''' <summary>Each cell broken into the lines that fit its column.</summary>
    Private Shared Function CellLines(ByVal g As Graphics, ByVal cells As String(), ByVal font As Font, ByVal lefts As Single()) As List(Of String)()
        ' Each cell is wrapped to its column width minus 4 points of padding, using the cell's
        ' index to find its edges in lefts.
        Return cells.Select(Function(c, i) rptContactListPortrait.WrapLines(g, c, font, lefts(i + 1) - lefts(i) - 4)).ToArray()
    End Function

    Private Shared Function RowHeight(ByVal g As Graphics, ByVal cells As String(), ByVal font As Font, ByVal lefts As Single()) As Single
        ' The row height is the largest line count times the line height plus 4; for example, 3
        ' lines at 12 points give 40.
        Return CellLines(g, cells, font, lefts).Max(Function(l) l.Count) * font.GetHeight(g) + 4
    End Function

    ''' <summary>Draws one row of cells with its grid lines and returns the y under it.</summary>
    Private Shared Function DrawRow(ByVal g As Graphics, ByVal cells As String(), ByVal font As Font, ByVal lefts As Single(),
                                    ByVal y As Single, ByVal bottom As Single, ByVal shaded As Boolean) As Single
        Dim lines As List(Of String)() = CellLines(g, cells, font, lefts)
        Dim lh As Single = font.GetHeight(g)
        ' The row height is capped at the space left above bottom, so a cut row ends at the footer
        ' line.
        Dim h As Single = Math.Min(lines.Max(Function(l) l.Count) * lh + 4, bottom - y)
        Dim right As Single = lefts(lefts.Length - 1)
        If shaded Then g.FillRectangle(Brushes.Gainsboro, lefts(0), y, right - lefts(0), h)
        For i As Integer = 0 To cells.Length - 1
            For n As Integer = 0 To lines(i).Count - 1
                ' A line that would cross the row's lower edge is skipped, so a cut row shows only
                ' whole lines.
                If y + 2 + (n + 1) * lh > y + h Then Exit For
                g.DrawString(lines(i)(n), font, Brushes.Black, lefts(i) + 2, y + 2 + n * lh)
            Next
            g.DrawRectangle(Pens.Gray, lefts(i), y, lefts(i + 1) - lefts(i), h)
        Next
        Return y + h
    End Function

    ''' <summary>
    ''' This releases the four fonts this document owns.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            fontTitle.Dispose()
            fontHead.Dispose()
            fontText.Dispose()
            fontSmall.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
