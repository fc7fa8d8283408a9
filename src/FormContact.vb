' Lists contact-history records in dgv and fills it one of three ways, chosen by the selected tab
' page: by the customer selected in usc, by the search conditions, or by the folder node selected
' in tvFolder. Each way builds a WHERE fragment and passes it to GetContactList, which fills
' GetSql's template and calls SetRow once per header record. SetRow also stores a ready-made HTML
' view of all body entries in a cell. Grid selection drives the detail view and the toolbar, and
' toolbar dialogs that return OK re-run the current tab's search. On the folder tab, rows can be
' dragged onto folder nodes. The initializing flag stops GetContactList while Shown applies
' defaults.
Imports Dsr.DB
Imports Dsr.Controls

Public Class FormContact

#Region "Componentsの宣言"
#End Region

#Region "メンバー変数"
    ''' <summary>フォームの初期化中かを示す値</summary>
    Private initializing As Boolean

    ''' <summary>[顧客別リスト]、[フォルダ別リスト]でのパネルの初期位置</summary>
    Private PanelPosition1 As Point
    Private PanelPosition2 As Point

    ''' <summary>[顧客別リスト]、[フォルダ別リスト]でのパネルの初期サイズ</summary>
    Private PanelSize1 As Size
    Private PanelSize2 As Size

    ''' <summary>直接指定された顧客ID</summary>
    Private _targetCustomerId As Long
    ''' <summary>
    ''' Read only in the Shown handler. A value above zero switches to the customer tab, loads that
    ''' customer through usc and then looks for TargetContactId in the grid. Zero or below leaves
    ''' the other start-up paths in charge.
    ''' </summary>
    Public Property TargetCustomerId() As Long
        Get
            Return _targetCustomerId
        End Get
        Set(ByVal value As Long)
            _targetCustomerId = value
        End Set
    End Property

    ''' <summary>直接指定された対応履歴ID</summary>
    Private _targetContactId As Long
    ''' <summary>
    ''' Read only in the Shown handler. With no target customer, a value above zero lists just that
    ''' contact by CONTACT_ID and selects it. With a target customer, it only picks the matching row
    ''' out of that customer's list.
    ''' </summary>
    Public Property TargetContactId() As Long
        Get
            Return _targetContactId
        End Get
        Set(ByVal value As Long)
            _targetContactId = value
        End Set
    End Property

    ''' <summary>
    ''' Set only by the contact-id constructor. When True and Shown ends with exactly one row in the
    ''' grid, that row is opened for editing through tsbUpdate.
    ''' </summary>
    Private moveEditForm As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Lists only that record and opens it for editing at once (the navigation's due contacts).
    ''' </summary>
    Public Sub New(ByVal contactId As Long)
        ' The parameterless constructor must run first so InitializeComponent has created the
        ' controls before anything else on the form is touched.
        Me.New()
        Me.TargetContactId = contactId
        ' Makes Shown open the edit dialog at once when the lookup yields exactly one row.
        Me.moveEditForm = True
    End Sub

    ''' <summary>フォルダをドラッグ中かを示す値</summary>
    Private isDragging As Boolean
    ''' <summary>有効なフォルダにドロップされたかを示す値</summary>
    Private isDropped As Boolean

    ''' <summary>
    ''' shiftKey, ctrlKey and lastIndex are handed to the ContactFolder grid helpers on each key and
    ''' mouse event. This form itself reads only ctrlKey, to toggle a row's selection on mouse-down.
    ''' </summary>
    Private shiftKey As Boolean

    Private ctrlKey As Boolean

    Private lastIndex As Integer
#End Region

#Region "フォームのイベントハンドラ"
    ''' <summary>
    ''' Handlers are attached before the combo boxes and folder tree are filled, so later selection
    ''' changes already reach dgvmde_SelectionChanged and tvFolder_AfterSelect.
    ''' </summary>
    Private Sub FormContact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call AddEventHandler()

        DataBase.Master.InitTantouComboBox(cmbTantou, "")
        DataBase.Master.InitTantouComboBox(cmbWriter, "")
        DataBase.Master.InitContactFolderComboBox(cmbContactFolder, -1, "")

        ContactFolder.GetFolderList(tvFolder, -1)
    End Sub

    Private Sub FormContact_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Utility.Limitter.CountOpenWindow(WindowTypes.ContactUs)

        ' GetContactList returns at once while initializing is True, so the flag is cleared before
        ' any start-up query runs.
        Me.initializing = False
        Me.Refresh()

        ' Customer path: usc is given a filter on this customer's id, and the grid is then scanned
        ' for TargetContactId. If no row matches, nothing is selected.
        If 0 < TargetCustomerId Then
            tc.SelectedTab = tpCustomer

            usc.GetCustomerList("MC.CUSTOMER_ID = " & TargetCustomerId)

            If 0 < TargetContactId Then
                ' ClearSelection comes first so the target becomes the only selected row, which
                ' makes the single-selection toolbar buttons and the detail view follow it.
                dgv.ClearSelection()
                For Each ro As DataGridViewRow In dgv.Rows
                    If ro.Cells(Me.colContactId.Index).Value = TargetContactId Then
                        ro.Selected = True
                        ' Scrolls so the matched row is the first visible one.
                        dgv.FirstDisplayedScrollingRowIndex = ro.Index
                        Exit For
                    End If
                Next
            End If
        Else
            If 0 < TargetContactId Then
                ' Lists only the target contact; no TOP clause is added because select_top is 0.
                GetContactList("CONTACT_ID = " & TargetContactId, Nothing, 0)

                dgv.ClearSelection()
                For Each ro As DataGridViewRow In dgv.Rows
                    If ro.Cells(Me.colContactId.Index).Value = TargetContactId Then
                        ro.Selected = True
                        dgv.FirstDisplayedScrollingRowIndex = ro.Index
                        Exit For
                    End If
                Next
            Else
                ' Default-search path. initializing is raised again while the radio buttons and
                ' fields are set, because each radio's CheckedChanged clicks btnSearch. With the
                ' flag up, those searches return inside GetContactList, and a single search runs
                ' after it is cleared.
                Me.initializing = True

                Me.tc.SelectedTab = Me.tpSearch

                ' DefaultSearchType 0, 1 and 2 pick rdoSearchType1, 2 and 3. Any other value
                ' leaves the radios as designed.
                Select Case Utility.Ini.Contact.DefaultSearchType
                    Case 0
                        Me.rdoSearchType1.Checked = True
                    Case 1
                        Me.rdoSearchType2.Checked = True
                        ' Type 1 starts with a contact-date range from one month before now up to
                        ' now, formatted with the mask of dttLimitDate2S.
                        dttSDate1S.Text = Now.AddMonths(-1).ToString(Me.dttLimitDate2S.MaskedFormat)
                        dttSDate1E.Text = Now.ToString(Me.dttLimitDate2S.MaskedFormat)

                    Case 2
                        ' 管理者以外のユーザーの場合、担当者へ自分を初期設定
                        If (2 = Utility.Ini.Contact.DefaultSearchType AndAlso _
                            Utility.User.Current.IsAdmin = False) Then

                            ' A non-admin user starts with cmbTantou set to their own id, so the
                            ' type 3 search is narrowed by TANTOU_ID to that person.
                            cmbTantou.SelectedValue = Utility.User.Current.Id
                        End If
                        Me.rdoSearchType3.Checked = True
                        ' With chkStatus1 cleared, the status filter becomes STATUS = 0 if
                        ' chkStatus0 is checked. If both are cleared, no status filter applies.
                        Me.chkStatus1.Checked = False
                End Select

                Me.initializing = False

                ' One explicit search with the defaults, now that initializing is False.
                Call Me.btnSearch.PerformClick()

                dgv.ClearSelection()

                Application.DoEvents()

                If 0 < Me.dgv.Rows.Count Then
                    ' Clearing and then setting the same row forces a SelectionChanged even if row
                    ' 0 was already selected, so the detail view and toolbar state are refreshed.
                    Me.dgv.Rows(0).Selected = False
                    Me.dgv.Rows(0).Selected = True
                End If
            End If
        End If

        ' Only an exact single match is opened; zero or several rows leave the list as it is.
        If moveEditForm AndAlso Me.dgv.Rows.Count = 1 Then
            Me.dgv.Rows(0).Selected = True
            Me.tsbUpdate.PerformClick()
        End If
    End Sub
#End Region

#Region "イベントハンドラ"
    ''' <summary>
    ''' Shared handler for every toolbar button. A row counts as selected only when exactly one is
    ''' selected; otherwise cid is -1. Insert, Update and Delete open FormEditContact. When that
    ''' returns OK, and after Import, the current tab's list is reloaded and the row with the same
    ''' contact id is reselected, or row 0 if it is gone. Move, Export, Print, Setting and Exit
    ''' return before the refresh.
    ''' </summary>
    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImport.Click, tsbExport.Click, tsbPrint.Click, tsbExit.Click, tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click, tsbMove.Click, tsbSetting.Click

        Dim row As DataGridViewRow
        Dim cid As Long = -1
        Dim selectedId As Long = -1

        ' With zero or several selected rows, row is Nothing and cid stays -1.
        row = If(dgv.SelectedRows.Count = 1, dgv.SelectedRows(0), Nothing)

        cid = If(row IsNot Nothing, CLng(row.Cells(Me.colContactId.Index).Value), -1)

        Dim form As FormEditContact = Nothing

        If sender Is tsbInsert Then
            ' Insert takes the customer currently selected in usc and also passes cid, which is -1
            ' unless exactly one row is selected.
            selectedId = Me.usc.SelectionCustomerData.CustomerId
            form = New FormEditContact(EditMode.Insert, selectedId, cid)
        ElseIf sender Is tsbUpdate Then
            ' Update, Delete and Move need exactly one selected row; otherwise the click does
            ' nothing.
            If cid < 0 Then Exit Sub
            selectedId = CLng(row.Cells(Me.colCustomerId.Index).Value)
            form = New FormEditContact(EditMode.Update, selectedId, cid)
        ElseIf sender Is tsbDelete Then
            If cid < 0 Then Exit Sub
            selectedId = CLng(row.Cells(Me.colCustomerId.Index).Value)
            form = New FormEditContact(EditMode.Delete, selectedId, cid)
        ElseIf sender Is tsbMove Then
            If cid < 0 Then Exit Sub
            selectedId = CLng(row.Cells(Me.colCustomerId.Index).Value)
            ' Move queues a customer edit form opened on its contact tab in MoveForm.List, then
            ' closes this form with Cancel.
            MoveForm.List.Add(New FormEditCustomer(EditMode.Update, selectedId) With {.SelectedTabIndex = CustomerTabIndex.Contact})
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        ElseIf sender Is tsbImport Then
            ' Import falls through with form still Nothing, so the current tab's list is reloaded
            ' afterwards.
            ImportCsv()
        ElseIf sender Is tsbExport Then
            ExportData(True)
            Exit Sub
        ElseIf sender Is tsbPrint Then
            ExportData(False)
            Exit Sub
        ElseIf sender Is tsbSetting Then
            Using dialog = New DialogOption(DialogOption.TabKind.Contact)
                dialog.ShowDialog(Me)
            End Using
            Exit Sub
        ElseIf sender Is tsbExit Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

        ' A dialog that doesn't return OK ends the click with the list unchanged.
        If Not form Is Nothing Then
            Using form
                If form.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If

        ' Select Case True runs the first case whose comparison is True, here the branch for the
        ' tab page now shown.
        Select Case True
            Case Me.tc.SelectedTab Is Me.tpCustomer
                Call Me.SearchContactFromCustomer()
            Case Me.tc.SelectedTab Is Me.tpSearch
                Call Me.SearchContactFromCondition()
            Case Me.tc.SelectedTab Is Me.tpFolder
                ' The folder tree is rebuilt because edits can change folder contents. Selecting
                ' Nothing and then the root node makes AfterSelect fire even if the root was
                ' already selected, which reloads the grid.
                ContactFolder.GetFolderList(tvFolder, -1)
                If 0 < Me.tvFolder.Nodes.Count Then
                    Me.tvFolder.SelectedNode = Nothing
                    Me.tvFolder.SelectedNode = Me.tvFolder.Nodes(0)
                End If
        End Select

        dgv.ClearSelection()

        ' Reselects the edited contact by id. Exit Sub stops at the first match, so row 0 is not
        ' selected over it.
        For Each r As DataGridViewRow In dgv.Rows
            If r.Cells(Me.colContactId.Index).Value = cid Then
                r.Selected = True
                Exit Sub
            End If
        Next

        ' A deleted or filtered-out contact falls back to the first row.
        If 0 < Me.dgv.Rows.Count Then
            Me.dgv.Rows(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a customer starts a new contact for that customer.
    ''' </summary>
    Private Sub usc_CustomerDoubleClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles usc.CustomerDoubleClicked
        Call Me.tsbInsert.PerformClick()
    End Sub

    Private Sub tc_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tc.Selecting
        ' The customer-name column is hidden on the customer tab, where every listed contact
        ' carries the selected customer's id.
        colCustomerName.Visible = (e.TabPage IsNot tpCustomer)

        If e.TabPage Is tpFolder Then
            ' The folder tree is rebuilt each time the folder tab is about to be shown.
            ContactFolder.GetFolderList(tvFolder, -1)
        End If
    End Sub

    ''' <summary>
    ''' The grid and detail controls live on pnlMain, which is moved into the panel of the tab page
    ''' now shown, so all three tabs share one set of controls. AllClear then empties and refills
    ''' the list for that tab.
    ''' </summary>
    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc.SelectedIndexChanged
        Select Case True
            Case Me.tc.SelectedTab Is Me.tpCustomer
                Me.pnlMain.Parent = pnlCustomer
            Case Me.tc.SelectedTab Is Me.tpSearch
                Me.pnlMain.Parent = pnlSearch
            Case Me.tc.SelectedTab Is Me.tpFolder
                Me.pnlMain.Parent = pnlFolder
        End Select

        Me.AllClear()
    End Sub
    ''' <summary>
    ''' Clears the grid, usc and all search fields, then reloads according to the tab. The customer
    ''' tab stays empty until a customer is chosen. The search tab reapplies the default search type
    ''' and searches. The folder tab reselects the root node.
    ''' </summary>
    Private Sub AllClear()
        Me.dgv.Rows.Clear()

        Me.usc.Clear()

        ' btnReset empties every search field, checks both status boxes and clears the grid; it
        ' does not search.
        Me.btnReset.PerformClick()

        Utility.Format.SetLabelCount(Me.lblCount, Me.dgv.Rows.Count)

        Select Case True
            Case Me.tc.SelectedTab Is Me.tpCustomer
            Case Me.tc.SelectedTab Is Me.tpSearch
                ' Unlike the Shown handler, type 2 here neither presets cmbTantou nor clears
                ' chkStatus1, so after the reset both status boxes are checked and no status
                ' filter applies.
                Select Case Utility.Ini.Contact.DefaultSearchType
                    Case 0
                        rdoSearchType1.Checked = True
                    Case 1
                        rdoSearchType2.Checked = True
                        ' Type 1 reuses the one-month contact-date range, here formatted with
                        ' dttSDate1S's own mask.
                        dttSDate1S.Text = Now.AddMonths(-1).ToString(dttSDate1S.MaskedFormat)
                        dttSDate1E.Text = Now.ToString(dttSDate1S.MaskedFormat)
                    Case 2
                        rdoSearchType3.Checked = True
                End Select
                ' Searches even when the default radio was already checked and so raised no
                ' CheckedChanged. When the radio did change, its handler has already searched
                ' once.
                Me.btnSearch.PerformClick()
            Case Me.tc.SelectedTab Is Me.tpFolder
                If 0 < Me.tvFolder.Nodes.Count Then
                    ' Setting Nothing first makes AfterSelect fire for the root even if it was
                    ' already selected.
                    Me.tvFolder.SelectedNode = Nothing
                    Me.tvFolder.SelectedNode = Me.tvFolder.Nodes(0)
                End If
        End Select
    End Sub

    Private Sub usc_SelectionCustomerChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles usc.SelectionCustomerChanged
        ' Each change of the selected customer reloads that customer's contacts.
        Call Me.SearchContactFromCustomer()
    End Sub

    ''' <summary>
    ''' Shared by the three search-type radios. Unchecking a radio also raises CheckedChanged, so
    ''' only the newly checked one goes on. It enables the matching input panel and runs one search.
    ''' </summary>
    Private Sub rdoSearchType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSearchType1.CheckedChanged, rdoSearchType2.CheckedChanged, rdoSearchType3.CheckedChanged
        Dim rbtn As RadioButton = CType(sender, RadioButton)

        If Not rbtn.Checked Then Exit Sub

        pnlSearchType1.Enabled = Me.rdoSearchType1.Checked
        pnlSearchType2.Enabled = Me.rdoSearchType2.Checked
        gbSearchType3.Enabled = Me.rdoSearchType3.Checked


        Me.btnSearch.PerformClick()
    End Sub

    Private Sub _btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click, btnReset.Click
        Select Case True
            ' Reset: the combos go to their first item, and the search filters on a combo only
            ' when its SelectedValue is above 0. Both status boxes checked means no status filter.
            ' The grid is cleared without a new search.
            Case sender Is Me.btnReset
                Me.dttLimitDate1S.Text = ""
                Me.dttLimitDate1E.Text = ""
                Me.dttLimitDate2S.Text = ""
                Me.dttLimitDate2E.Text = ""
                Me.dttSDate1S.Text = ""
                Me.dttSDate1E.Text = ""
                Me.dttSDate2S.Text = ""
                Me.dttSDate2E.Text = ""
                Me.cmbContactFolder.SelectedIndex = 0
                Me.cmbTantou.SelectedIndex = 0
                Me.cmbWriter.SelectedIndex = 0
                Me.txtsTitle.Text = ""
                Me.txtsDetail.Text = ""
                Me.txtsOfficialName.Text = ""
                Me.chkStatus0.Checked = True
                Me.chkStatus1.Checked = True

                Me.dgv.Rows.Clear()
            Case sender Is Me.btnSearch
                Call Me.SearchContactFromCondition()
        End Select
    End Sub

    ''' <summary>
    ''' Attached in AddEventHandler rather than by Handles, so DragOver can detach it. While
    ''' isDragging is True, node selections such as reselecting the start node after a drop do not
    ''' reload the grid.
    ''' </summary>
    Private Sub tvFolder_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs)
        If isDragging Then Exit Sub
        SearchContactFromFolderData()
    End Sub

    ''' <summary>
    ''' Allows Move only when two things hold: the drag carries a DataGridViewRow array, as the
    ''' folder-tab drag in dgvmde_CellMouseDown does, and the pointer is over a node whose Tag is
    ''' set. Nodes without a Tag refuse drops.
    ''' </summary>
    Private Sub tvContactFolder_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvFolder.DragOver
        e.Effect = DragDropEffects.None

        If e.Data.GetDataPresent(GetType(DataGridViewRow())) Then
            e.Effect = DragDropEffects.Move
        End If

        ' DragEventArgs gives screen coordinates, while GetNodeAt needs client coordinates.
        Dim p As Point = tvFolder.PointToClient(New Point(e.X, e.Y))
        Dim selectedNode As TreeNode = tvFolder.GetNodeAt(p)

        If selectedNode Is Nothing OrElse selectedNode.Tag Is Nothing Then
            e.Effect = DragDropEffects.None
        Else
            '再描画通知を抑制する(対応なしの場合は、ドラッグ中にスクロールしてしまう)
            RemoveHandler tvFolder.AfterSelect, AddressOf tvFolder_AfterSelect
            ' The hovered node becomes SelectedNode, which is how DragDrop learns the target
            ' folder.
            tvFolder.SelectedNode = selectedNode
            AddHandler tvFolder.AfterSelect, AddressOf tvFolder_AfterSelect
        End If
    End Sub

    ''' <summary>
    ''' Moves the dragged rows into the folder of the node that DragOver last selected. isDropped
    ''' tells the drag code in dgvmde_CellMouseDown, which is still waiting on DoDragDrop, that the
    ''' drop happened and the grid needs updating.
    ''' </summary>
    Private Sub tvContactFolder_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvFolder.DragDrop
        If tvFolder.SelectedNode Is Nothing Then
            dgv.Rows.Clear()
            Exit Sub
        End If

        ' Without write permission the drop is abandoned and isDropped stays False, so the source
        ' grid is left as it was.
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        isDropped = True

        Dim selectedNode As TreeNode = tvFolder.SelectedNode
        If selectedNode.Tag IsNot Nothing Then
            Dim selectedFolderId As Long = CLng(selectedNode.Tag)

            Dim selectedRows() As DataGridViewRow = CType(e.Data.GetData(GetType(DataGridViewRow())), DataGridViewRow())

            Dim ids As New List(Of Long)

            For Each ro As DataGridViewRow In selectedRows
                ids.Add(CLng(ro.Cells(Me.colContactId.Index).Value))
            Next

            ' The rows and the contact-id column index are passed so ContactFolder reads the ids
            ' from the cells itself.
            ContactFolder.ChangeContactFolderId(CInt(selectedFolderId), selectedRows, Me.colContactId.Index)

            ' BeginUpdate and EndUpdate keep the tree from repainting while the target node's name
            ' is refreshed.
            tvFolder.BeginUpdate()
            ContactFolder.RefreshFolderName(selectedNode, -1)
            tvFolder.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Key state tracking is delegated to ContactFolder, which receives the form's shiftKey and
    ''' ctrlKey.
    ''' </summary>
    Private Sub dgvContactList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        ContactFolder.DataGridView_KeyDown(sender, e, shiftKey, ctrlKey)
    End Sub
    Private Sub dgvContactList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ContactFolder.DataGridView_KeyUp(sender, e, shiftKey, ctrlKey)
    End Sub

    ''' <summary>
    ''' Wired to dgv.BeforeCellMouseDown in AddEventHandler. After ContactFolder updates the key and
    ''' index state, a Ctrl-click toggles the clicked row. A plain left single click on an already
    ''' selected row, outside the status column, starts a drag. On the folder tab that drag carries
    ''' the selected rows, and once DoDragDrop returns after a drop, this method updates the grid
    ''' and tree.
    ''' </summary>
    Private Sub dgvmde_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        ContactFolder.DataGridView_CellMouseDown(sender, e, ctrlKey, shiftKey, lastIndex)

        If ctrlKey AndAlso 0 <= e.RowIndex Then
            dgv.Rows(e.RowIndex).Selected = Not dgv.Rows(e.RowIndex).Selected
        End If

        ' Header clicks, clicks in the status column (saved by CellContentClick), double clicks,
        ' non-left buttons and clicks on unselected rows never start a drag.
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = Me.colStatus.Index Then Exit Sub
        If 1 < e.Clicks Then Exit Sub

        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If dgv.SelectedRows.Count <= 0 Then Exit Sub
        If Not dgv.Rows(e.RowIndex).Selected Then Exit Sub

        '対応履歴のドラッグ＆ドロップ
        Me.isDragging = True
        ' isDropped is reset so only a drop completed during this drag counts.
        Me.isDropped = False
        ' Index 2 is treated as the folder tab, as in tsbChangeCustomer_Click. On other tabs the
        ' drag carries an empty string with no allowed effect, which tvFolder's DragOver rejects.
        If tc.SelectedIndex <> 2 Then
            dgv.DoDragDrop("", DragDropEffects.None)
        Else
            ' The start node and selected rows are captured before the drag, because DragOver
            ' changes tvFolder.SelectedNode while the pointer moves.
            Dim startNode As TreeNode = tvFolder.SelectedNode

            Dim startRows As New List(Of DataGridViewRow)
            For Each ro As DataGridViewRow In dgv.SelectedRows
                startRows.Add(dgv.Rows(ro.Index))
            Next

            ' DoDragDrop blocks until the drop or cancel, so DragOver and DragDrop have already
            ' run by the time it returns.
            dgv.DoDragDrop(startRows.ToArray(), DragDropEffects.Move)

            If Me.isDropped Then
                Dim dropNode As TreeNode = tvFolder.SelectedNode

                ' A source node without a Tag lists every contact, so the rows are kept. The names
                ' of its child folders are refreshed over one shared read-only connection, and the
                ' list is reloaded.
                If startNode.Tag Is Nothing Then
                    '現在のフォルダがIDの無いフォルダ
                    dgv.ClearSelection()

                    Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                        For Each node As TreeNode In startNode.Nodes
                            ContactFolder.RefreshFolderName(ma, node, -1)
                        Next
                    End Using

                    ' isDragging is still True, so reselecting the start node does not reload
                    ' through AfterSelect; the explicit search below does that.
                    tvFolder.SelectedNode = startNode
                    dgv.MouseDownCancel = True

                    SearchContactFromFolderData()
                ElseIf dropNode.Tag <> startNode.Tag Then
                    '別フォルダへ移動した
                    For Each row As DataGridViewRow In startRows
                        dgv.Rows.Remove(row)
                    Next

                    dgv.ClearSelection()

                    ContactFolder.RefreshFolderName(startNode, -1)
                    tvFolder.SelectedNode = startNode
                    dgv.MouseDownCancel = True
                End If
            End If
        End If
        ' Cleared last, after any reselection, so those selections never triggered a reload.
        Me.isDragging = False
    End Sub
    ''' <summary>
    ''' On the folder tab and outside a drag, finds the customer id shared by all selected rows, or
    ''' -1 when they differ, and passes it to AppendPersonalContactFolder. For example, ids 12 and
    ''' 12 give 12, while 12 then 15 gives -1. It then enables the single-row toolbar buttons and
    ''' fills the detail view from the row's cells.
    ''' </summary>
    Private Sub dgvmde_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.SelectionChanged
        If tc.SelectedTab Is tpFolder AndAlso dgv.SelectedRows.Count > 0 AndAlso Not isDragging Then
            Dim cid As Long = -1
            Dim prevId As Long = -1
            For Each row As DataGridViewRow In dgv.SelectedRows
                cid = CLng(row.Cells(Me.colCustomerId.Index).Value)
                If prevId <> -1 AndAlso prevId <> cid Then
                    cid = -1
                    Exit For
                End If
                prevId = cid
            Next

            Call ContactFolder.AppendPersonalContactFolder(tvFolder, CInt(cid))
        End If

        Dim singleSelect As Boolean = (dgv.SelectedRows.Count = 1)

        Me.tsbUpdate.Enabled = singleSelect
        Me.tsbDelete.Enabled = singleSelect
        Me.tsbMove.Enabled = singleSelect

        ClearDetail()

        ' The detail view stays empty when zero or several rows are selected.
        If Not singleSelect Then Exit Sub

        Dim r As DataGridViewRow = dgv.SelectedRows(0)

        Dim detail As String = CStr(r.Cells(Me.colDetail.Index).Value)
        ' colDetail holds the complete HTML page built by SetRow, so showing a selection needs no
        ' database query.
        Me.wb.DocumentText = detail

        '関連ファイル
        Dim filePath As String = CStr(r.Cells(Me.colFilePath.Index).Value)
        ' colFilePath holds the header's FILE_PATH value, passed unchanged to the attachment list.
        Me.ucAttachment.SetItems(filePath)
    End Sub

    Private Sub dgvmde_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub

        ' Opens the row for editing; tsbUpdate's handler checks that exactly one row is selected.
        tsbUpdate.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the folder master. After OK the tree is rebuilt and the previously selected folder is
    ''' reselected by Tag among the root's direct children; if none matches, no node stays selected.
    ''' Cancel leaves the tree untouched.
    ''' </summary>
    Private Sub btnFolderMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolderMaster.Click
        Dim selected As Long = -1

        If Not tvFolder.SelectedNode Is Nothing Then
            ' CLng of a node whose Tag is Nothing gives 0.
            selected = CLng(tvFolder.SelectedNode.Tag)
        End If

        Using form As New FormMasterContactFolder(-1)
            If form.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        ContactFolder.GetFolderList(tvFolder, -1)

        ' Relies on the rebuilt tree having at least one root node.
        Dim topNode As TreeNode = tvFolder.Nodes(0)

        For Each node As TreeNode In topNode.Nodes
            If node.Tag = selected Then
                tvFolder.SelectedNode = node
                Exit Sub
            End If
        Next

        tvFolder.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Saves a click on the status checkbox at once. GetEditedFormattedValue returns the state the
    ''' click just produced, before the edit is committed. True means completed, and the row goes
    ''' back to the grid's default style. False gives the row the highlight colours from
    ''' ComConst.MyColor.
    ''' </summary>
    Private Sub dgvmde_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
        If e.RowIndex < 0 Then Exit Sub

        ' SelectedRows(0) is read below, so the click is handled only with exactly one selected
        ' row.
        If dgv.SelectedRows.Count <> 1 Then Exit Sub

        If e.ColumnIndex <> Me.colStatus.Index Then Exit Sub

        Dim ro As DataGridViewRow = Me.dgv.SelectedRows(0)

        Dim contactId As Long = CLng(ro.Cells(Me.colContactId.Index).Value)
        Dim value As Boolean = CBool(ro.Cells(Me.colStatus.Index).GetEditedFormattedValue(e.RowIndex, DataGridViewDataErrorContexts.Display))

        Call Utility.Update.SetContactStatus(contactId, value)

        If value Then
            ro.DefaultCellStyle = Nothing
        Else
            ro.DefaultCellStyle.BackColor = ComConst.MyColor.Mine
            ro.DefaultCellStyle.SelectionBackColor = ComConst.MyColor.SelectionMine
        End If
    End Sub

    Private Sub wb_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles wb.PreviewKeyDown
        ' Marks every key pressed in wb as not an input key for that control.
        e.IsInputKey = False
    End Sub

    Private Sub chkLimitFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLimitFolder.CheckedChanged
        ' chkLimitFolder decides the TOP 100 limit. Reselecting the same node through Nothing
        ' makes AfterSelect reload the list with the new setting.
        Dim node As TreeNode = Me.tvFolder.SelectedNode
        Me.tvFolder.SelectedNode = Nothing
        Me.tvFolder.SelectedNode = node
    End Sub

#End Region

#Region "サブルーチン"
    ''' <summary>
    ''' tvFolder_AfterSelect and dgvmde_CellMouseDown have no Handles clause, so this is their only
    ''' wiring. Removing each handler before adding it means a repeated call never attaches one
    ''' twice.
    ''' </summary>
    Private Sub AddEventHandler()
        RemoveHandler dgv.BeforeCellMouseDown, AddressOf dgvmde_CellMouseDown
        RemoveHandler tvFolder.AfterSelect, AddressOf tvFolder_AfterSelect
        RemoveHandler dgv.SelectionChanged, AddressOf dgvmde_SelectionChanged

        AddHandler dgv.SelectionChanged, AddressOf dgvmde_SelectionChanged
        AddHandler tvFolder.AfterSelect, AddressOf tvFolder_AfterSelect

        AddHandler dgv.BeforeCellMouseDown, AddressOf dgvmde_CellMouseDown
    End Sub

    ''' <summary>
    ''' Exports or prints the selected contacts. Rows are collected by walking dgv.Rows, so they
    ''' come in grid order rather than the order they were selected in. CSV output first asks for
    ''' confirmation, showing the count with {0:N0}, for example 1,234.
    ''' </summary>
    Private Function ExportData(ByVal isCsv As Boolean) As Boolean
        Dim ret As Boolean
        Dim sql As String

        If dgv.SelectedRows.Count <= 0 Then
            Dim msg As String = "対応履歴が選択されていません。"

            MsgBox(msg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, Me.Text)
            Return False
        End If

        If isCsv Then
            Dim msg As String = "選択中の{0:N0}件のデータをCSV形式で出力します。"

            msg = String.Format(msg, dgv.SelectedRows.Count)

            If MsgBox(msg, MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, Me.Text) <> MsgBoxResult.Ok Then
                Return False
            End If
        End If

        '選択中
        Dim select_array As New List(Of DataGridViewRow)

        For Each row As DataGridViewRow In dgv.Rows
            If row.Selected Then
                select_array.Add(row)
            End If
        Next

        ' The statement is run once per selected contact, with @wh_ID set to that contact's id.
        sql = GetExportDataSql()

        If isCsv Then
            Call ExportCsv(sql, select_array.ToArray)
        Else
            Call PrintData(sql, select_array.ToArray)
        End If

        Return ret
    End Function

    Private Function GetExportDataSql() As String
        Dim sql As String = ""
        sql &= " SELECT"
        sql &= "   TCB.CONTACT_ID"
        sql &= "  ,MC.CUSTOMER_CODE"
        sql &= "  ,MC.CUSTOMER_NAME"
        sql &= "  ,TCH.OFFICIAL_NAME"
        sql &= "  ,TCH.TITLE"
        sql &= "  ,MCF.CONTACT_FOLDER_NAME"
        sql &= "  ,TCH.TANTOU_ID"
        sql &= "  ,TCH.LIMIT_DATE"
        sql &= "  ,TCH.STATUS"
        sql &= "  ,TCB.SDATE"
        sql &= "  ,TCB.DETAIL"
        sql &= "  ,MT.TANTOU_NAME AS WRITER_NAME"
        sql &= "  ,TCH.FILE_PATH"
        sql &= " FROM"
        sql &= "   ( ( ( T_CONTACT_BODY TCB"
        sql &= "         LEFT OUTER JOIN"
        sql &= "         T_CONTACT_HEAD TCH"
        sql &= "         ON TCB.CONTACT_ID = TCH.CONTACT_ID"
        sql &= "       ) LEFT OUTER JOIN"
        sql &= "       M_CUSTOMER MC"
        sql &= "       ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql &= "     ) LEFT OUTER JOIN"
        sql &= "     M_CONTACT_FOLDER MCF"
        sql &= "     ON TCH.CONTACT_FOLDER_ID = MCF.CONTACT_FOLDER_ID"
        sql &= "   ) LEFT OUTER JOIN"
        sql &= "   M_TANTOU MT"
        sql &= "   ON TCB.WRITER_ID = MT.TANTOU_ID"
        sql &= "   "
        sql &= " WHERE"
        sql &= "   TCB.CONTACT_ID = @wh_ID"
        sql &= " ORDER BY"
        sql &= "   SDATE DESC"
        sql &= " "
        sql &= " "
        Return sql
    End Function

    ''' <summary>
    ''' Asks for a file and reads every body entry of every selected contact into a list of CSV
    ''' lines. It then writes a header line and those lines in Shift-JIS. Two readers are open at
    ''' once: ma walks the rows while tantouMA resolves person names. Any exit, including a
    ''' cancelled save dialog, restores the menu and cursor in Finally.
    ''' </summary>
    Private Sub ExportCsv(ByVal sql As String, ByVal row_array() As DataGridViewRow)
        Dim rowdata As List(Of String) = New List(Of String)

        Dim outputFileName As String
        Dim message As String = "CSVファイルの保存先を選択してください。"

        '初期表示のファイル名
        outputFileName = "対応履歴.csv"
        Dim filter As String = "CSV形式(*.csv)|*.csv"

        Try
            Me.Cursor = Cursors.WaitCursor
            Me.tsMenu.Enabled = False

            ' outputFileName goes in as the suggested name and is later opened as the output path.
            If Not TelreLin.Utility.FileIO.SaveFileDialog(Me, message, filter, outputFileName, "") Then
                Exit Sub
            End If

            Me.tslProgress.Text = "CSV出力開始"
            Me.tspbProgress.Value = 0
            ' Progress is first sized by row count and resized to the line count before writing,
            ' because one contact can yield several lines.
            Me.tspbProgress.Maximum = row_array.Length
            Me.tslProgress.Visible = True
            Me.tspbProgress.Visible = True


            Dim param As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
            Dim csv_row_list As List(Of String) = New List(Of String)

            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                Using tantouMA As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                    For Each r As DataGridViewRow In row_array
                        Dim cid As Long = CLng(r.Cells(colContactId.Index).Value)
                        ' The same dictionary is reused; only @wh_ID changes per contact.
                        param("@wh_ID") = cid
                        ma.ExecuteReader(sql, param)
                        While ma.Read
                            ' STATUS 1 is written as 済 and anything else as 未.
                            Dim status As Integer = CInt(ma("STATUS", 0))
                            Dim sdate As String = CStr(ma("SDATE", ""))
                            Dim ld As String = CStr(ma("LIMIT_DATE", ""))
                            Dim tantou As String = CStr(ma("TANTOU_ID", ""))

                            If IsDate(sdate) Then
                                ' Parsable dates become yyyy/MM/dd(ddd) HH:mm; missing or
                                ' unparsable ones become empty.
                                sdate = CDate(sdate).ToString("yyyy/MM/dd(ddd) HH:mm")
                            Else
                                sdate = ""
                            End If

                            If IsDate(ld) Then
                                ld = CDate(ld).ToString("yyyy/MM/dd")
                            Else
                                ld = ""
                            End If

                            ' TANTOU_ID can hold several people (the search matches it as %<id>%),
                            ' so names come back as an array and are joined with ", ".
                            Dim tl() As String = DataBase.Master.GetTantouNames(tantouMA, tantou)

                            Dim tantou_list As String = String.Join(", ", tl)

                            Dim file_path As String = CStr(ma("FILE_PATH", ""))
                            Dim ft As String = ""

                            ' Attachment paths are joined with CRLF, so all of a record's files
                            ' fit in one field.
                            If file_path <> "" Then
                                Dim fl() As Utility.Attachment.FileInfo = Utility.Attachment.GetFIleInfos(file_path)

                                For Each f As Utility.Attachment.FileInfo In fl
                                    If ft <> "" Then
                                        ft &= vbCrLf
                                    End If
                                    ft &= f.FilePath
                                Next
                            End If


                            rowdata.Clear()

                            rowdata.Add(Utility.Format.CSVEscape(CStr(ma("CUSTOMER_CODE", ""))))
                            rowdata.Add(Utility.Format.CSVEscape(CStr(ma("CUSTOMER_NAME", ""))))
                            rowdata.Add(Utility.Format.CSVEscape(If(status = 1, "済", "未")))
                            rowdata.Add(Utility.Format.CSVEscape(sdate))
                            rowdata.Add(Utility.Format.CSVEscape(CStr(ma("CONTACT_FOLDER_NAME", ""))))
                            rowdata.Add(Utility.Format.CSVEscape(tantou_list))
                            rowdata.Add(Utility.Format.CSVEscape(CStr(ma("WRITER_NAME", ""))))
                            rowdata.Add(Utility.Format.CSVEscape(CStr(ma("OFFICIAL_NAME", ""))))
                            rowdata.Add(Utility.Format.CSVEscape(CStr(ma("TITLE", ""))))

                            ' A leading apostrophe is prepended to the detail text before escaping
                            ' and appears in the file as part of the field.
                            rowdata.Add(Utility.Format.CSVEscape(CStr("'" + ma("DETAIL", ""))))
                            rowdata.Add(Utility.Format.CSVEscape(ft))

                            Dim line As String = String.Join(",", rowdata.ToArray)

                            csv_row_list.Add(line)

                        End While
                    Next
                End Using
            End Using

            ' Progress now counts lines, since one contact can give several.
            Me.tspbProgress.Maximum = csv_row_list.Count

            ' False overwrites an existing file instead of appending.
            Using sw As New System.IO.StreamWriter(outputFileName, _
                                          False, _
                                          Utility.MySetting.ShiftJisEncoding)

                ' The header row reuses rowdata. Its eleven titles follow the order of the eleven
                ' fields added per record.
                rowdata.Clear()

                rowdata.Add(Utility.Format.CSVEscape("顧客コード"))
                rowdata.Add(Utility.Format.CSVEscape("顧客名"))
                rowdata.Add(Utility.Format.CSVEscape("完了状態"))
                rowdata.Add(Utility.Format.CSVEscape("対応日"))
                rowdata.Add(Utility.Format.CSVEscape("対応分類"))
                rowdata.Add(Utility.Format.CSVEscape("担当者名"))
                rowdata.Add(Utility.Format.CSVEscape("記録者名"))
                rowdata.Add(Utility.Format.CSVEscape("関係者名"))
                rowdata.Add(Utility.Format.CSVEscape("概要"))
                rowdata.Add(Utility.Format.CSVEscape("内容"))
                rowdata.Add(Utility.Format.CSVEscape("関連ファイルパス"))

                '一行書き込む
                sw.WriteLine(String.Join(",", rowdata.ToArray))

                For Each line As String In csv_row_list
                    tspbProgress.Value += 1
                    tslProgress.Text = String.Format("CSV出力中 {0:N0}件 / {1:N0}件中：", tspbProgress.Value, tspbProgress.Maximum)
                    sw.WriteLine(line)
                Next
            End Using

            ' A system sound marks success. The IOException branch shows a message instead, and
            ' other exceptions propagate after Finally runs.
            System.Media.SystemSounds.Asterisk.Play()

        Catch ex As System.IO.IOException
            Dim message2 As String = "ファイルにアクセスできません。"
            MsgBox(message2, MsgBoxStyle.Information, Me.Text)
        Finally
            tslProgress.Visible = False
            tspbProgress.Visible = False
            tsMenu.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a layout: PrintType 2 uses rptContactListOld, 1 uses rptContactListPortrait, and
    ''' any other value prints nothing. Both branches load one PrintData per body entry with the
    ''' export SQL. They then replace TantouName with the joined person names before showing
    ''' DialogPrint.
    ''' </summary>
    Private Sub PrintData(ByVal sql As String, ByVal row_array As IEnumerable(Of DataGridViewRow))
        Dim param As New Dictionary(Of String, Object)

        Dim ptype As Integer = 1

        Using form As New DialogSelectContactPrintType(row_array.Count)
            If form.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            ptype = form.PrintType
        End Using

        If ptype = 2 Then

            Dim printList As New List(Of rptContactListOld.PrintData)
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                For Each r As DataGridViewRow In row_array
                    Dim cid As Long = CLng(r.Cells(colContactId.Index).Value)
                    param("@wh_ID") = cid
                    ma.ExecuteReader(sql, param)
                    While ma.Read
                        Dim pd As New rptContactListOld.PrintData(ma)
                        printList.Add(pd)
                    End While
                Next

                For Each p As rptContactListOld.PrintData In printList
                    ' TantouName is passed through GetTantouNames, as TANTOU_ID is elsewhere, and
                    ' then overwritten with the names joined by ", ".
                    Dim l() As String = DataBase.Master.GetTantouNames(p.TantouName)
                    p.TantouName = String.Join(", ", l)
                Next
            End Using

            Using r As New rptContactListOld(printList), d As New DialogPrint("対応履歴印刷", r, False)
                d.ShowDialog(Me)
            End Using
        ElseIf ptype = 1 Then

            Dim printList As New List(Of rptContactListPortrait.PrintData)
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                For Each r As DataGridViewRow In row_array
                    Dim cid As Long = CLng(r.Cells(colContactId.Index).Value)
                    param("@wh_ID") = cid
                    ma.ExecuteReader(sql, param)
                    While ma.Read
                        Dim pd As New rptContactListPortrait.PrintData(ma)
                        printList.Add(pd)
                    End While
                Next

                For Each p As rptContactListPortrait.PrintData In printList
                    Dim l() As String = DataBase.Master.GetTantouNames(p.TantouName)
                    p.TantouName = String.Join(", ", l)
                Next
            End Using

            Using r As New rptContactListPortrait(printList), d As New DialogPrint("対応履歴印刷", r, False)
                d.ShowDialog(Me)
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Fills dgv from GetSql with the given WHERE text and optional parameters; a select_top above
    ''' 0 adds TOP n. It returns at once while initializing is True. After loading, rows are sorted
    ''' by last contact date, newest first. Row 0 is then selected and the count label updated.
    ''' </summary>
    Private Sub GetContactList(ByVal where As String, _
                          Optional ByVal param As Dictionary(Of String, Object) = Nothing, _
                          Optional ByVal select_top As Integer = 0)

        If Me.initializing Then Exit Sub

        Dim sql As String = ""
        sql = GetSql()

        ' The first Format keeps {0} as a literal "{0}" and puts where into {1}; the second Format
        ' then fills {0}. Because where passes through String.Format twice, braces in it would be
        ' read as placeholders. For example, where "STATUS = 0" with select_top 100 gives SELECT
        ' TOP 100 TCH.CONTACT_ID ... WHERE STATUS = 0.
        sql = String.Format(sql, "{0}", where)

        If 0 < select_top Then
            sql = String.Format(sql, "TOP " & select_top.ToString)
        Else
            sql = String.Format(sql, "")
        End If

        dgv.Rows.Clear()

        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' Parameters are passed only when the dictionary has entries.
            If param Is Nothing OrElse param.Count <= 0 Then
                ma.ExecuteReader(sql)
            Else
                ma.ExecuteReader(sql, param)
            End If

            ' A second reader is opened for SetRow, which queries bodies and names for each row
            ' while ma is still reading headers.
            Using tantouMA As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                While ma.Read
                    Me.SetRow(ma, tantouMA)
                End While
            End Using
        End Using

        ' colSDate holds text in yyyy/MM/dd(ddd) HH:mm form. Its leading year-month-day order
        ' makes text order match date order.
        dgv.Sort(Me.colSDate, System.ComponentModel.ListSortDirection.Descending)

        Me.dgv.ClearSelection()

        Application.DoEvents()

        If 0 < Me.dgv.Rows.Count Then
            Me.dgv.Rows(0).Selected = True
        End If

        Utility.Format.SetLabelCount(Me.lblCount, Me.dgv.Rows.Count)
    End Sub

    ''' <summary>
    ''' Template for the list query, one row per contact header with its customer and folder names.
    ''' {0} takes the optional TOP clause and {1} the WHERE condition. Callers' conditions name
    ''' header columns such as STATUS or LIMIT_DATE unqualified.
    ''' </summary>
    Private Function GetSql() As String
        Dim sql As String = ""
        sql &= " SELECT {0}"
        sql &= "   TCH.CONTACT_ID"
        sql &= "  ,TCH.STATUS"
        sql &= "  ,TCH.FINISH_DATE"
        sql &= "  ,TCH.CUSTOMER_ID"
        sql &= "  ,MC.CUSTOMER_CODE"
        sql &= "  ,MC.CUSTOMER_NAME"
        sql &= "  ,TCH.CONTACT_FOLDER_ID"
        sql &= "  ,MCF.CONTACT_FOLDER_NAME"
        sql &= "  ,TCH.TITLE"
        sql &= "  ,TCH.FILE_PATH"
        sql &= "  ,TCH.LIMIT_DATE"
        sql &= "  ,TCH.TANTOU_ID"
        sql &= "  ,TCH.OFFICIAL_NAME"
        sql &= " FROM"
        sql &= "   ( T_CONTACT_HEAD TCH"
        sql &= "     LEFT OUTER JOIN"
        sql &= "     M_CUSTOMER MC"
        sql &= "     ON TCH.CUSTOMER_ID = MC.CUSTOMER_ID"
        sql &= "   ) LEFT OUTER JOIN"
        sql &= "   M_CONTACT_FOLDER MCF"
        sql &= "   ON TCH.CONTACT_FOLDER_ID = MCF.CONTACT_FOLDER_ID"
        sql &= "   "
        sql &= " WHERE"
        sql &= "   {1}"
        sql &= " "
        sql &= " "
        Return sql
    End Function

    ''' <summary>
    ''' Adds one grid row for the header record at ma1's current position. ma2 is used for the
    ''' person-name lookup and then for that contact's body entries, newest first. Those entries
    ''' become the HTML detail, the last contact date and the last writer.
    ''' </summary>
    Private Sub SetRow(ByVal ma1 As MDBAssist, ByVal ma2 As MDBAssist)

        Dim cid As Long = CLng(ma1("CONTACT_ID", -1))
        Dim status As Boolean
        Dim status_text As String

        Dim customerId As Long = CLng(ma1("CUSTOMER_ID", -1))
        Dim customerCode As String = CStr(ma1("CUSTOMER_CODE", ""))
        Dim customerName As String = CStr(ma1("CUSTOMER_NAME", ""))
        Dim contactFolder As String = CStr(ma1("CONTACT_FOLDER_NAME", ""))
        Dim title As String = CStr(ma1("TITLE", ""))
        Dim filePath As String = CStr(ma1("FILE_PATH", ""))
        Dim limitDate As String = CStr(ma1("LIMIT_DATE", ""))
        Dim official_name As String = CStr(ma1("OFFICIAL_NAME", ""))
        ' A missing TANTOU_ID becomes "<-1>", in the same bracketed form the search pattern uses.
        Dim tantouID As String = CStr(ma1("TANTOU_ID", "<-1>"))

        Dim lastsdate As String = ""
        Dim lastWriter As String = ""

        ' Page head and styles for the detail view. The header table and one block per body entry
        ' are appended below.
        Dim detail As String = "<html>" & _
            "<head>" & _
             "<title></title>" & _
            "<style type=""text/css"">" & _
           "<!--" & _
"body th, body td, body p {" & _
"line-height:1.3;" & _
"color: #333;" & _
"font-size: 12px;" & _
"font-family:""ＭＳ ゴシック"";" & _
"}" & _
"body th {" & _
"padding:5px;" & _
"border:1px #e3e3e3 solid;" & _
"border-width:0 0 1px 1px;" & _
"background:#f5f5f5;" & _
"font-weight:bold;" & _
"text-align:center;" & _
"}" & _
"body td {" & _
"padding:5px;" & _
"border:1px #e3e3e3 solid;" & _
"border-width:0 0 1px 1px;" & _
"background:#ffffff;" & _
"}" & _
"body table {" & _
"border:1px #e3e3e3 solid;" & _
"border-collapse: collapse;" & _
"border-spacing:0;" & _
"}" & _
 ".w1 {" & _
 "border:1px solid #666;" & _
 "margin-top:10px;" & _
 "}" & _
 ".d1,.d2 {" & _
 "padding:10px;" & _
 "}" & _
 ".d1 {" & _
 "background:#fff;" & _
 "}" & _
 ".d2 {" & _
 "background:#efe;" & _
 "}" & _
            "-->" & _
            "</style>" & _
            "</head>" & _
            "<body>"

        ' The first body row in SDATE DESC order is the newest, so only that row sets lastsdate
        ' and lastWriter.
        Dim isFirst As Boolean = True

        Dim counter As Integer = 0

        Dim li() As String = DataBase.Master.GetTantouNames(ma2, tantouID)

        Dim tl As String = String.Join(", ", li)

        ' status is True only for STATUS = 1.
        status = CInt(ma1("STATUS", 0)) = 1

        Dim fd As Date? = CType(ma1("FINISH_DATE", Nothing), Date?)

        status_text = If(status, "完了", "未")
        ' For example, STATUS 1 with a finish date gives the finish time, a space and 完了, while
        ' STATUS 0 without a finish date gives 未.
        If fd.HasValue Then status_text = fd.Value.ToString("yyyy/MM/dd HH:mm") & " " & status_text

        If IsDate(limitDate) Then
            limitDate = CDate(limitDate).ToString("yyyy/MM/dd")
        Else
            limitDate = ""
        End If

        ' Every value is HTML-encoded before it goes into the table. The div with class w1 opened
        ' at the end is closed after the body entries.
        detail &= String.Format( _
            "<div>" & _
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
                Utility.Format.ToHtmlEncode(customerName), _
                Utility.Format.ToHtmlEncode(official_name), _
                Utility.Format.ToHtmlEncode(title), _
                Utility.Format.ToHtmlEncode(contactFolder), _
                Utility.Format.ToHtmlEncode(tl), _
                Utility.Format.ToHtmlEncode(limitDate), _
                Utility.Format.ToHtmlEncode(status_text) _
            )

        Dim sql2 As String
        ' cid is a Long read from the header row and is inserted as a number.
        sql2 = "SELECT * FROM {0} T1 LEFT OUTER JOIN {1} T2 ON T1.WRITER_ID = T2.TANTOU_ID WHERE CONTACT_ID = {2} ORDER BY SDATE DESC"
        sql2 = String.Format(sql2, _
                             "T_CONTACT_BODY", _
                             "M_TANTOU", _
                             cid)
        ma2.ExecuteReader(sql2)

        While ma2.Read
            If isFirst Then
                lastsdate = CStr(ma2("SDATE", ""))
                lastWriter = CStr(ma2("TANTOU_NAME", ""))
                isFirst = False
            End If

            ' A null SDATE falls back to Utility.MySetting.MinDate, so CDate still succeeds.
            Dim xsdate As Object = ma2("SDATE", Utility.MySetting.MinDate)
            Dim xtantou As String = CStr(ma2("TANTOU_NAME", ""))
            Dim detailbody As String = CStr(ma2("DETAIL", ""))


            ' counter is the zero-based position of the entry in newest-first order.
            detail &= ComConst.ContactHtml.CreateDetailHtml(counter, CDate(xsdate), xtantou, detailbody)

            counter += 1
        End While

        detail &= "</div></body></html>"

        ' Missing or unparsable dates show as empty.
        If IsDate(lastsdate) Then
            lastsdate = CDate(lastsdate).ToString("yyyy/MM/dd(ddd) HH:mm")
        Else
            lastsdate = ""
        End If

        ' Rows.Add is positional, so this order must match the grid's column order. colDetail and
        ' colFilePath carry the HTML and paths that SelectionChanged reads.
        dgv.Rows.Add( _
            cid, _
            customerId, _
            status, _
            lastsdate, _
            customerCode, _
            customerName, _
            official_name, _
            contactFolder, _
            title, _
            detail, _
            filePath, _
            limitDate, _
            tl, _
            lastWriter _
        )
    End Sub

    ''' <summary>
    ''' The customer tab lists all contacts of the customer selected in usc, with no TOP limit.
    ''' Without a selected customer (id 0 or below), the grid stays empty.
    ''' </summary>
    Private Sub SearchContactFromCustomer()
        dgv.Rows.Clear()
        If Me.usc.SelectionCustomerData.CustomerId <= 0 Then Return

        Dim customerId As Long = Me.usc.SelectionCustomerData.CustomerId
        '選択詳細の顧客の対応履歴
        Dim where As String = "MC.CUSTOMER_ID = " & customerId.ToString
        Call GetContactList(where, Nothing, 0)
    End Sub

    Private Sub SearchContactFromCondition()
        ' 顧客一覧と同じように文字列条件には引数を使って対応しました.
        Dim where As New System.Text.StringBuilder("")
        Dim wheres As New List(Of String)
        Dim param As New Dictionary(Of String, Object)

        wheres.Add("1 = 1")

        If Me.rdoSearchType1.Checked Then
            ' Type 1: open contacts only, optionally limited to a due-date range.
            where.Append(" STATUS = 0")
            wheres.Add(where.ToString)

            If Me.dttLimitDate1S.IsDate Then
                where.Clear()
                ' 00:00:00 on the start day and 23:59:59 on the end day make both ends of the
                ' range include the whole day.
                where.Append(String.Format(" #{0:yyyy/MM/dd} 00:00:00# <= LIMIT_DATE ", CDate(Me.dttLimitDate1S.Text)))
                wheres.Add(where.ToString)
            End If

            If Me.dttLimitDate1E.IsDate Then
                where.Clear()
                where.Append(String.Format(" LIMIT_DATE <= #{0:yyyy/MM/dd} 23:59:59# ", CDate(Me.dttLimitDate1E.Text)))
                wheres.Add(where.ToString)
            End If
        ElseIf Me.rdoSearchType2.Checked Then
            Dim ids As New List(Of String)
            Dim sdatel As Date = Utility.MySetting.MinDate
            Dim sdateh As Date = Date.MaxValue


            ' The body query starts with WHERE 1 = 1 so each date condition can be appended with
            ' AND.
            Dim cSql As New System.Text.StringBuilder("SELECT * FROM T_CONTACT_BODY WHERE 1 = 1 ")

            If Me.dttSDate1S.IsDate Then
                cSql.Append(String.Format(" AND #{0:yyyy/MM/dd} 00:00:00# <= SDATE ", CDate(Me.dttSDate1S.Text)))
            End If

            If Me.dttSDate1E.IsDate Then
                cSql.Append(String.Format(" AND SDATE <= #{0:yyyy/MM/dd} 23:59:59# ", CDate(Me.dttSDate1E.Text)))
            End If


            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                ma.ExecuteReader(cSql.ToString)
                While ma.Read
                    ' Ids are kept as text for the IN list. A contact with several body entries in
                    ' range appears more than once, which IN tolerates.
                    ids.Add(CStr(ma("CONTACT_ID", -1)))
                End While
            End Using

            where.Clear()
            If 0 < ids.Count Then
                where.Append(String.Format("CONTACT_ID IN ({0})", String.Join(", ", ids.ToArray)))
            Else
                ' With no matching body entries, "1 = 0" makes the list empty, because an empty IN
                ' list is not valid SQL.
                where.Append("1 = 0")
            End If
            wheres.Add(where.ToString)
        ElseIf Me.rdoSearchType3.Checked Then
            Dim ids As New List(Of String)
            Dim sdatel As Date = Utility.MySetting.MinDate
            Dim sdateh As Date = Date.MaxValue


            Dim cSql As New System.Text.StringBuilder("SELECT * FROM T_CONTACT_BODY WHERE ")
            ' The DETAIL parameter belongs to the body query, so it goes into cParam rather than
            ' param, which serves the list query.
            Dim cParam As New Dictionary(Of String, Object)

            where.Clear()
            where.Append("1 = 1")


            If Me.dttSDate2S.IsDate Then
                where.Append(String.Format(" AND #{0:yyyy/MM/dd} 00:00:00# <= SDATE ", CDate(Me.dttSDate2S.Text)))
            End If

            If Me.dttSDate2E.IsDate Then
                where.Append(String.Format(" AND SDATE <= #{0:yyyy/MM/dd} 23:59:59# ", CDate(Me.dttSDate2E.Text)))
            End If

            ' cmbWriter adds a condition only when its SelectedValue is above 0.
            If Me.cmbWriter.SelectedValue IsNot Nothing AndAlso 0 < Me.cmbWriter.SelectedValue Then
                where.Append(" AND WRITER_ID = " & Me.cmbWriter.SelectedValue)
            End If

            If txtsDetail.Text <> "" Then
                where.Append(" AND DETAIL LIKE @wh_DETAIL")
                cParam("@wh_DETAIL") = "%" & Me.txtsDetail.Text & "%"
            End If

            ' cSql receives the body conditions built in where; where is then reused for the
            ' header conditions.
            cSql.Append(where)

            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                ma.ExecuteReader(cSql.ToString, cParam)
                While ma.Read
                    ids.Add(CStr(ma("CONTACT_ID", -1)))
                End While
            End Using

            where.Clear()
            If 0 < ids.Count Then
                where.Append(String.Format("CONTACT_ID IN ({0})", String.Join(", ", ids.ToArray)))
            Else
                where.Append("1 = 0")
            End If
            ' The id condition from the body query comes first; the conditions below use the list
            ' query's header columns.
            wheres.Add(where.ToString)

            If Me.dttLimitDate2S.IsDate Then
                where.Clear()
                where.Append(String.Format("#{0:yyyy/MM/dd} 00:00:00# <= LIMIT_DATE", CDate(Me.dttLimitDate2S.Text)))
                wheres.Add(where.ToString)
            End If

            If Me.dttLimitDate2E.IsDate Then
                where.Clear()
                where.Append(String.Format("LIMIT_DATE <= #{0:yyyy/MM/dd} 23:59:59#", CDate(Me.dttLimitDate2E.Text)))
                wheres.Add(where.ToString)
            End If

            ' The person filter applies only while cmbTantou is visible. For example,
            ' SelectedValue 5 gives TANTOU_ID LIKE '%<5>%'.
            If Me.cmbTantou.Visible AndAlso Me.cmbTantou.SelectedValue IsNot Nothing AndAlso 0 < Me.cmbTantou.SelectedValue Then
                where.Clear()
                where.Append(String.Format("TANTOU_ID LIKE '%<{0}>%'", Me.cmbTantou.SelectedValue))
                wheres.Add(where.ToString)
            End If

            If Not Me.cmbContactFolder.SelectedValue Is Nothing AndAlso 0 < Me.cmbContactFolder.SelectedValue Then
                where.Clear()
                ' Qualified with TCH because the list query joins M_CONTACT_FOLDER, which also has
                ' a CONTACT_FOLDER_ID column.
                where.Append("TCH.CONTACT_FOLDER_ID = " & cmbContactFolder.SelectedValue.ToString)
                wheres.Add(where.ToString)
            End If

            ' The trimmed text is written back to the box before it is used.
            Me.txtsOfficialName.Text = Me.txtsOfficialName.Text.Trim()
            If Me.txtsOfficialName.Text <> "" Then
                where.Clear()
                where.Append("OFFICIAL_NAME LIKE @wh_OFFICIAL_NAME")
                wheres.Add(where.ToString)
                param("@wh_OFFICIAL_NAME") = "%" & Me.txtsOfficialName.Text & "%"
            End If

            Me.txtsTitle.Text = Me.txtsTitle.Text.Trim
            If Me.txtsTitle.Text <> "" Then
                where.Clear()
                where.Append("TITLE LIKE @wh_TITLE")
                wheres.Add(where.ToString)
                param("@wh_TITLE") = "%" & Me.txtsTitle.Text & "%"
            End If

            ' Both boxes checked or both cleared add no status condition; only one checked limits
            ' the list to that status.
            If chkStatus0.Checked = chkStatus1.Checked Then
            ElseIf chkStatus0.Checked Then
                where.Clear()
                where.Append("STATUS = 0")
                wheres.Add(where.ToString)
            ElseIf chkStatus1.Checked Then
                where.Clear()
                where.Append("STATUS = 1")
                wheres.Add(where.ToString)
            End If

        End If

        where.Clear()
        where.Append(String.Join(" AND ", wheres.ToArray))

        ' chkLimit caps the list at 100 rows.
        Me.GetContactList(where.ToString, param, If(Me.chkLimit.Checked, 100, 0))
    End Sub

    ''' <summary>
    ''' Lists the contacts of the selected folder node. A node without a Tag lists all contacts, and
    ''' no selected node leaves the grid empty. chkLimitFolder caps the list at 100 rows.
    ''' </summary>
    Private Sub SearchContactFromFolderData()
        dgv.Rows.Clear()
        If Me.tvFolder.SelectedNode Is Nothing Then Return
        Dim selectedNode As TreeNode = Me.tvFolder.SelectedNode

        Dim where As String = ""

        If selectedNode.Tag Is Nothing Then
            where = "1 = 1"
        Else
            Dim ftid As Integer = CInt(selectedNode.Tag)
            where = "TCH.CONTACT_FOLDER_ID = " & ftid.ToString
        End If

        GetContactList(where, Nothing, If(chkLimitFolder.Checked, 100, 0))
    End Sub

    ''' <summary>
    ''' Empties the detail view and attachment list; called on every selection change before a
    ''' single row is shown.
    ''' </summary>
    Private Sub ClearDetail()
        wb.DocumentText = ""
        Me.ucAttachment.Clear()
    End Sub

    ''' <summary>
    ''' The dialog's result is not checked, and tsbFunction_Click reloads the current list
    ''' afterwards in any case.
    ''' </summary>
    Private Sub ImportCsv()
        Using dialog As New DialogImportContactData()
            dialog.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Passes the displayed cell values of the selected rows, in grid order, to
    ''' DialogContactChangeCustomer. After OK, the list for the current tab index is reloaded: 0
    ''' customer, 1 search, otherwise folder.
    ''' </summary>
    Private Sub tsbChangeCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbChangeCustomer.Click
        Dim contactList As New List(Of DialogContactChangeCustomer.Detail)
        Dim detail As DialogContactChangeCustomer.Detail
        For Each ro As DataGridViewRow In dgv.Rows
            If Not ro.Selected Then Continue For

            detail = New DialogContactChangeCustomer.Detail
            ' CInt narrows the contact id from the cell to Integer for Detail.ContactId.
            detail.ContactId = CInt(ro.Cells(Me.colContactId.Index).Value)
            detail.SDate = CStr(ro.Cells(Me.colSDate.Index).Value)
            detail.Status = CBool(ro.Cells(Me.colStatus.Index).Value)
            detail.CustomerName = CStr(ro.Cells(Me.colCustomerName.Index).Value)
            detail.Title = CStr(ro.Cells(Me.colTitle.Index).Value)
            detail.ContactFolder = CStr(ro.Cells(Me.colContactType.Index).Value)
            detail.LimitDate = CStr(ro.Cells(Me.colLimitDate.Index).Value)
            detail.TantouName = CStr(ro.Cells(Me.colTantouName.Index).Value)
            detail.WriterName = CStr(ro.Cells(Me.colWriterName.Index).Value)

            contactList.Add(detail)
        Next

        Using dialog As New DialogContactChangeCustomer(contactList)
            If dialog.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
        End Using

        If tc.SelectedIndex = 0 Then
            'たまには顧客別タブからも
            SearchContactFromCustomer()
        ElseIf tc.SelectedIndex = 1 Then
            btnSearch.PerformClick()
        Else
            Dim node As TreeNode = tvFolder.SelectedNode
            ' Reselecting the node through Nothing forces AfterSelect to reload the folder list.
            tvFolder.SelectedNode = Nothing
            tvFolder.SelectedNode = node
        End If
    End Sub
#End Region



End Class
