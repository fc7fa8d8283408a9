' Stand-in for the maker's print library ComPrintLibrary.DialogPrint: the print preview the program's
' reports (PrintDocument classes that draw their own pages) are shown in, with a button that prints them.
Imports System.Drawing.Printing

Namespace ComPrintLibrary

    ''' <summary>印刷プレビュー：帳票をページ単位で表示し、印刷ボタンでプリンタへ送る</summary>
    Public Class DialogPrint
        Inherits Form

        Private ReadOnly report As PrintDocument
        Private ReadOnly preview As New PrintPreviewControl()
        Private ReadOnly tsMenu As New ToolStrip()
        Private ReadOnly tsbPrint As New ToolStripButton("印刷(&P)")
        Private ReadOnly tsbPrev As New ToolStripButton("前ページ")
        Private ReadOnly tsbNext As New ToolStripButton("次ページ")
        Private ReadOnly tslPage As New ToolStripLabel()
        Private ReadOnly tscZoom As New ToolStripComboBox()
        Private ReadOnly tsbExit As New ToolStripButton("閉じる(&X)")
        Private pageCount As Integer

        ''' <summary>
        ''' title: the window's caption; report: the document to show. Every caller passes False as the
        ''' third argument of the maker's dialog; what it switched is not known, and it changes nothing here.
        ''' </summary>
        Public Sub New(ByVal title As String, ByVal report As PrintDocument, ByVal flag As Boolean)
            Me.report = report
            Me.Text = title
            Me.Size = New Size(900, 760)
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
            preview.Document = report
            Controls.Add(preview)
            Controls.Add(tsMenu)

            AddHandler tsbPrint.Click, AddressOf tsbPrint_Click
            AddHandler tsbPrev.Click, Sub() ShowPage(preview.StartPage - 1)
            AddHandler tsbNext.Click, Sub() ShowPage(preview.StartPage + 1)
            AddHandler tscZoom.SelectedIndexChanged, AddressOf tscZoom_SelectedIndexChanged
            AddHandler tsbExit.Click, Sub() Close()
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            ' The pages are counted once through a preview controller, so that paging stops at the last.
            Dim controller As New PreviewPrintController()
            Dim previous As PrintController = report.PrintController
            report.PrintController = controller
            report.Print()
            report.PrintController = previous
            pageCount = controller.GetPreviewPageInfo().Length
            For Each p As PreviewPageInfo In controller.GetPreviewPageInfo()
                p.Image.Dispose()
            Next
            ShowPage(0)
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Escape Then Close()
            If e.KeyCode = Keys.PageDown Then ShowPage(preview.StartPage + 1)
            If e.KeyCode = Keys.PageUp Then ShowPage(preview.StartPage - 1)
            MyBase.OnKeyDown(e)
        End Sub

        Private Sub ShowPage(ByVal index As Integer)
            index = Math.Max(0, Math.Min(index, pageCount - 1))
            preview.StartPage = index
            tslPage.Text = String.Format("{0} / {1} ページ", index + 1, pageCount)
            tsbPrev.Enabled = 0 < index
            tsbNext.Enabled = index < pageCount - 1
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
            Using dlg As New PrintDialog()
                dlg.Document = report
                dlg.UseEXDialog = True
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                Try
                    report.Print()
                Catch ex As Exception
                    MsgBox("印刷できませんでした。" & vbLf & vbLf & ex.Message, MsgBoxStyle.Exclamation, Text)
                End Try
            End Using
        End Sub

    End Class

End Namespace
