' Shows one customer's contact history as a folder tree (tv) that filters a grid (dgv) of contact
' records, with the selected record's HTML in wb and its attachments in uaAttachment. Reload fills
' the tree and selects the first node, and that node's AfterSelect starts the query.
' GetCustomerContactUsData reads the header rows and, for each one, reads its body entries on a
' second connection, building a complete HTML page that is stored in the row. Dragging selected
' rows onto a tree node moves them to that folder: the mouse-down handler runs DoDragDrop, and the
' tree's DragDrop handler sets isDropped for it to check afterwards. Insert, update and delete
' open FormEditContact, then ReloadData queries the current folder again and refreshes folder
' names. Customer must be set before Reload or any edit.
Imports Dsr
Imports TelreLin.ComConst
Imports TelreLin.Utility

Public Class ucCustomerContact

#Region "メンバー変数"
    ''' <summary>
    ''' Reload exits while this is Nothing, but the tree, drag and edit handlers read
    ''' Customer.CustomerId without checking it.
    ''' </summary>
    Private _customer As CustomerData = Nothing
    ''' <summary>
    ''' Passed as the owner to ShowDialog of the contact edit dialog.
    ''' </summary>
    Private _ownerForm As Form = Nothing

    ''' <summary>
    ''' ドラッグ中ならばTrue
    ''' </summary>
    Private isDragging As Boolean = False
    ''' <summary>
    ''' Reset to False before each drag and set to True by the tree's DragDrop handler while
    ''' DoDragDrop is still running, so dgv_CellMouseDown can tell a drop from a cancel once
    ''' DoDragDrop returns.
    ''' </summary>
    Private isDropped As Boolean = False
    ''' <summary>
    ''' Shiftキーのステータス
    ''' </summary>
    ''' <remarks></remarks>
    Private shiftKey As Boolean = False
    ''' <summary>
    ''' Ctrlキーのステータス
    ''' </summary>
    ''' <remarks></remarks>
    Private ctrlKey As Boolean = False
    ''' <summary>
    ''' Handed, together with ctrlKey and shiftKey, to ContactFolder.DataGridView_CellMouseDown on
    ''' each mouse-down; its meaning is defined by that helper.
    ''' </summary>
    Private lastIndex As Integer = -1
#End Region

#Region "プロパティ"
    Public Property Customer() As CustomerData
        Get
            Return _customer
        End Get
        Set(ByVal value As CustomerData)
            _customer = value
        End Set
    End Property

    Public Property OwnerForm() As Form
        Get
            Return _ownerForm
        End Get
        Set(ByVal value As Form)
            _ownerForm = value
        End Set
    End Property

    ''' <summary>
    ''' Returns -1 unless exactly one row is selected, so edit and delete do nothing while several
    ''' rows are selected.
    ''' </summary>
    Public ReadOnly Property SelectedContactId() As Long
        Get
            If dgv.SelectedRows.Count <> 1 Then
                Return -1
            End If
            Dim r = dgv.SelectedRows(0)
            Dim contactId As Long = CType(r.Cells(Me.colContactId.Index).Value, Long)
            Return contactId
        End Get
    End Property
#End Region

#Region "コンストラクタ"
    Public Sub New()

        ' この呼び出しは、デザイナで必要です。
        InitializeComponent()
        ' Must run after InitializeComponent, because it attaches handlers to dgv and tv, which
        ' exist only after that call.
        AddEventHandler()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
#End Region

#Region "データ初期化、表示、更新"
    Public Sub Initialize()
        'initialize user control
    End Sub

    Public Sub Reload()
        Try
            ' The wait cursor is set before the Customer check, and the Finally block restores it
            ' even when Exit Sub leaves early.
            Me.Cursor = Cursors.WaitCursor
            If Me.Customer Is Nothing Then Exit Sub

            'フォルダー一覧を更新
            ContactFolder.GetFolderList(tv, Customer.CustomerId)

            ' Setting SelectedNode raises AfterSelect, and that is what loads the grid; an empty
            ' tree leaves the grid unchanged.
            If 0 < tv.Nodes.Count Then
                tv.SelectedNode = tv.Nodes(0)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Runs the same search as tvFolder_AfterSelect, but without the isDragging guard.
    ''' </summary>
    Private Sub tvContactFolder_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        SearchContactFromFolderData()
    End Sub
    ''' <summary>
    ''' With no selected node, empties the grid and attachments. Otherwise the node's Tag becomes
    ''' the folder filter, and a Tag of Nothing lists every record of the customer.
    ''' </summary>
    Private Sub SearchContactFromFolderData()
        If tv.SelectedNode Is Nothing Then
            dgv.Rows.Clear()
            uaAttachment.Clear()
            Exit Sub
        End If
        Dim n = tv.SelectedNode
        GetContactUsData(n.Tag)
    End Sub

    '対応履歴情報を照会
    Private Sub GetContactUsData(Optional ByVal contact_folder_id As Object = Nothing)

        ' SelectionChanged is detached while rows are cleared, added and sorted, so these steps do
        ' not render HTML into wb over and over; it is attached again just before the first row is
        ' selected.
        RemoveHandler Me.dgv.SelectionChanged, AddressOf dgv_SelectionChanged
        dgv.Rows.Clear()
        wb.DocumentText = ""
        uaAttachment.Clear()

        '対応履歴情報を照会
        GetCustomerContactUsData(Me.Customer.CustomerId, contact_folder_id)

        'ソート
        dgv.Sort(colContactSDate, System.ComponentModel.ListSortDirection.Descending)

        '先頭行を選択
        dgv.ClearSelection()
        AddHandler Me.dgv.SelectionChanged, AddressOf dgv_SelectionChanged
        If 0 < dgv.Rows.Count Then
            ' The cleared selection makes row 0 unselected, so the True assignment is a real
            ' change that fires SelectionChanged and fills the detail pane for the top row.
            dgv.Rows(0).Selected = False
            dgv.Rows(0).Selected = True
        End If

    End Sub

    '対応履歴情報を照会
    Public Sub GetCustomerContactUsData(ByVal customer_id As Long, Optional ByVal contact_folder_id As Object = Nothing)
        Dim prm As New Dictionary(Of String, Object)
        ' The customer id is a bound parameter. The folder id is bound only when a specific folder
        ' is requested.
        prm("@wh_CUSTOMER_ID") = customer_id

        Dim fld As String = _
            vbLf & " SELECT" & _
            vbLf & "   TCH.CONTACT_ID" & _
            vbLf & "  ,TCH.STATUS" & _
            vbLf & "  ,TCH.CUSTOMER_ID" & _
            vbLf & "  ,MC.CUSTOMER_CODE" & _
            vbLf & "  ,MC.CUSTOMER_NAME" & _
            vbLf & "  ,TCH.CONTACT_FOLDER_ID" & _
            vbLf & "  ,MCF.CONTACT_FOLDER_NAME" & _
            vbLf & "  ,TCH.TITLE" & _
            vbLf & "  ,TCH.FILE_PATH" & _
            vbLf & "  ,TCH.LIMIT_DATE" & _
            vbLf & "  ,TCH.TANTOU_ID" & _
            vbLf & "  ,TCH.OFFICIAL_NAME" & _
            vbLf & " FROM" & _
            vbLf & "   ( T_CONTACT_HEAD TCH" & _
            vbLf & "     LEFT OUTER JOIN" & _
            vbLf & "     M_CUSTOMER MC" & _
            vbLf & "     ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID" & _
            vbLf & "   ) LEFT OUTER JOIN" & _
            vbLf & "   M_CONTACT_FOLDER MCF" & _
            vbLf & "   ON TCH.CONTACT_FOLDER_ID = MCF.CONTACT_FOLDER_ID" & _
            vbLf & "   " & _
            vbLf & " WHERE" & _
            vbLf & "   TCH.CUSTOMER_ID = @wh_CUSTOMER_ID" & _
            vbLf & " " & _
            vbLf & " "
        ' Nothing loads every record of the customer. A negative id (the 未分類 node's Tag -1)
        ' loads records whose folder id is negative or NULL. Any other id loads that folder only.
        If contact_folder_id IsNot Nothing Then
            ' The Tag is converted to Integer only to test its sign; the original object is what
            ' gets bound as the parameter.
            If CType(contact_folder_id, Integer) < 0 Then
                fld &= _
            "   AND (TCH.CONTACT_FOLDER_ID < 0 OR TCH.CONTACT_FOLDER_ID IS NULL)"
            Else
                fld &= _
            "   AND TCH.CONTACT_FOLDER_ID = @wh_CONTACT_FOLDER_ID"
                prm("@wh_CONTACT_FOLDER_ID") = contact_folder_id
            End If
        End If


        Dim datas As New List(Of Object)
        ' Two read-only connections are used because mdb's reader stays open over the header rows
        ' while mdb2 runs the name and body queries for each row.
        Using mdb As New DB.MDBAssist(DB.MDBAssist.OpenMode.ReadOnly)
            Using mdb2 As New DB.MDBAssist(DB.MDBAssist.OpenMode.ReadOnly)
                mdb.ExecuteReader(fld, prm)
                While mdb.Read()
                    ' One list is reused for every row; ToArray copies its values into the new
                    ' grid row before the next Clear.
                    datas.Clear()

                    Dim contact_id As Long = mdb.DbValue("CONTACT_ID", -1)
                    Dim customer_code As String = mdb.DbValue("CUSTOMER_CODE", "")
                    Dim customer_name As String = mdb.DbValue("CUSTOMER_NAME", "")
                    Dim contact_folder_name As String = ""
                    ' A NULL folder id becomes -1, the same value a drop onto 未分類 stores.
                    Dim contact_folder_id2 As Long = mdb.DbValue("CONTACT_FOLDER_ID", -1)
                    contact_folder_name = mdb.DbValue("CONTACT_FOLDER_NAME", "")
                    Dim action_title As String = mdb.DbValue("TITLE", "")
                    Dim file_path As String = mdb.DbValue("FILE_PATH", "")
                    Dim limit_date As String = mdb.DbValue("LIMIT_DATE", "")
                    Dim official_name As String = mdb.DbValue("OFFICIAL_NAME", "")
                    ' All person names for TANTOU_ID are fetched through mdb2 and joined with ",
                    ' ", for example two names become "A, B".
                    Dim writer_id As String = mdb.DbValue("TANTOU_ID", "<-1>")
                    Dim sdate As String = ""

                    Dim last_tantou_name As String = ""

                    Dim detail_html As String
                    detail_html = "<html><head><title></title>" & _
                                  "<style type=""text/css""><!--" & _
                                  "body th, body td, body p {line-height:1.3;color: #333;font-size: 12px;font-family:""ＭＳ ゴシック"";}" & _
                                  "body th {padding:5px;border:1px #e3e3e3 solid;border-width:0 0 1px 1px;background:#f5f5f5;font-weight:bold;text-align:center;}" & _
                                  "body td {padding:5px;border:1px #e3e3e3 solid;border-width:0 0 1px 1px;background:#ffffff;}" & _
                                  "body table {border:1px #e3e3e3 solid;border-collapse: collapse;border-spacing:0;}" & _
                                  ".w1 {border:1px solid #666;margin-top:10px;}" & _
                                  ".d1,.d2 {padding:10px;}" & _
                                  ".d1 {background:#fff;}" & _
                                  ".d2 {background:#efe;}" & _
                                  "--></style></head><body>"

                    Dim is_first As Boolean = True
                    Dim idx As Integer = 0
                    Dim tantou_names As String() = DataBase.Master.GetTantouNames(mdb2, writer_id)
                    Dim tantou_name As String = String.Join(", ", tantou_names)

                    ' Only STATUS = 1 counts as completed (済); 0, NULL or any other value shows 未.
                    Dim action_status As Boolean = CInt(mdb.DbValue("STATUS", 0)) = 1
                    Dim is_action As Boolean = False
                    ' The deadline is normalised to yyyy/MM/dd; a value that does not parse as a
                    ' date, including an empty one, shows as a blank cell.
                    If IsDate(limit_date) Then
                        Dim d As Date = CDate(limit_date)
                        limit_date = d.ToString("yyyy/MM/dd")
                    Else
                        limit_date = ""
                    End If
                    ' Every value is HTML-encoded before insertion. The trailing div with class w1
                    ' is left open here and closed after the body entries are appended.
                    detail_html &= String.Format("<div>" & _
                                   "<table>" & _
                                   "<tr>" & _
                                   "<th>顧客名</td>" & _
                                   "<td>{0}</td>" & _
                                   "<th>ご担当</td>" & _
                                   "<td>{1}</td>" & _
                                   "</tr>" & _
                                   "<tr>" & _
                                   "<th>概要</td>" & _
                                   "<td colspan=""3"">{2}</td>" & _
                                   "</tr>" & _
                                   "<tr>" & _
                                   "<th>対応分類</td>" & _
                                   "<td>{3}</td>" & _
                                   "<th>担当者</td>" & _
                                   "<td>{4}</td>" & _
                                   "</tr>" & _
                                   "<tr>" & _
                                   "<th>対応期限</td>" & _
                                   "<td>{5}</td>" & _
                                   "<th>完了状態</td>" & _
                                   "<td>{6}</td>" & _
                                   "</tr>" & _
                                   "</table>" & _
                                   "</div>" & _
                                   "<div class=""w1"">", _
                                           Format.ToHtmlEncode(customer_name), _
                                           Format.ToHtmlEncode(official_name), _
                                           Format.ToHtmlEncode(action_title), _
                                           Format.ToHtmlEncode(contact_folder_name), _
                                           Format.ToHtmlEncode(tantou_name), _
                                           Format.ToHtmlEncode(limit_date), _
                                           Format.ToHtmlEncode(If(action_status, "済", "未")))
                    Dim sql As String
                    ' Body entries come newest first (SDATE DESC), so the first row read gives the
                    ' time and writer shown in the grid columns. The contact id is a Long read
                    ' from the header row.
                    sql = "SELECT * FROM {0} T1 LEFT OUTER JOIN {1} T2 ON T1.WRITER_ID = T2.TANTOU_ID WHERE CONTACT_ID = {2} ORDER BY SDATE DESC"
                    sql = String.Format(sql, "T_CONTACT_BODY", "M_TANTOU", contact_id)

                    mdb2.ExecuteReader(sql)
                    While mdb2.Read
                        If is_first Then
                            sdate = mdb2.DbValue("SDATE", "")
                            last_tantou_name = mdb2.DbValue("TANTOU_NAME", "")
                            is_first = False
                        End If

                        ' A NULL SDATE falls back to MySetting.MinDate so that CDate always gets a
                        ' value. idx numbers the entries from 0 in display order.
                        Dim bodySdate As Object = mdb2.DbValue("SDATE", MySetting.MinDate)
                        Dim bodyWriter As String = mdb2.DbValue("TANTOU_NAME", "")
                        Dim bodyDetail As String = mdb2.DbValue("DETAIL", "")
                        detail_html &= ContactHtml.CreateDetailHtml(idx, CDate(bodySdate), bodyWriter, bodyDetail)

                        idx += 1


                    End While

                    detail_html &= "</div></body></html>"

                    ' A record with no body entries keeps an empty sdate, which stays blank after
                    ' this formatting.
                    If IsDate(sdate) Then
                        Dim d As Date = CDate(sdate)
                        sdate = d.ToString("yyyy/MM/dd(ddd) HH:mm")
                    Else
                        sdate = ""
                    End If

                    ' The order of these twelve values must match the grid's column order. Other
                    ' code reads them through column indexes such as colContactId,
                    ' colContactDetail and colContactFilePath.
                    datas.Add(contact_id)
                    datas.Add(action_status)
                    datas.Add(official_name)
                    datas.Add(sdate)
                    datas.Add(contact_folder_name)
                    datas.Add(action_title)
                    datas.Add(detail_html)
                    datas.Add(file_path)
                    datas.Add(limit_date)
                    datas.Add(tantou_name)
                    datas.Add(last_tantou_name)
                    datas.Add(contact_folder_id2)

                    dgv.Rows.Add(datas.ToArray)
                End While
            End Using

        End Using

    End Sub

    ''' <summary>
    ''' The pane and attachments are cleared first, so selecting no rows or several rows shows
    ''' nothing. With exactly one row, the HTML and file path stored in that row are displayed.
    ''' </summary>
    Private Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        wb.DocumentText = Nothing
        uaAttachment.Clear()

        If dgv.SelectedRows.Count <> 1 Then
            Exit Sub
        End If

        Dim r = dgv.SelectedRows(0)
        Dim file_path As String = r.Cells(Me.colContactFilePath.Index).Value
        Dim detail_html As String = r.Cells(Me.colContactDetail.Index).Value

        ' Mono's WebBrowser has no engine here and no Document.
        wb.Document?.OpenNew(True)
        wb.Document?.Write(detail_html)
        wb.Refresh()

        uaAttachment.Clear()
        ' Attachments are listed only when the record has a file path.
        If file_path <> "" Then
            uaAttachment.SetItems(file_path)
        End If
    End Sub

    ''' <summary>
    ''' チェックボックスをクリックしたときに情報を更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
        ' Reacts only to clicks on the status checkbox of a real row (the header row index is
        ' negative), and only while some row is selected.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        If Me.colContactStatus.Index <> e.ColumnIndex Then
            Exit Sub
        End If
        If dgv.SelectedRows.Count <= 0 Then
            Exit Sub
        End If

        Dim contact_id As Long = dgv.Rows(e.RowIndex).Cells(Me.colContactId.Index).Value
        ' CellContentClick fires before the checkbox value is committed, so the edited formatted
        ' value gives the new checked state; Value would still hold the old one. The new state is
        ' written to the database at once.
        Dim istatus As Boolean = dgv.Rows(e.RowIndex).Cells(Me.colContactStatus.Index).GetEditedFormattedValue(e.RowIndex, DataGridViewDataErrorContexts.Display)

        Utility.Update.SetContactStatus(contact_id, istatus)
    End Sub

    ''' <summary>
    ''' A double-click on a data row opens the update dialog, which needs exactly one selected row.
    ''' </summary>
    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        UpdateData()
    End Sub

    ''' <summary>
    ''' Each handler is removed before it is added, so calling this twice does not attach it twice.
    ''' </summary>
    Private Sub AddEventHandler()
        RemoveHandler dgv.BeforeCellMouseDown, AddressOf dgv_CellMouseDown

        RemoveHandler tv.AfterSelect, AddressOf Me.tvFolder_AfterSelect

        RemoveHandler Me.dgv.SelectionChanged, AddressOf dgv_SelectionChanged
        AddHandler Me.dgv.SelectionChanged, AddressOf dgv_SelectionChanged

        AddHandler tv.AfterSelect, AddressOf Me.tvFolder_AfterSelect

        AddHandler dgv.BeforeCellMouseDown, AddressOf dgv_CellMouseDown
    End Sub

    ''' <summary>
    ''' The shared helper sees every mouse-down first. With Ctrl held, a click toggles that row's
    ''' selection. A drag starts only for a single left click on an already selected data row
    ''' outside the status column.
    ''' </summary>
    Private Sub dgv_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        ContactFolder.DataGridView_CellMouseDown(sender, e, ctrlKey, shiftKey, lastIndex)

        If ctrlKey AndAlso 0 <= e.RowIndex Then
            dgv.Rows(e.RowIndex).Selected = Not dgv.Rows(e.RowIndex).Selected
        End If

        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If e.ColumnIndex = colContactStatus.Index Then
            Exit Sub
        End If

        If 1 < e.Clicks Then
            Exit Sub
        End If

        If e.Button <> MouseButtons.Left Then
            Exit Sub
        End If

        If dgv.SelectedRows.Count <= 0 Then
            Exit Sub
        End If

        If dgv.Rows(e.RowIndex).Selected = False Then
            Exit Sub
        End If

        isDragging = True
        isDropped = False

        ' Makes sure there is a source node to compare against after the drop, as long as the tree
        ' has any nodes.
        If tv.SelectedNode Is Nothing Then
            If 0 < tv.Nodes.Count Then
                tv.SelectedNode = tv.Nodes(0)
            End If
        End If

        Dim srcNode As TreeNode = tv.SelectedNode
        Dim v As New List(Of DataGridViewRow)
        ' The payload is a DataGridViewRow array; DragOver and DragDrop accept only that type.
        For Each r In dgv.SelectedRows
            v.Add(dgv.Rows(CType(r, DataGridViewRow).Index))
        Next
        ' DoDragDrop blocks until the drop or cancel. During it, DragOver moves tv.SelectedNode to
        ' the hovered node and DragDrop sets isDropped, so both are read after it returns.
        dgv.DoDragDrop(v.ToArray, DragDropEffects.Move)

        If isDropped Then
            Dim dstNode As TreeNode = tv.SelectedNode

            ' The source is the all-records node, so moved rows still belong in the list. The
            ' names of all its child folders are refreshed on one connection, and the list is
            ' queried again explicitly, because AfterSelect is ignored while isDragging is True.
            If srcNode.Tag Is Nothing Then
                dgv.ClearSelection()
                Using mdb As New DB.MDBAssist(DB.MDBAssist.OpenMode.ReadOnly)
                    For Each n As TreeNode In srcNode.Nodes
                        'ドロップした場合、すべてのノードのフォルダー名を更新
                        ContactFolder.RefreshFolderName(mdb, n, Customer.CustomerId)
                    Next

                End Using
                tv.SelectedNode = srcNode
                dgv.MouseDownCancel = True
                SearchContactFromFolderData()
            Else
                ' For a drop onto a different folder, the moved rows no longer match the source
                ' folder's filter, so they are removed from the grid locally instead of
                ' re-querying. Equal Tags mean the rows were dropped on their own folder, and
                ' nothing changes.
                If dstNode.Tag <> srcNode.Tag Then
                    For Each r In v
                        dgv.Rows.Remove(r)
                    Next

                    dgv.ClearSelection()

                    'ドロップした場合、ノードのフォルダー名を更新
                    ContactFolder.RefreshFolderName(srcNode, Customer.CustomerId)

                    tv.SelectedNode = srcNode
                    dgv.MouseDownCancel = True
                End If
            End If
        End If
        ' Cleared only at the end, so that reselecting srcNode above does not trigger a search
        ' through tvFolder_AfterSelect.
        isDragging = False
    End Sub

    ''' <summary>
    ''' While a drag is in progress, DragOver selects each hovered node; without this guard every
    ''' hover would reload the grid and discard the rows being dragged.
    ''' </summary>
    Private Sub tvFolder_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        If isDragging Then Exit Sub
        SearchContactFromFolderData()
    End Sub

    ''' <summary>
    ''' tv.SelectedNode here is the node last chosen by DragOver, which is the drop target.
    ''' isDropped is set before the permission check.
    ''' </summary>
    Private Sub tvContactFolder_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tv.DragDrop
        If tv.SelectedNode Is Nothing Then
            dgv.Rows.Clear()
            Exit Sub
        End If
        isDropped = True

        '書き込み権限がなければ操作禁止
        If DataBase.CheckWritePermission(True) = False Then
            Exit Sub
        End If

        Dim dstNode As TreeNode = tv.SelectedNode
        ' A node with a Tag of Nothing (all records) never receives rows; DragOver already refuses
        ' drops on it.
        If dstNode.Tag IsNot Nothing Then
            ' The node Tag is converted to a folder id. Dropping on 未分類 stores -1, which its
            ' filter (negative or NULL) shows again.
            Dim contact_folder_id As Long = dstNode.Tag

            Dim rows() As DataGridViewRow = e.Data.GetData(GetType(DataGridViewRow()))
            Dim ContactId As New List(Of Long)
            For Each r As DataGridViewRow In rows
                ContactId.Add(r.Cells(Me.colContactId.Index).Value)
            Next

            ContactFolder.ChangeContactFolderId(contact_folder_id, rows, Me.colContactId.Index)
            ' BeginUpdate and EndUpdate keep the tree from repainting while the target folder's
            ' name is refreshed.
            tv.BeginUpdate()
            'ドロップした場合、ノードのフォルダー名を更新
            ContactFolder.RefreshFolderName(dstNode, Customer.CustomerId)

            tv.EndUpdate()
        End If
    End Sub
    ''' <summary>
    ''' Allows Move only when the payload is a DataGridViewRow array and the pointer is over a node
    ''' that has a Tag. e.X and e.Y are screen coordinates, so they are converted before
    ''' hit-testing.
    ''' </summary>
    Private Sub tvContactFolder_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tv.DragOver

        e.Effect = DragDropEffects.None


        If e.Data.GetDataPresent(GetType(DataGridViewRow())) Then
            e.Effect = DragDropEffects.Move
        End If

        Dim pt As Point = tv.PointToClient(New Point(e.X, e.Y))
        Dim node As TreeNode = tv.GetNodeAt(pt)

        If node Is Nothing OrElse node.Tag Is Nothing Then
            e.Effect = DragDropEffects.None
        Else
            ' Selecting the hovered node shows the target and is what DragDrop reads; the handler
            ' is detached around the assignment so hovering does not run a search.
            RemoveHandler Me.tv.AfterSelect, AddressOf tvContactFolder_AfterSelect
            tv.SelectedNode = node
            AddHandler Me.tv.AfterSelect, AddressOf tvContactFolder_AfterSelect
        End If
    End Sub
    ''' <summary>
    ''' KeyDown and KeyUp keep shiftKey and ctrlKey current through the shared helpers, for use by
    ''' the next mouse-down.
    ''' </summary>
    Private Sub dgvContactList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        ContactFolder.DataGridView_KeyDown(sender, e, shiftKey, ctrlKey)
    End Sub

    Private Sub dgvContactList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ContactFolder.DataGridView_KeyUp(sender, e, shiftKey, ctrlKey)
    End Sub

#Region "データの追加、編集、削除"
    ''' <summary>
    ''' 対応履歴の新規追加
    ''' </summary>
    Public Sub InsertData()
        Using dlg As New FormEditContact(EditMode.Insert, Customer.CustomerId, -1)
            If dlg.ShowDialog(Me.OwnerForm) <> DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ' -1 fails the 0 < selected_id test in ReloadData, so the first-row selection made by
        ' GetContactUsData stays.
        ReloadData(-1)
    End Sub

    ''' <summary>
    ''' 対応履歴のデータを変更
    ''' </summary>
    Public Sub UpdateData()
        ' Editing requires exactly one selected row.
        If Me.SelectedContactId < 0 Then
            Exit Sub
        End If

        Dim contactId = Me.SelectedContactId
        Using dlg As New FormEditContact(EditMode.Update, Customer.CustomerId, contactId)
            If dlg.ShowDialog(Me.OwnerForm) <> DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ReloadData(contactId)
    End Sub

    ''' <summary>
    ''' 対応履歴のデータを削除
    ''' </summary>
    Public Sub DeleteData()
        If Me.SelectedContactId < 0 Then
            Exit Sub
        End If

        Dim contactId = Me.SelectedContactId
        Using dlg As New FormEditContact(EditMode.Delete, Customer.CustomerId, contactId)
            If dlg.ShowDialog(Me.OwnerForm) <> DialogResult.OK Then
                Exit Sub
            End If
        End Using
        ' After a delete, no row matches the id, so ReloadData clears the selection and the detail
        ' pane stays empty.
        ReloadData(contactId)
    End Sub
#End Region

    ''' <summary>
    ''' The grid is queried again with the folder currently selected in the tree (all records if
    ''' none is selected). The row with selected_id is selected and scrolled into view, then folder
    ''' names are refreshed.
    ''' </summary>
    Private Sub ReloadData(ByVal selected_id As Long)
        'フォルダ選択状態を保持しながら再照会する
        Dim contact_folder_id As Object = Nothing
        If Me.tv.SelectedNode IsNot Nothing Then
            contact_folder_id = Me.tv.SelectedNode.Tag
        End If
        Me.GetContactUsData(contact_folder_id)
        If 0 < selected_id Then
            Me.dgv.ClearSelection()
            For Each r As DataGridViewRow In Me.dgv.Rows
                If r.Cells(Me.colContactId.Index).Value = selected_id Then
                    r.Selected = True
                    '表示位置をあわせるためView変更を直ちに反映する
                    Me.dgv.FirstDisplayedScrollingRowIndex = r.Index
                    Exit For
                End If
            Next
        End If


        '全ノードのフォルダー名を更新
        If 0 < tv.Nodes.Count Then
            Dim n As TreeNode = tv.Nodes(0)
            Using mdb As New DB.MDBAssist(DB.MDBAssist.OpenMode.ReadOnly)
                ContactFolder.RefreshFolderName(mdb, n, Customer.CustomerId)
                For Each sn As TreeNode In n.Nodes
                    ContactFolder.RefreshFolderName(mdb, sn, Customer.CustomerId)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' 「フォルダの管理」ボタンがクリックされた
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click
        '選択中のフォルダ表示
        Dim _contact_folder_id As Long = -1
        If tv.SelectedNode IsNot Nothing Then
            ' A Tag of Nothing converts to 0 here; -1 is kept only when no node is selected.
            _contact_folder_id = tv.SelectedNode.Tag
        End If

        'フォルダの管理ダイアログ表示
        Using dlg As New FormMasterContactFolder(Me.Customer.CustomerId)
            ' If the dialog is cancelled, the tree and grid are left untouched.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then
                Exit Sub
            End If
        End Using

        'フォルダー一覧を更新
        ContactFolder.GetFolderList(tv, Customer.CustomerId)

        'フォルダを再選択
        Dim n As TreeNode = tv.Nodes(0)
        For Each sn As TreeNode In n.Nodes
            If sn.Tag = _contact_folder_id Then
                tv.SelectedNode = sn
                Exit Sub
            End If
        Next
        tv.SelectedNode = n
    End Sub
End Class
