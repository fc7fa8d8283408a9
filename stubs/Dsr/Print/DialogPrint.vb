' Stand-in for the maker's print library ComPrintLibrary.DialogPrint: the print preview the program's
' reports (PrintDocument classes that draw their own pages) are shown in, with a button that prints them.
Imports System.Drawing.Printing

Namespace ComPrintLibrary

    ''' <summary>
    ''' 印刷プレビュー：帳票のページを PrintPreviewControl に表示し、印刷ボタンでプリンタへ送る。
    ''' The report is drawn once, page by page, onto images of its page size; the preview and the printer
    ''' get those images. On Mono the preview's own rendering cuts landscape pages, and the printer's
    ''' graphics draws text at another size than it measures it.
    ''' </summary>
    Public Class DialogPrint
        Inherits Form

        ''' <summary>Pixels of the page images per 1/100 inch of the page.</summary>
        Private Const Scale As Integer = 2

        Private ReadOnly report As PrintDocument
        Private ReadOnly preview As New PrintPreviewControl()
        Private ReadOnly tsMenu As New ToolStrip()
        Private ReadOnly tsbPrint As New ToolStripButton("印刷(&P)")
        Private ReadOnly tsbPrev As New ToolStripButton("前ページ")
        Private ReadOnly tsbNext As New ToolStripButton("次ページ")
        Private ReadOnly tslPage As New ToolStripLabel()
        Private ReadOnly tscZoom As New ToolStripComboBox()
        Private ReadOnly tsbExit As New ToolStripButton("閉じる(&X)")
        Private pages As New List(Of Image)
        Private pageSize As Size

        ''' <summary>
        ''' title: the window's caption; report: the document to show. Every caller passes False as the
        ''' third argument of the maker's dialog; what it switched is not known, and it changes nothing here.
        ''' </summary>
        Public Sub New(ByVal title As String, ByVal report As PrintDocument, ByVal flag As Boolean)
            Me.report = report
            Me.Text = title
            Me.Size = New Size(880, 700)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ShowInTaskbar = False
            Me.KeyPreview = True

            tscZoom.DropDownStyle = ComboBoxStyle.DropDownList
            tscZoom.Items.AddRange(New Object() {"全体", "50%", "75%", "100%", "150%"})
            tscZoom.SelectedIndex = 0
            tsbExit.Alignment = ToolStripItemAlignment.Right
            tsMenu.Items.AddRange(New ToolStripItem() {tsbPrint, New ToolStripSeparator(), tsbPrev, tslPage, tsbNext,
                                                        New ToolStripSeparator(), tscZoom, tsbExit})
            preview.Dock = DockStyle.Fill
            preview.AutoZoom = True
            Controls.Add(preview)
            Controls.Add(tsMenu)

            AddHandler tsbPrint.Click, AddressOf tsbPrint_Click
            AddHandler tsbPrev.Click, Sub() ShowPage(preview.StartPage - 1)
            AddHandler tsbNext.Click, Sub() ShowPage(preview.StartPage + 1)
            AddHandler tscZoom.SelectedIndexChanged, AddressOf tscZoom_SelectedIndexChanged
            AddHandler tsbExit.Click, Sub() Close()
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            Dim previous As PrintController = report.PrintController
            report.PrintController = New PageImageController(Me)
            Try
                report.Print()
            Catch ex As InvalidPrinterException
                ' The pages are laid out on the printer's paper, as in the maker's preview.
                MsgBox("プリンタが設定されていないため、印刷プレビューを表示できません。", MsgBoxStyle.Exclamation, Text)
                BeginInvoke(New Action(AddressOf Close))
            End Try
            report.PrintController = previous

            Dim view As PrintDocument = PagesDocument(False)
            view.DefaultPageSettings.PaperSize = New PaperSize("Page", pageSize.Width, pageSize.Height)
            preview.Document = view
            ShowPage(0)
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Escape Then Close()
            If e.KeyCode = Keys.PageDown Then ShowPage(preview.StartPage + 1)
            If e.KeyCode = Keys.PageUp Then ShowPage(preview.StartPage - 1)
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            For Each p As Image In pages
                p.Dispose()
            Next
            MyBase.OnFormClosed(e)
        End Sub

        ''' <summary>A document whose pages are the report's page images, each filling its page.</summary>
        Private Function PagesDocument(ByVal landscape As Boolean) As PrintDocument
            Dim doc As New PrintDocument()
            doc.DocumentName = report.DocumentName
            doc.DefaultPageSettings.Landscape = landscape
            doc.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
            Dim i As Integer = 0
            AddHandler doc.BeginPrint, Sub() i = 0
            AddHandler doc.PrintPage,
                Sub(s As Object, ev As PrintPageEventArgs)
                    If i < pages.Count Then ev.Graphics.DrawImage(pages(i), PageBounds(ev))
                    i += 1
                    ev.HasMorePages = i < pages.Count
                End Sub
            Return doc
        End Function

        ''' <summary>The page's bounds, turned for a landscape page: Mono gives it the paper's upright bounds (its margin bounds are turned).</summary>
        Private Shared Function PageBounds(ByVal e As PrintPageEventArgs) As Rectangle
            Dim b As Rectangle = e.PageBounds
            If e.PageSettings.Landscape AndAlso b.Width < b.Height Then b = New Rectangle(b.X, b.Y, b.Height, b.Width)
            Return b
        End Function

        Private Sub ShowPage(ByVal index As Integer)
            index = Math.Max(0, Math.Min(index, pages.Count - 1))
            preview.StartPage = index
            tslPage.Text = String.Format("{0} / {1} ページ", index + 1, pages.Count)
            tsbPrev.Enabled = 0 < index
            tsbNext.Enabled = index < pages.Count - 1
        End Sub

        Private Sub tscZoom_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            If tscZoom.SelectedIndex = 0 Then
                preview.AutoZoom = True
            Else
                preview.AutoZoom = False
                preview.Zoom = CDbl(tscZoom.Text.TrimEnd("%"c)) / 100
            End If
        End Sub

        Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs)
            Using doc As PrintDocument = PagesDocument(pageSize.Width > pageSize.Height), dlg As New PrintDialog()
                dlg.Document = doc
                dlg.UseEXDialog = True
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                Try
                    doc.Print()
                Catch ex As Exception
                    MsgBox("印刷できませんでした。" & vbLf & vbLf & ex.Message, MsgBoxStyle.Exclamation, Text)
                End Try
            End Using
        End Sub

        ''' <summary>Draws each page of the report on an image of the page's size (turned for landscape).</summary>
        Private Class PageImageController
            Inherits PrintController

            Private ReadOnly owner As DialogPrint
            Private g As Graphics

            Public Sub New(ByVal owner As DialogPrint)
                Me.owner = owner
            End Sub

            Public Overrides Function OnStartPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs) As Graphics
                Dim size As Size = PageBounds(e).Size
                owner.pageSize = size
                Dim image As New Bitmap(size.Width * Scale, size.Height * Scale)
                image.SetResolution(100, 100)
                owner.pages.Add(image)
                g = Graphics.FromImage(image)
                g.Clear(Color.White)
                g.ScaleTransform(Scale, Scale)
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
                Return g
            End Function

            Public Overrides Sub OnEndPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs)
                g.Dispose()
                MyBase.OnEndPage(document, e)
            End Sub
        End Class

    End Class

End Namespace
