Imports System.Drawing.Printing

''' <summary>
''' 購買履歴一覧の帳票：選択された売上を一行ずつ、A4縦の用紙に表形式で描く（最後のページに合計）。
''' </summary>
Public Class rptSalesList
    Inherits PrintDocument

    ''' <summary>一行分の印刷データ（金額は書式なしの数値文字列）</summary>
    Public Class PrintData
        Public Property SalesDate As String
        Public Property CustomerName As String
        Public Property OfficialName As String
        Public Property ProductName As String
        Public Property Subtotal As String
        Public Property Adjust As String
        Public Property Total As String
        Public Property Tax As String
        Public Property TantouName As String
        Public Property Memo As String
    End Class

    ''' <summary>列の見出し、幅（用紙幅に対する割合）、右寄せか</summary>
    Private Shared ReadOnly Headers As String() = {"売上日", "顧客名", "関係者名", "商品名", "小計", "調整額", "合計", "内消費税額", "売上入力", "備考"}
    ''' <summary>
    ''' There are ten fractions summing to 1.00. The array must stay the same length as Headers,
    ''' because DrawLine indexes both with one column number.
    ''' </summary>
    Private Shared ReadOnly Widths As Single() = {0.14F, 0.13F, 0.08F, 0.17F, 0.08F, 0.07F, 0.08F, 0.08F, 0.08F, 0.09F}
    ''' <summary>
    ''' Columns 4 to 7 (小計 to 内消費税額) are right-aligned and get a sum in the total row.
    ''' </summary>
    Private Const FirstAmountColumn As Integer = 4
    Private Const LastAmountColumn As Integer = 7

    ''' <summary>
    ''' Holds the caller's list reference. Rows are read from it at print time, not when the
    ''' document is created.
    ''' </summary>
    Private ReadOnly rows As List(Of PrintData)
    Private ReadOnly bodyFont As New Font(FontFamily.GenericSansSerif, 6.5F)
    Private ReadOnly titleFont As New Font(FontFamily.GenericSansSerif, 14.0F, FontStyle.Bold)
    ''' <summary>
    ''' Carries the printing position from one OnPrintPage call to the next, so each page continues
    ''' where the last one stopped.
    ''' </summary>
    Private nextRow As Integer
    Private pageNumber As Integer

    Public Sub New(ByVal data As List(Of PrintData))
        rows = data
        DocumentName = "購買履歴一覧"
        ' 縦置き：Mono のプレビューは横置きの用紙を回さずに描く
        DefaultPageSettings.Margins = New Margins(30, 30, 40, 40)
        ' PaperSize is in hundredths of an inch: 827 × 1169 is A4 (8.27 × 11.69 in), and width
        ' below height makes it portrait.
        DefaultPageSettings.PaperSize = New PaperSize("A4", 827, 1169)
    End Sub

    ''' <summary>一行の各欄の文字（金額欄は 1,234 の形）</summary>
    Private Shared Function Cells(ByVal d As PrintData) As String()
        Return {d.SalesDate, d.CustomerName, d.OfficialName, d.ProductName, Amount(d.Subtotal), Amount(d.Adjust),
                Amount(d.Total), Amount(d.Tax), d.TantouName, d.Memo}
    End Function

    Private Shared Function Amount(ByVal s As String) As String
        ' Numeric text becomes a whole number with group separators, e.g. "1234" → "1,234".
        ' Non-numeric text, including empty, is returned unchanged.
        Return If(IsNumeric(s), CDec(s).ToString("N0"), s)
    End Function

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        ' プレビューの後に印刷しても先頭から
        nextRow = 0
        ' Page numbers also restart at 1 for each print or preview run.
        pageNumber = 0
        MyBase.OnBeginPrint(e)
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        ' Calls the base first so any PrintPage handlers run before the table is drawn.
        MyBase.OnPrintPage(e)
        Dim g As Graphics = e.Graphics
        Dim area As Rectangle = e.MarginBounds
        ' Row height is the body font's height plus 6 units of padding.
        Dim lineHeight As Single = bodyFont.GetHeight(g) + 6
        pageNumber += 1

        ' 表題・印刷日・ページ
        g.DrawString("購買履歴一覧", titleFont, Brushes.Black, area.Left, area.Top)
        Dim right As New StringFormat With {.Alignment = StringAlignment.Far}
        g.DrawString(String.Format("印刷日 {0:yyyy/MM/dd}　{1} ページ", Now, pageNumber), bodyFont, Brushes.Black,
                     New RectangleF(area.Left, area.Top + 6, area.Width, lineHeight), right)
        ' The table starts 10 units below the title's height.
        Dim y As Single = area.Top + titleFont.GetHeight(g) + 10

        DrawLine(g, area, y, lineHeight, Headers, True)
        y += lineHeight

        ' A row is drawn only if another line still fits below it, which keeps room for the total
        ' row on the last page.
        Do While nextRow < rows.Count AndAlso y + lineHeight * 2 <= area.Bottom
            DrawLine(g, area, y, lineHeight, Cells(rows(nextRow)), False)
            y += lineHeight
            nextRow += 1
        Loop

        ' While rows remain, this page ends and another is requested. The total row is drawn only
        ' on the final page.
        If nextRow < rows.Count Then
            e.HasMorePages = True
            Return
        End If

        ' 合計行
        Dim sums(Headers.Length - 1) As String
        ' The other cells stay Nothing, which DrawLine draws as "".
        sums(0) = String.Format("合計 {0:N0}件", rows.Count)
        For c As Integer = FirstAmountColumn To LastAmountColumn
            Dim sum As Decimal = 0
            For Each d As PrintData In rows
                ' Sums the formatted cell text with commas removed, e.g. "1,234" → 1234, so each
                ' row adds its value as printed. If() turns a Nothing cell into "".
                Dim s As String = If(Cells(d)(c), "").Replace(",", "")
                If IsNumeric(s) Then sum += CDec(s)
            Next
            sums(c) = sum.ToString("N0")
        Next
        DrawLine(g, area, y, lineHeight, sums, True)
        ' Reached only after every row is drawn. An empty list prints one page with the header and
        ' a total of 0件.
        e.HasMorePages = False
    End Sub

    ''' <summary>罫線で囲んだ一行を描く</summary>
    Private Sub DrawLine(ByVal g As Graphics, ByVal area As Rectangle, ByVal y As Single, ByVal height As Single,
                         ByVal texts As String(), ByVal shaded As Boolean)
        Dim x As Single = area.Left
        For c As Integer = 0 To Headers.Length - 1
            ' Each cell's width is its fraction of the margin width, and x advances by that width.
            Dim cell As New RectangleF(x, y, area.Width * Widths(c), height)
            ' Only the header and total rows are shaded.
            If shaded Then g.FillRectangle(Brushes.Gainsboro, cell)
            g.DrawRectangle(Pens.Gray, cell.X, cell.Y, cell.Width, cell.Height)
            Dim f As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter,
                                            .FormatFlags = StringFormatFlags.NoWrap}
            If FirstAmountColumn <= c AndAlso c <= LastAmountColumn Then f.Alignment = StringAlignment.Far
            ' Text is inset 2 units from each side so it does not touch the border.
            Dim inner As New RectangleF(cell.X + 2, cell.Y, cell.Width - 4, cell.Height)
            g.DrawString(If(texts(c), ""), bodyFont, Brushes.Black, inner, f)
            x += cell.Width
        Next
    End Sub

    ''' <summary>
    ''' The two fonts are created by this document and are released only when disposing is True.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            bodyFont.Dispose()
            titleFont.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
