Imports TelreLin.Utility

''' <summary>The main window: the customer list, the menu and the toolbar that reach every job.</summary>
Public Class FormMain

    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' A kept place is not centred again (Mono centres after Load).
        If 0 < Ini.Windows.Customer.X OrElse 0 < Ini.Windows.Customer.Y Then StartPosition = FormStartPosition.Manual
        Ini.Windows.Customer.LoadProperty(Me)
    End Sub

    Private Sub FormMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        MySetting.ForceExit = True
        Ini.Windows.Customer.SaveProperty(Me)
    End Sub

    ''' <summary>Shows a form over the main window, then the forms it queued in MoveForm.List.</summary>
    Friend Sub ShowForm(ByVal f As Form)
        Using f
            f.ShowDialog(Me)
        End Using
        ' Queued forms are shown only after this dialog has closed, and both lists are reloaded
        ' even when nothing was queued, so every dialog opened here ends with a fresh customer
        ' list and navigation panel.
        ShowMovedForms()
    End Sub

    ''' <summary>Shows the forms queued in MoveForm.List in order, removing each, then lists again.</summary>
    Private Sub ShowMovedForms()
        ' Count is checked again on every pass, so a form added to the queue while another is open
        ' is also shown before the loop ends.
        Do While MoveForm.List.Count > 0
            Dim f As Form = MoveForm.List(0)
            ' Using disposes the dialog once it closes, so every caller hands over a fresh
            ' instance, as each menu handler here does with New.
            MoveForm.RemoveAt(0)
            Using f
                f.ShowDialog(Me)
            End Using
        Loop
        ' Both lists reload once, after the queue is empty, not once for each form.
        Search()
        nav.Search()
    End Sub

    ''' <summary>Lists the customers again.</summary>
    Friend Sub Search()
        ' 選んでいた顧客を、一覧を作り直した後も選ぶ
        Dim current As CustomerData = CurrentCustomer()
        ' With nothing selected the id is -1, which matches only a customer whose id is -1, so the
        ' rebuilt list is normally left with no selection.
        Dim selectedId As Long = If(current Is Nothing, -1, current.CustomerId)
        ' The list is read again from the database, capped at Ini.Customer.RowsLimit rows, and
        ' replaces the previous list object.
        customers = New SortBindingList(Of CustomerData)(CustomerData.GetCustomers("", Nothing, Ini.Customer.RowsLimit))
        dgvCustomer.DataSource = customers
        ' Binding makes the first row selected; clearing it leaves a current row that is not
        ' selected, which CurrentCustomer treats as no customer.
        dgvCustomer.ClearSelection()
        Dim index As Integer = customers.ToList().FindIndex(Function(c) c.CustomerId = selectedId)
        ' Cells(0) needs at least one column. For example, if the earlier customer is now the
        ' fifth row, index is 4 and row 4 becomes current and selected.
        If 0 <= index AndAlso 0 < dgvCustomer.Columns.Count Then
            dgvCustomer.CurrentCell = dgvCustomer.Rows(index).Cells(0)
            dgvCustomer.Rows(index).Selected = True
        End If
    End Sub

    Private Sub mnuDataBase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataBase.Click
        ShowForm(New DialogNewDataBase())
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shown is handled twice: here for the login check and in FormMain_ShownNavigation for the
    ''' navigation panel.
    ''' </summary>
    Private Sub FormMain_ShownLoginUser(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Set before the check so the status bar names the user while its dialog is open, and set
        ' again afterwards because that dialog can change User.Current.
        ShowLoginUser()
        ' Returns at once unless the admin is logged in; else offers the user master when no user can log in.
        User.CheckExistLoginUser(Me)
        ShowLoginUser()
    End Sub

    Private Sub mnuMasterUser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterUser.Click
        ShowForm(New FormMasterUser())
        ' The list reloads User.Current when the logged-in user was edited.
        ShowLoginUser()
    End Sub

    ''' <summary>Shows who is logged in in the status bar.</summary>
    Private Sub ShowLoginUser()
        tsslUser.Text = "ログインユーザー：" & User.Current.Name
    End Sub

    ''' <summary>The code/name masters: the menu item's Tag names the MasterType.</summary>
    Private Sub mnuMasterCommon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
        mnuMasterGroup.Click, mnuMasterJob.Click, mnuMasterTantou.Click, mnuMasterOfficialType.Click,
        mnuMasterProductGroup.Click, mnuMasterNounyuLimit.Click, mnuMasterNounyuBasyo.Click, mnuMasterYuukouLimit.Click,
        mnuMasterShiharaiJyouken.Click, mnuMasterJyuchuKakudo.Click, mnuMasterBusinessType.Click, mnuMasterNegotiateType.Click
        ' Tag must hold a MasterType member name exactly, as Enum.Parse is case-sensitive here;
        ' the sender must be a ToolStripItem.
        Dim type As MasterType = CType([Enum].Parse(GetType(MasterType), CStr(DirectCast(sender, ToolStripItem).Tag)), MasterType)
        ' The group and job masters are titled with the names of SpecialItem.
        SpecialItem.Reload()
        ShowForm(New FormMasterCommon(type))
    End Sub

    Private Sub mnuMasterProduct_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterProduct.Click
        ShowForm(New FormMasterProduct())
    End Sub

    Private Sub mnuMasterTax_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterTax.Click
        ' The tax master shows the rate and rounding in force today.
        SalesConfig.Load()
        ShowForm(New FormMasterTax())
    End Sub

    Private Sub mnuMasterHoliday_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterHoliday.Click
        ShowForm(New FormMasterHoliday())
        ' Reloaded after the dialog closes, so later uses of Holiday see the edits made in it.
        Holiday.Reload()
    End Sub

    Private Sub mnuMasterSpecialItems_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterSpecialItems.Click
        ' Widths are stored first because BuildColumns afterwards rebuilds every column from the
        ' stored layout, which would drop widths not yet saved.
        SaveColumnWidths()
        ShowForm(New FormEditMasterSpecialItems())
        ' The list's headers are the items' names.
        BuildColumns()
        ' ShowForm has already run Search, but BuildColumns then unbinds the grid, so the list has
        ' to be bound again to the new columns.
        Search()
    End Sub

    Private Sub mnuMasterContactFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterContactFolder.Click
        ShowForm(New FormMasterContactFolder(-1))
    End Sub


#Region "顧客一覧"
    ''' <summary>
    ''' Grid rows map to this list by index; CurrentCustomer and SelectedCustomers read it by row
    ''' index, and Search replaces it.
    ''' </summary>
    Private customers As New SortBindingList(Of CustomerData)
    ''' <summary>利用者が一覧の列幅を変えた（閉じる時などに M_SYSTEM.LIST_ITEM に残す）</summary>
    Private columnWidthChanged As Boolean = False

    ''' <summary>
    ''' Second Load handler. AutoGenerateColumns is off, so the columns must exist before Search
    ''' binds the data.
    ''' </summary>
    Private Sub FormMain_LoadCustomers(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        BuildColumns()
        Search()
    End Sub

    ''' <summary>
    ''' FormClosing is handled twice: here for the widths and in FormMain_FormClosing for the
    ''' backup.
    ''' </summary>
    Private Sub FormMain_SaveColumns(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        SaveColumnWidths()
    End Sub

    ''' <summary>M_SYSTEM.LIST_ITEM の項目を、その順と幅（-1 は既定の幅）で一覧の列にする</summary>
    Private Sub BuildColumns()
        Dim items As Dictionary(Of String, ColumnInfo) = ColumnInfo.GetCustomerColumnsItemKey()
        ' Turned off so that only the stored items become columns, in the stored order.
        dgvCustomer.AutoGenerateColumns = False
        ' The grid is unbound before its columns are cleared; Search binds it again afterwards.
        dgvCustomer.DataSource = Nothing
        dgvCustomer.Columns.Clear()
        ' Each line is "key,width". A line that does not split into two parts, or whose key is
        ' unknown, is skipped. For example "K,120" gives a column 120 wide, while "K,-1" keeps the
        ' default width because only positive widths are applied.
        For Each line As String In ColumnInfo.GetCustomerListColumns()
            Dim parts() As String = line.Split(","c)
            If parts.Length <> 2 OrElse Not items.ContainsKey(parts(0)) Then Continue For
            Dim info As ColumnInfo = items(parts(0))
            Dim col As New DataGridViewTextBoxColumn With {.Name = info.PropertyName, .DataPropertyName = info.PropertyName,
                                                           .HeaderText = info.DisplayName, .SortMode = DataGridViewColumnSortMode.Automatic}
            col.DefaultCellStyle.Alignment = info.Alignment
            Dim width As Integer
            If Integer.TryParse(parts(1), width) AndAlso 0 < width Then col.Width = width
            dgvCustomer.Columns.Add(col)
        Next
        ' Cleared last so the layout just built is not counted as a change and written back.
        columnWidthChanged = False
    End Sub

    ''' <summary>
    ''' The handler does not tell a user's drag from any other width change.
    ''' </summary>
    Private Sub dgvCustomer_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles dgvCustomer.ColumnWidthChanged
        columnWidthChanged = True
    End Sub

    Private Sub SaveColumnWidths()
        ' Nothing is written unless a width changed since the last build or save, or when the grid
        ' has no columns.
        If Not columnWidthChanged OrElse dgvCustomer.Columns.Count = 0 Then Exit Sub
        ' Without write permission nothing is stored and the flag stays set.
        If Not DataBase.CheckWritePermission(False) Then Exit Sub
        Dim values As New Dictionary(Of String, Object)
        ' Columns are written in on-screen order (DisplayIndex), one "property,width" line each,
        ' joined by LF, in the same format BuildColumns reads. For example, B at 80 shown before A
        ' at 120 gives "B,80", LF, "A,120".
        values("LIST_ITEM") = String.Join(vbLf, dgvCustomer.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.DataPropertyName & "," & c.Width.ToString()).ToArray())
        Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Transaction)
            ma.UpdateData("M_SYSTEM", values, "", True, False)
            ma.Commit()
        End Using
        columnWidthChanged = False
    End Sub

    ''' <summary>一覧で選んでいる顧客（カーソルの行、なければ Nothing）</summary>
    Private Function CurrentCustomer() As CustomerData
        ' A current row that is not selected counts as no customer, since Search clears the
        ' selection but keeps a current row.
        If dgvCustomer.CurrentRow Is Nothing OrElse Not dgvCustomer.CurrentRow.Selected Then Return Nothing
        Return customers(dgvCustomer.CurrentRow.Index)
    End Function

    ''' <summary>一覧で選んでいる顧客（一覧の順）</summary>
    Private Function SelectedCustomers() As List(Of CustomerData)
        ' Ordered by row index, so the result follows the list rather than the order in which the
        ' rows were clicked.
        Return dgvCustomer.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Index).Select(Function(r) customers(r.Index)).ToList()
    End Function

    Private Sub mnuCustomerNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCustomerNew.Click, tsbCustomerNew.Click
        ShowForm(New FormEditCustomer(EditMode.Insert, -1))
    End Sub

    Private Sub mnuCustomerOpenDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCustomerOpen.Click, tsbCustomerOpen.Click, mnuCustomerDelete.Click, tsbCustomerDelete.Click
        Dim cd As CustomerData = CurrentCustomer()
        If cd Is Nothing Then
            MsgBox("顧客を選択してください。", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        ' One handler serves both open and delete; only the two delete senders give Delete, and
        ' every other sender opens the customer for update.
        Dim mode As EditMode = If(sender Is mnuCustomerDelete OrElse sender Is tsbCustomerDelete, EditMode.Delete, EditMode.Update)
        ShowForm(New FormEditCustomer(mode, cd.CustomerId))
    End Sub

    Private Sub dgvCustomer_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvCustomer.CellDoubleClick
        ' Double-clicks on a header (RowIndex -1) are ignored; all others go through the open menu
        ' item so they share its selection check.
        If e.RowIndex < 0 Then Exit Sub
        mnuCustomerOpen.PerformClick()
    End Sub

    Private Sub mnuBulk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBulkEdit.Click, mnuBulkDelete.Click
        Dim list As List(Of CustomerData) = SelectedCustomers()
        If list.Count = 0 Then
            MsgBox("顧客を選択してください。", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        ' Any sender other than mnuBulkEdit opens the bulk form for delete.
        ShowForm(New FormBulkEditCustomer(If(sender Is mnuBulkEdit, EditMode.Update, EditMode.Delete), list))
    End Sub

    Private Sub mnuSelectColumns_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSelectColumns.Click
        ' Saved first because BuildColumns reloads the stored layout after OK.
        SaveColumnWidths()
        Using dlg As New DialogSelectColumns()
            ' The dialog is shown directly rather than through ShowForm, so no queued forms are
            ' shown and nothing reloads on cancel.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        End Using
        BuildColumns()
        Search()
    End Sub
#End Region
    Private Sub mnuOption_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOption.Click
        ShowForm(New DialogOption(DialogOption.TabKind.Basic))
    End Sub

    ''' <summary>
    ''' 終了時、自動バックアップが有効なら尋ねずに、バックアップの確認が有効ならデータベースのバックアップを作成するか尋ね、
    ''' 「はい」で環境設定に表示されるバックアップフォルダへコピーを作成する
    ''' </summary>
    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not Ini.Basic.ClosingAutoBackup Then
            If Not Ini.Basic.ConfirmBackup Then Return
            If MsgBox("データベースのバックアップを作成しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return
        End If

        ' The folder DialogOption shows: .backup_<assembly name> beside the database.
        Dim fi As New System.IO.FileInfo(Ini.Basic.DataBasePath)
        ' For a database at C:\db\sample.mdb, the copy becomes C:\db\.backup_<assembly
        ' name>\sample_<yyyyMMddHHmmss>.mdb, so each close creates a new file.
        Dim folder As String = fi.DirectoryName & "\.backup_" & My.Application.Info.AssemblyName
        Try
            System.IO.Directory.CreateDirectory(folder)
            DataBase.BackupDataBase(folder & "\" & System.IO.Path.GetFileNameWithoutExtension(fi.Name) & "_" & Now.ToString("yyyyMMddHHmmss") & fi.Extension)
            ' The path is recorded only after the copy has succeeded.
            Ini.Basic.LastBackupPath = folder
        Catch ex As Exception
            ' A failed backup is only reported; e.Cancel is never set, so the window still closes.
            MsgBox("バックアップを作成できませんでした。" & vbLf & vbLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>お知らせ一覧</summary>
    Private Sub tsbEvent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEvent.Click, mnuEvent.Click
        ShowForm(New FormEvent())
    End Sub

    Private Sub mnuContact_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuContact.Click, tsbContact.Click
        ShowForm(New FormContact())
    End Sub

    ''' <summary>購買一覧</summary>
    Private Sub mnuSales_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSales.Click, tsbSales.Click
        ShowForm(New CustomerManager.FormSales())
    End Sub

    ''' <summary>The navigation panel lists what is due once the window is shown.</summary>
    Private Sub FormMain_ShownNavigation(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Runs on Shown, after Load has already built the customer list.
        nav.Search()
    End Sub

    ''' <summary>A double-click in the navigation panel queued a form: it is shown, then both lists again.</summary>
    Private Sub nav_NeedReload(ByVal sender As Object, ByVal e As EventArgs) Handles nav.NeedReload
        ShowMovedForms()
    End Sub

    Private Sub tsbSchedule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSchedule.Click, mnuSchedule.Click
        ShowForm(New FormSchedule())
    End Sub

    Private Sub tsbReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbReport.Click, mnuReport.Click
        ShowForm(New FormReport())
    End Sub

End Class
