''' <summary>
''' 関連ファイルの一覧：ファイルをアイコンで並べ、クリックで開く。ReadOnly でなければ
''' 追加（ボタン、ファイルのドロップ）と削除ができ、一覧は GetXmlString の XML で保存する。
''' </summary>
Public Class ucAttachment
    Inherits UserControl

    ''' <summary>
    ''' Each item's Tag holds the file's full path and its image index points into il; GetXmlString,
    ''' AddFile, RemoveSelected and lv_ItemActivate all work from the Tag.
    ''' </summary>
    Private ReadOnly lv As New ListView With {.Dock = DockStyle.Fill, .View = View.LargeIcon, .MultiSelect = True,
                                              .ShowItemToolTips = True, .HideSelection = False}
    ''' <summary>
    ''' Holds one drawn icon per added file, in the order the files were added, so an item's image
    ''' index is its icon's position in this list.
    ''' </summary>
    Private ReadOnly il As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit}
    Private ReadOnly tsEdit As New ToolStrip With {.Dock = DockStyle.Right, .GripStyle = ToolStripGripStyle.Hidden,
                                                   .LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow}
    Private ReadOnly tsbAdd As New ToolStripButton("追加") With {.DisplayStyle = ToolStripItemDisplayStyle.Text}
    Private ReadOnly tsbRemove As New ToolStripButton("削除") With {.DisplayStyle = ToolStripItemDisplayStyle.Text}
    ''' <summary>
    ''' Backs ReadOnly; RemoveSelected reads it, so the Delete key does nothing while the list is
    ''' read-only.
    ''' </summary>
    Private _readOnly As Boolean

    Public Sub New()
        lv.LargeImageList = il
        tsEdit.Items.AddRange(New ToolStripItem() {tsbAdd, tsbRemove})
        Controls.Add(lv)
        Controls.Add(tsEdit)
        Me.BorderStyle = BorderStyle.FixedSingle
        ' Set before any file is added, because MakeIcon draws each icon at il.ImageSize.
        Me.IconSize = New Size(32, 32)
        ' Goes through the property setter, so the toolbar, the drop target and the activation
        ' mode all start in the editable state.
        Me.ReadOnly = False

        AddHandler lv.ItemActivate, AddressOf lv_ItemActivate
        AddHandler lv.KeyDown, AddressOf lv_KeyDown
        AddHandler lv.DragEnter, AddressOf lv_DragEnter
        AddHandler lv.DragDrop, AddressOf lv_DragDrop
        AddHandler tsbAdd.Click, AddressOf tsbAdd_Click
        AddHandler tsbRemove.Click, Sub() RemoveSelected()
    End Sub

    ''' <summary>アイコンの大きさ</summary>
    Public Property IconSize As Size
        Get
            Return il.ImageSize
        End Get
        Set(ByVal value As Size)
            il.ImageSize = value
        End Set
    End Property

    ''' <summary>True なら表示と開くだけ（追加・削除なし、1クリックで開く）</summary>
    Public Property [ReadOnly] As Boolean
        Get
            Return _readOnly
        End Get
        Set(ByVal value As Boolean)
            _readOnly = value
            tsEdit.Visible = Not value
            lv.AllowDrop = Not value
            ' Standard activation opens an item on double-click; OneClick lets a read-only list
            ' open files with a single click.
            lv.Activation = If(value, ItemActivation.OneClick, ItemActivation.Standard)
        End Set
    End Property

    ''' <summary>一覧を空にする</summary>
    Public Sub Clear()
        lv.Items.Clear()
        ' Both lists are emptied together; clearing only the items would leave old icons behind
        ' and shift the index the next AddFile gives.
        il.Images.Clear()
    End Sub

    ''' <summary>XML（Utility.Attachment の形式）のファイルを一覧にする</summary>
    Public Sub SetItems(ByVal xml As String)
        Clear()
        For Each f As Utility.Attachment.FileInfo In Utility.Attachment.GetFIleInfos(xml)
            ' A path listed twice in the XML shows only once, because AddFile skips a path that is
            ' already present.
            AddFile(f.FilePath)
        Next
    End Sub

    ''' <summary>一覧のファイルを保存用のXMLにする（0件なら空文字）</summary>
    Public Function GetXmlString() As String
        Return Utility.Attachment.ToXmlString(lv.Items.Cast(Of ListViewItem).Select(Function(i) CStr(i.Tag)))
    End Function

    Private Sub AddFile(ByVal path As String)
        ' Paths are compared as exact strings, so "C:\a.txt" and "c:\a.txt" count as two files; a
        ' repeated path returns before any icon is made.
        If lv.Items.Cast(Of ListViewItem).Any(Function(i) CStr(i.Tag) = path) Then Return
        il.Images.Add(MakeIcon(path))
        ' The new icon is the last image, so its index is Count - 1; for example, the third file
        ' added gets image 2.
        Dim item As New ListViewItem(System.IO.Path.GetFileName(path), il.Images.Count - 1)
        item.Tag = path
        item.ToolTipText = path
        lv.Items.Add(item)
    End Sub

    ''' <summary>An added or removed file is an edit of the form that checks for edits.</summary>
    Private Sub NotifyChanged()
        Dim f As BaseForm = TryCast(FindForm(), BaseForm)
        ' Only a BaseForm with CheckChanged set is marked as changed; inside any other form the
        ' edit is not reported.
        If f IsNot Nothing AndAlso f.CheckChanged Then f.IsChanged = True
    End Sub

    Private Sub RemoveSelected()
        ' The read-only check is needed here because lv_KeyDown calls this method without one.
        If _readOnly OrElse lv.SelectedItems.Count = 0 Then Return
        ' The selection is copied first, because removing items while enumerating SelectedItems
        ' itself would change that collection under the loop.
        For Each item As ListViewItem In lv.SelectedItems.Cast(Of ListViewItem).ToList()
            lv.Items.Remove(item)
        Next
        NotifyChanged()
    End Sub

    Private Sub lv_ItemActivate(ByVal sender As Object, ByVal e As EventArgs)
        For Each item As ListViewItem In lv.SelectedItems
            Dim path As String = CStr(item.Tag)
            ' A path may be a file or a folder; a missing one gets a message, and the loop goes on
            ' to the other selected items.
            If Not System.IO.File.Exists(path) AndAlso Not System.IO.Directory.Exists(path) Then
                MsgBox("ファイルが見つかりません。" & vbLf & vbLf & path, MsgBoxStyle.Information, "関連ファイル")
                Continue For
            End If
            Utility.Execute.OpenPath(path)
        Next
    End Sub

    Private Sub lv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Delete Then RemoveSelected()
    End Sub

    Private Sub lv_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
        ' Only file-list drops are accepted, and they are shown as a copy; anything else gets None
        ' and never reaches lv_DragDrop.
        e.Effect = If(e.Data.GetDataPresent(DataFormats.FileDrop), DragDropEffects.Copy, DragDropEffects.None)
    End Sub

    Private Sub lv_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        ' TryCast gives Nothing when the data is not a string array, and the drop is then ignored.
        Dim files As String() = TryCast(e.Data.GetData(DataFormats.FileDrop), String())
        If files Is Nothing Then Return
        For Each f As String In files
            AddFile(f)
        Next
        NotifyChanged()
    End Sub

    Private Sub tsbAdd_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim path As String = ""
        ' Returns without change when the dialog reports no choice; otherwise path holds the
        ' chosen file.
        If Not Utility.FileIO.OpenFileDialog(FindForm(), "関連ファイルを選択してください。", "すべてのファイル(*.*)|*.*", path) Then Return
        AddFile(path)
        NotifyChanged()
    End Sub

    ''' <summary>A page with its corner folded and the file's extension on it.</summary>
    Private Function MakeIcon(ByVal path As String) As Image
        Dim s As Size = il.ImageSize
        Dim bmp As New Bitmap(s.Width, s.Height)
        Dim ext As String = System.IO.Path.GetExtension(path).TrimStart("."c).ToUpperInvariant()
        Using g As Graphics = Graphics.FromImage(bmp)
            ' For a 32 by 32 icon, w = 24, x = 4 and fold = 8, so the page spans from 4 to 27
            ' across and its cut corner runs from (20,0) to (27,8).
            Dim w As Integer = s.Width * 3 \ 4, x As Integer = (s.Width - w) \ 2, fold As Integer = s.Width \ 4
            Dim page As Point() = {New Point(x, 0), New Point(x + w - fold, 0), New Point(x + w - 1, fold),
                                   New Point(x + w - 1, s.Height - 1), New Point(x, s.Height - 1)}
            g.FillPolygon(Brushes.White, page)
            g.DrawPolygon(Pens.DimGray, page)
            ' These two lines draw the folded flap's edges: down from the cut at (20,0) to (20,8),
            ' then across to the right edge.
            g.DrawLine(Pens.DimGray, x + w - fold, 0, x + w - fold, fold)
            g.DrawLine(Pens.DimGray, x + w - fold, fold, x + w - 1, fold)
            ' The font height is a fifth of the icon height but at least 5 pixels: 6 for a
            ' 32-pixel icon and 5 for a 16-pixel one.
            Using f As New Font(SystemFonts.DefaultFont.FontFamily, Math.Max(5, s.Height \ 5), GraphicsUnit.Pixel)
                ' The extension, without its dot and upper-cased (".pdf" gives "PDF"), is centered
                ' in the lower half of the page; a file with no extension shows no text.
                g.DrawString(ext, f, Brushes.SteelBlue, New RectangleF(x, s.Height \ 2, w, s.Height \ 2),
                             New StringFormat With {.Alignment = StringAlignment.Center})
            End Using
        End Using
        Return bmp
    End Function

End Class
