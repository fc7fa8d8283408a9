Imports Dsr.DB

''' <summary>
''' 商品検索（モードレス）：キーワードで商品マスターを検索し、選んだ行を［追加］または
''' 売上明細へのドラッグで渡す。
''' </summary>
Public Class DialogSearchProduct

    ''' <summary>ドラッグ開始判定用のマウス押下位置</summary>
    Private dragBox As Rectangle = Rectangle.Empty

    ''' <summary>
    ''' 追加ボタン（呼び出し元がClickを受けてSelectedRowsを取り込む）
    ''' </summary>
    Public ReadOnly Property AddButton As ToolStripButton
        Get
            ' The button itself is exposed rather than an event, so the caller attaches its own
            ' Click handler and reads SelectedRows when Add is pressed.
            Return tsbAdd
        End Get
    End Property

    ''' <summary>
    ''' 選択中の商品行（列：0 商品ID, 1 №, 2 商品コード, 3 商品名, 4 商品かな, 5 商品グループ, 6 単価）
    ''' </summary>
    Public ReadOnly Property SelectedRows As DataGridViewSelectedRowCollection
        Get
            ' This is the grid's live selection and not a snapshot, so it reflects whatever is
            ' selected when the caller reads it, and it is empty right after each search.
            Return dgv.SelectedRows
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        EscapeButton = tsbExit
    End Sub

    Private Sub DialogSearchProduct_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The list is filled as soon as the form loads, using whatever the keyword box holds at
        ' that point.
        Search()
    End Sub

    ''' <summary>
    ''' 検索：有効な商品のうち、コード・名称・かなのいずれかにキーワードを含むもの
    ''' </summary>
    Private Sub Search()
        ' The LEFT OUTER JOIN keeps products that have no group. GROUP_NAME then comes back null,
        ' and the reader default turns it into an empty string.
        Dim sql As String = <sql>
 SELECT
   MP.*
  ,MPG.GROUP_NAME
 FROM
   M_PRODUCT MP
   LEFT OUTER JOIN
   M_PRODUCT_GROUP MPG
   ON MP.PRODUCT_GROUP_ID = MPG.GROUP_ID
 WHERE
   MP.ENABLED = 1
   AND (MP.PRODUCT_CODE LIKE @wh_KEYWORD OR MP.PRODUCT_NAME LIKE @wh_KEYWORD OR MP.PRODUCT_KANA LIKE @wh_KEYWORD)
 ORDER BY
   MP.PRODUCT_CODE
 </sql>.Value
        Dim param As New Dictionary(Of String, Object)
        ' The trimmed keyword is wrapped in wildcards so it matches anywhere in the text, and it
        ' is sent as a parameter. For example, "abc" becomes "%abc%". An empty box becomes "%%",
        ' which lists every enabled product whose code, name or kana is not null.
        param("@wh_KEYWORD") = "%" & txtKeyword.Text.Trim & "%"

        ' Clearing first makes each search replace the list instead of appending to it.
        dgv.Rows.Clear()
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader(sql, param)
            Do While ma.Read
                ' Values are added in the column order given in SelectedRows: the ID, then a
                ' running number from the row count before the add (1 for the first row), then the
                ' text columns and the price as Decimal. Null values fall back to -1, "" or 0.
                dgv.Rows.Add(ma("PRODUCT_ID", -1), dgv.Rows.Count + 1, ma("PRODUCT_CODE", ""), ma("PRODUCT_NAME", ""),
                             ma("PRODUCT_KANA", ""), ma("GROUP_NAME", ""), CDec(ma("PRICE", 0)))
            Loop
        End Using
        ' Clearing the selection means nothing is passed to Add or to a drag until the user picks
        ' rows.
        dgv.ClearSelection()
        Utility.Format.SetLabelCount(lblCount, dgv.Rows.Count)
    End Sub

    ''' <summary>
    ''' 呼び出し元が閉じたら一緒に閉じる（.NET の所有フォームと同じ。Mono は開いたまま残す）
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        ' Owner is read here, when the form is first shown. The handler is removed again in
        ' OnFormClosed, so a closed dialog is not called later by its owner.
        If Owner IsNot Nothing Then AddHandler Owner.FormClosed, AddressOf Owner_FormClosed
    End Sub

    Private Sub Owner_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Close()
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        If Owner IsNot Nothing Then RemoveHandler Owner.FormClosed, AddressOf Owner_FormClosed
        MyBase.OnFormClosed(e)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub txtKeyword_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtKeyword.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps the Enter key from reaching the text box once it has
            ' triggered the search.
            e.SuppressKeyPress = True
            Search()
        End If
    End Sub

    Private Sub tsbExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExit.Click
        Close()
    End Sub

#Region "ドラッグ"
    Private Sub dgv_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgv.MouseDown
        dragBox = Rectangle.Empty
        ' Only a left press on a data row arms a drag. A press on a header or on empty space gives
        ' a RowIndex below 0, which leaves dragBox empty, so MouseMove never starts a drag.
        If e.Button <> MouseButtons.Left OrElse dgv.HitTest(e.X, e.Y).RowIndex < 0 Then Exit Sub
        Dim size As Size = SystemInformation.DragSize
        ' The box is centred on the press point and sized by the system drag size. For example,
        ' with a 4x4 size and a press at (100,50), the box covers x 98 to 101 and y 48 to 51.
        dragBox = New Rectangle(e.X - size.Width \ 2, e.Y - size.Height \ 2, size.Width, size.Height)
    End Sub

    Private Sub dgv_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgv.MouseMove
        If (e.Button And MouseButtons.Left) <> MouseButtons.Left Then Exit Sub
        ' A drag begins only when the left button is still held, the pointer has left the armed
        ' box, and at least one row is selected.
        If dragBox = Rectangle.Empty OrElse dragBox.Contains(e.X, e.Y) OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        ' The box is reset before DoDragDrop, which blocks until the drop ends, so the following
        ' mouse moves cannot start a second drag.
        dragBox = Rectangle.Empty
        ' 受け側は ComFunction.ProductsDataGridView_DragEnter／DragDrop
        dgv.DoDragDrop(dgv.SelectedRows, DragDropEffects.Copy)
    End Sub
#End Region

End Class
