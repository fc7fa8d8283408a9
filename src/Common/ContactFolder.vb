Imports Dsr.DB

''' <summary>
''' 対応履歴のフォルダ（M_CONTACT_FOLDER）の木と、一覧の行をフォルダへドラッグする操作。
''' 木の先頭は「全て」（Tag なし：すべての対応履歴）、その下に「未分類」（Tag -1：フォルダ未設定）、
''' 共通フォルダ（SHARE_TYPE -1）、顧客を指定したときはその顧客の個別フォルダ（SHARE_TYPE = 顧客ID）が
''' 並び、Tag はフォルダID。各ノードの表示は「名前 (件数)」。
''' </summary>
Public Class ContactFolder

    ''' <summary>
    ''' These are indexes into the TreeView's ImageList. PersonalImage also marks a node as a
    ''' customer's personal folder, because AppendPersonalContactFolder finds those nodes by their
    ''' ImageIndex.
    ''' </summary>
    Private Const RootImage As Integer = 0
    Private Const FolderImage As Integer = 2
    Private Const OpenFolderImage As Integer = 3
    Private Const PersonalImage As Integer = 4

    ''' <summary>
    ''' フォルダの木を作り直す（customerId が 0 以下なら共通フォルダのみ）
    ''' </summary>
    Public Shared Sub GetFolderList(ByVal tv As TreeView, ByVal customerId As Long)
        ' BeginUpdate and EndUpdate stop the tree from redrawing for each node added while it is
        ' rebuilt.
        tv.BeginUpdate()
        tv.Nodes.Clear()

        Dim root As TreeNode = NewNode("全て", Nothing, RootImage, RootImage)
        tv.Nodes.Add(root)
        ' The Tag is the Long value -1, so RefreshFolderName's CLng(node.Tag) < 0 test picks the
        ' unfiled condition for this node.
        root.Nodes.Add(NewNode("未分類", -1L, FolderImage, OpenFolderImage))

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' Shared folders come first and personal folders after them, each group in folder code
            ' order from ReadFolders.
            For Each n As TreeNode In ReadFolders(ma, "SHARE_TYPE = -1", Nothing)
                root.Nodes.Add(n)
            Next
            If 0 < customerId Then
                For Each n As TreeNode In ReadFolders(ma, "SHARE_TYPE = @wh_CUSTOMER_ID", customerId)
                    root.Nodes.Add(n)
                Next
            End If

            ' The root has no Tag, so its count has no folder condition: it counts all contacts,
            ' or only the given customer's contacts when customerId is greater than 0.
            RefreshFolderName(ma, root, customerId)
            ' Only one level is counted, because folder nodes are given no children here.
            For Each n As TreeNode In root.Nodes
                RefreshFolderName(ma, n, customerId)
            Next
        End Using

        root.Expand()
        tv.EndUpdate()
    End Sub

    ''' <summary>
    ''' 選択中の対応履歴がすべて同じ顧客のものなら、その顧客の個別フォルダを木に加える（移動先にできる
    ''' ように）。customerId が 0 以下なら個別フォルダを木から外す。
    ''' </summary>
    Public Shared Sub AppendPersonalContactFolder(ByVal tv As TreeView, ByVal customerId As Integer)
        ' If GetFolderList has not built the tree yet, there is nothing to adjust.
        If tv.Nodes.Count = 0 Then Return
        Dim root As TreeNode = tv.Nodes(0)
        ' The personal nodes are copied into a list, so they can be removed below without changing
        ' the collection being read.
        Dim shown As List(Of TreeNode) = root.Nodes.Cast(Of TreeNode).Where(Function(n) n.ImageIndex = PersonalImage).ToList()

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Dim wanted As New List(Of TreeNode)
            ' When customerId is 0 or less, wanted stays empty, so every personal node shown is
            ' removed below.
            If 0 < customerId Then wanted = ReadFolders(ma, "SHARE_TYPE = @wh_CUSTOMER_ID", customerId)

            ' The same folders are already there: the tree (and its selection) is left alone.
            If wanted.Select(Function(n) CLng(n.Tag)).SequenceEqual(shown.Select(Function(n) CLng(n.Tag))) Then Return

            tv.BeginUpdate()
            For Each n As TreeNode In shown
                n.Remove()
            Next
            For Each n As TreeNode In wanted
                root.Nodes.Add(n)
                ' Passing -1 counts every contact filed in the folder, with no customer condition.
                RefreshFolderName(ma, n, -1)
            Next
            tv.EndUpdate()
        End Using
    End Sub

    ''' <summary>
    ''' ノードの表示を「名前 (件数)」に更新する（customerId が 0 より大きければその顧客の件数）
    ''' </summary>
    Public Shared Sub RefreshFolderName(ByVal node As TreeNode, ByVal customerId As Long)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            RefreshFolderName(ma, node, customerId)
        End Using
    End Sub

    Public Shared Sub RefreshFolderName(ByVal ma As MDBAssist, ByVal node As TreeNode, ByVal customerId As Long)
        Dim wheres As New List(Of String)
        Dim param As New Dictionary(Of String, Object)
        wheres.Add("1 = 1")
        If 0 < customerId Then
            wheres.Add("CUSTOMER_ID = @wh_CUSTOMER_ID")
            param("@wh_CUSTOMER_ID") = customerId
        End If
        If node.Tag IsNot Nothing Then
            ' Any negative Tag means unfiled, and contacts whose folder ID is NULL are counted
            ' there as well.
            If CLng(node.Tag) < 0 Then
                wheres.Add("(CONTACT_FOLDER_ID < 0 OR CONTACT_FOLDER_ID IS NULL)")
            Else
                wheres.Add("CONTACT_FOLDER_ID = @wh_CONTACT_FOLDER_ID")
                param("@wh_CONTACT_FOLDER_ID") = CLng(node.Tag)
            End If
        End If

        Dim count As Long = CLng(ma.ExecuteScalar("SELECT COUNT(*) FROM T_CONTACT_HEAD WHERE " & String.Join(" AND ", wheres), param, 0))
        ' Text is built from Name, not from the old Text, so refreshing again replaces the count
        ' instead of adding a second one. A count of 1234 shows with a group separator, such as
        ' "(1,234)".
        node.Text = String.Format("{0} ({1:N0})", node.Name, count)
    End Sub

    ''' <summary>
    ''' 行の対応履歴（colIndex 列の対応履歴ID）をフォルダへ移す（-1 は未分類）
    ''' </summary>
    Public Shared Sub ChangeContactFolderId(ByVal folderId As Long, ByVal rows() As DataGridViewRow, ByVal colIndex As Integer)
        ' The same folder ID is written to every row. The where dictionary is reused, and its
        ' CONTACT_ID value is replaced for each row.
        Dim values As New Dictionary(Of String, Object)
        Dim where As New Dictionary(Of String, Object)
        values("CONTACT_FOLDER_ID") = folderId

        ' Commit is called only after every row's update has run inside the one transaction.
        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            For Each r As DataGridViewRow In rows
                ' colIndex must be the column holding the contact ID, since its value goes through
                ' CLng.
                where("CONTACT_ID") = CLng(r.Cells(colIndex).Value)
                ma.UpdateData("T_CONTACT_HEAD", values, where, True, False)
            Next
            ma.Commit()
        End Using
    End Sub

    ''' <summary>Shift・Ctrl の押下状態を覚える（行の複数選択とドラッグのため）</summary>
    Public Shared Sub DataGridView_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs, ByRef shiftKey As Boolean, ByRef ctrlKey As Boolean)
        shiftKey = e.Shift
        ctrlKey = e.Control
    End Sub

    Public Shared Sub DataGridView_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs, ByRef shiftKey As Boolean, ByRef ctrlKey As Boolean)
        ' On key-up, e.Shift and e.Control report the state after the release, so letting go of a
        ' key clears its flag.
        shiftKey = e.Shift
        ctrlKey = e.Control
    End Sub

    ''' <summary>
    ''' 一覧がマウスを押される前の選択：Shift は lastIndex の行からクリックした行までを選択し、Ctrl は
    ''' 呼び出し元が行の選択を切り替える。どちらのときも一覧自身の選択処理は行わない（選択したままの
    ''' 行をドラッグできるように）。
    ''' </summary>
    Public Shared Sub DataGridView_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs, ByRef ctrlKey As Boolean, ByRef shiftKey As Boolean, ByRef lastIndex As Integer)
        Dim dgv As DataGridViewMouseDownEx = DirectCast(sender, DataGridViewMouseDownEx)
        ' The flags are reset from the live modifier state, whatever the key handlers stored
        ' before.
        ctrlKey = (Control.ModifierKeys And Keys.Control) = Keys.Control
        shiftKey = (Control.ModifierKeys And Keys.Shift) = Keys.Shift

        ' On a header click or a button other than the left one, the selection and lastIndex stay
        ' as they were.
        If e.RowIndex < 0 OrElse e.Button <> MouseButtons.Left Then Return

        ' A Shift-click counts only when the anchor is a valid row. Example: with lastIndex 7, a
        ' click on row 3 selects rows 3 to 7. If the anchor is not valid, the click is handled as
        ' a plain click and becomes the new anchor.
        If shiftKey AndAlso 0 <= lastIndex AndAlso lastIndex < dgv.Rows.Count Then
            ' With Ctrl also held, the range is added to the existing selection.
            If Not ctrlKey Then dgv.ClearSelection()
            For i As Integer = Math.Min(lastIndex, e.RowIndex) To Math.Max(lastIndex, e.RowIndex)
                dgv.Rows(i).Selected = True
            Next
            dgv.MouseDownCancel = True
            ' lastIndex is left unchanged, so further Shift-clicks extend from the same anchor.
            Return
        End If

        If ctrlKey Then dgv.MouseDownCancel = True
        ' Plain clicks and Ctrl-clicks both set the anchor for a later Shift-click.
        lastIndex = e.RowIndex
    End Sub

    Private Shared Function ReadFolders(ByVal ma As MDBAssist, ByVal shareWhere As String, ByVal customerId As Object) As List(Of TreeNode)
        ' shareWhere is inserted into the SQL as text, while the customer ID goes in as a
        ' parameter. VAL orders the codes by their numeric value, so "10" comes after "9".
        Dim sql As String = "SELECT * FROM M_CONTACT_FOLDER WHERE " & shareWhere & " AND ENABLED = 1 ORDER BY VAL(CONTACT_FOLDER_CODE)"
        Dim param As New Dictionary(Of String, Object)
        If customerId IsNot Nothing Then param("@wh_CUSTOMER_ID") = customerId
        ' Passing a customer ID is what marks the folders as personal, and personal folders use
        ' the same image whether selected or not.
        Dim personal As Boolean = customerId IsNot Nothing

        Dim list As New List(Of TreeNode)
        ma.ExecuteReader(sql, param)
        While ma.Read
            list.Add(NewNode(CStr(ma("CONTACT_FOLDER_NAME", "")), CLng(ma("CONTACT_FOLDER_ID", -1)),
                             If(personal, PersonalImage, FolderImage), If(personal, PersonalImage, OpenFolderImage)))
        End While
        Return list
    End Function

    ''' <summary>The node keeps the folder's name in Name; RefreshFolderName adds the count to Text.</summary>
    Private Shared Function NewNode(ByVal name As String, ByVal folderId As Object, ByVal image As Integer, ByVal selectedImage As Integer) As TreeNode
        Return New TreeNode(name, image, selectedImage) With {.Name = name, .Tag = folderId}
    End Function

End Class
