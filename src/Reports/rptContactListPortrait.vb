Imports System.Drawing.Printing

''' <summary>
''' 対応履歴の印刷（縦型、A4縦）：対応履歴ごとに見出し（顧客・ご担当・概要・対応分類・担当者・
''' 期限・完了状態・関連ファイル）と、内容を1件ずつ全文で。長い内容は次のページへ続ける。
''' </summary>
Public Class rptContactListPortrait
    Inherits PrintDocument

    ''' <summary>印刷する内容1件（対応一覧の抽出SQLの1行）</summary>
    Public Class PrintData
        ''' <summary>
        ''' Each property is read from one row of the query through ma, with the default given
        ''' beside the column name.
        ''' </summary>
        Public ReadOnly Property ContactId As Long
        Public ReadOnly Property CustomerCode As String
        Public ReadOnly Property CustomerName As String
        Public ReadOnly Property OfficialName As String
        Public ReadOnly Property Title As String
        Public ReadOnly Property ContactFolderName As String
        Public ReadOnly Property LimitDate As String
        Public ReadOnly Property Status As String
        Public ReadOnly Property SDate As String
        Public ReadOnly Property Detail As String
        Public ReadOnly Property WriterName As String
        Public ReadOnly Property FileNames As String
        ''' <summary>読んだときは TANTOU_ID（"&lt;1&gt;&lt;5&gt;"）、呼び出し元が担当者名に置き換える</summary>
        Public Property TantouName As String

        Public Sub New(ByVal ma As Dsr.DB.MDBAssist)
            ContactId = CLng(ma("CONTACT_ID", -1))
            CustomerCode = CStr(ma("CUSTOMER_CODE", ""))
            CustomerName = CStr(ma("CUSTOMER_NAME", ""))
            OfficialName = CStr(ma("OFFICIAL_NAME", ""))
            Title = CStr(ma("TITLE", ""))
            ContactFolderName = CStr(ma("CONTACT_FOLDER_NAME", ""))
            ' This holds the raw TANTOU_ID text until the caller replaces it with the staff names.
            TantouName = CStr(ma("TANTOU_ID", "<-1>"))
            Dim ld As String = CStr(ma("LIMIT_DATE", ""))
            ' A LIMIT_DATE that is not a date, including an empty one, prints as empty.
            LimitDate = If(IsDate(ld), CDate(ld).ToString("yyyy/MM/dd"), "")
            ' A STATUS of 1 prints as 済 and any other value prints as 未.
            Status = If(CInt(ma("STATUS", 0)) = 1, "済", "未")
            Dim sd As String = CStr(ma("SDATE", ""))
            ' The date prints with its weekday and the time to the minute, or as empty when it is
            ' not a date.
            SDate = If(IsDate(sd), CDate(sd).ToString("yyyy/MM/dd(ddd) HH:mm"), "")
            Detail = CStr(ma("DETAIL", ""))
            WriterName = CStr(ma("WRITER_NAME", ""))
            ' Only the file names are kept, without their folders, joined by ", ".
            FileNames = String.Join(", ", Utility.Attachment.GetFIleInfos(CStr(ma("FILE_PATH", ""))).Select(Function(f) System.IO.Path.GetFileName(f.FilePath)))
        End Sub
    End Class

    ''' <summary>One paragraph of the page: a header line, an entry's heading or its text.</summary>
    Private Class Block
        ''' <summary>
        ''' A Block is one paragraph as it is laid out: Indent shifts the text right, Shaded adds a
        ''' grey band and marks a header line that must stay on one page, and SpaceBefore adds a gap
        ''' only when the block starts below the top of a page.
        ''' </summary>
        Public Text As String
        Public Font As Font
        Public Indent As Single
        Public Shaded As Boolean
        Public SpaceBefore As Single
        ''' <summary>The text broken into the lines that fit the width, when it is first printed.</summary>
        Public Lines As List(Of String)
    End Class

    Private ReadOnly datas As List(Of PrintData)
    Private ReadOnly fontTitle As New Font("MS UI Gothic", 14, FontStyle.Bold)
    Private ReadOnly fontHead As New Font("MS UI Gothic", 10, FontStyle.Bold)
    Private ReadOnly fontText As New Font("MS UI Gothic", 10)
    Private ReadOnly fontSmall As New Font("MS UI Gothic", 8)
    ''' <summary>
    ''' The blocks are rebuilt by OnBeginPrint; each block's Lines is filled when the block is first
    ''' reached, because wrapping needs the page's Graphics.
    ''' </summary>
    Private blocks As List(Of Block)
    ''' <summary>
    ''' blockIndex and lineIndex are where the next page resumes; a lineIndex above 0 means a long
    ''' text was cut partway through.
    ''' </summary>
    Private blockIndex As Integer
    Private lineIndex As Integer
    Private pageNo As Integer
    Private printed As Date

    Public Sub New(ByVal datas As List(Of PrintData))
        Me.datas = datas
        Me.DocumentName = "対応履歴"
        Me.DefaultPageSettings.Margins = New Margins(60, 60, 50, 50)
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        blocks = New List(Of Block)
        ' Starting at Long.MinValue makes the first entry begin a contact header.
        Dim lastId As Long = Long.MinValue
        For Each d As PrintData In datas
            ' The entries of one contact come one after another: its header goes before the first.
            If d.ContactId <> lastId Then
                ' Because this compares only with the previous entry, the list must keep each
                ' contact's entries together, or that contact's header is repeated.
                lastId = d.ContactId
                Dim head As String = String.Format("顧客：{0} {1}　　ご担当：{2}", d.CustomerCode, d.CustomerName, d.OfficialName)
                ' A 14-point gap separates contacts, except before the very first block.
                blocks.Add(New Block With {.Text = head, .Font = fontHead, .Shaded = True, .SpaceBefore = If(blocks.Count = 0, 0, 14)})
                blocks.Add(New Block With {.Text = "概要：" & d.Title, .Font = fontText, .Shaded = True})
                blocks.Add(New Block With {.Text = String.Format("対応分類：{0}　　担当者：{1}　　対応期限：{2}　　完了状態：{3}",
                                                                 d.ContactFolderName, d.TantouName, d.LimitDate, d.Status), .Font = fontText, .Shaded = True})
                ' The related-files line is added only when the entry has files.
                If d.FileNames <> "" Then blocks.Add(New Block With {.Text = "関連ファイル：" & d.FileNames, .Font = fontText, .Shaded = True})
            End If
            ' Each entry's heading is indented 8 and its text 20, so the entries sit inside the
            ' contact's shaded header.
            blocks.Add(New Block With {.Text = String.Format("{0}　記入者：{1}", d.SDate, d.WriterName), .Font = fontHead, .Indent = 8, .SpaceBefore = 6})
            blocks.Add(New Block With {.Text = d.Detail.Replace(vbCrLf, vbLf), .Font = fontText, .Indent = 20})
        Next
        ' Building new Blocks above and resetting these indexes lets a preview and then a print
        ' each start over, with lines wrapped again for the new Graphics.
        blockIndex = 0
        lineIndex = 0
        pageNo = 0
        printed = Now
        MyBase.OnBeginPrint(e)
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim g As Graphics = e.Graphics
        Dim area As Rectangle = e.MarginBounds
        pageNo += 1

        g.DrawString("対応履歴", fontTitle, Brushes.Black, area.Left, area.Top)
        Dim stamp As String = "印刷日時：" & printed.ToString("yyyy/MM/dd HH:mm")
        g.DrawString(stamp, fontSmall, Brushes.Black, area.Right - g.MeasureString(stamp, fontSmall).Width, area.Top + 8)
        Dim y As Single = area.Top + fontTitle.GetHeight(g) + 4
        g.DrawLine(Pens.Black, area.Left, y, area.Right, y)
        y += 8
        Dim bottom As Single = area.Bottom - fontSmall.GetHeight(g) - 6
        ' pageTop is where blocks start on this page, so y = pageTop means nothing has been drawn
        ' on the page yet.
        Dim pageTop As Single = y

        While blockIndex < blocks.Count
            Dim b As Block = blocks(blockIndex)
            ' The text is wrapped to the margin width minus the block's indent.
            If b.Lines Is Nothing Then b.Lines = WrapLines(g, b.Text, b.Font, area.Width - b.Indent)
            Dim h As Single = b.Font.GetHeight(g)
            ' SpaceBefore applies only where a block starts and only below the page top, so a
            ' block that opens a page or continues onto it gets no gap.
            If lineIndex = 0 AndAlso y > pageTop Then
                y += b.SpaceBefore
                ' A header line is not split over two pages.
                If b.Shaded AndAlso y + h * b.Lines.Count > bottom Then Exit While
            End If

            ' A long text goes on on the next page, line by line.
            While lineIndex < b.Lines.Count AndAlso (y + h <= bottom OrElse y = pageTop)
                ' The y = pageTop condition lets at least one line print on an empty page, so a
                ' line taller than the room cannot stall printing.
                If b.Shaded Then g.FillRectangle(Brushes.Gainsboro, area.Left, y, area.Width, h)
                g.DrawString(b.Lines(lineIndex), b.Font, Brushes.Black, area.Left + b.Indent, y)
                y += h
                lineIndex += 1
            End While
            ' lineIndex is kept when a text is cut, so the next page continues from the first line
            ' not yet printed.
            If lineIndex < b.Lines.Count Then Exit While
            blockIndex += 1
            lineIndex = 0
        End While

        Dim pageText As String = pageNo & " ページ"
        g.DrawString(pageText, fontSmall, Brushes.Black, area.Left + (area.Width - g.MeasureString(pageText, fontSmall).Width) / 2, area.Bottom - fontSmall.GetHeight(g))
        ' Printing continues while blocks remain.
        e.HasMorePages = blockIndex < blocks.Count
    End Sub

    ''' <summary>
    ''' The text broken into lines no wider than width (at its line breaks, and wherever a line is full).
    ''' Each line is drawn at a point: Mono's printing draws no text laid out in a rectangle, and its
    ''' count of the characters that fit a rectangle is not reliable.
    ''' </summary>
    Friend Shared Function WrapLines(ByVal g As Graphics, ByVal text As String, ByVal font As Font, ByVal width As Single) As List(Of String)
        ' An empty paragraph still adds one empty line, because the Do loop runs once before
        ' testing, so blank lines in a text keep their space.
        Dim lines As New List(Of String)
        For Each paragraph As String In text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
            Dim rest As String = paragraph
            Do
                ' FitCount returns at least 1 for non-empty text, so rest shrinks on every pass
                ' and the loop ends.
                Dim n As Integer = FitCount(g, rest, font, width)
                ' Trailing spaces at a break are removed, while the next line keeps any leading
                ' spaces.
                lines.Add(rest.Substring(0, n).TrimEnd())
                rest = rest.Substring(n)
            Loop While rest <> ""
        Next
        Return lines
    End Function

    ''' <summary>How many characters of text fit in width (at least one).</summary>
    Private Shared Function FitCount(ByVal g As Graphics, ByVal text As String, ByVal font As Font, ByVal width As Single) As Integer
        ' When the whole text fits, one measurement is enough.
        If g.MeasureString(text, font).Width <= width Then Return text.Length
        ' A binary search finds the longest prefix that fits. low starts at 1, so a single
        ' character wider than width still moves the text on.
        Dim low As Integer = 1, high As Integer = text.Length
        While low < high
            ' Rounding middle up makes low = middle move forward. For example, with 10 characters
            ' where 6 fit, the middles tried are 6 (fits), 8 (too wide) and 7 (too wide), and the
            ' result is 6.
            Dim middle As Integer = (low + high + 1) \ 2
            If g.MeasureString(text.Substring(0, middle), font).Width <= width Then low = middle Else high = middle - 1
        End While
        Return low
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
