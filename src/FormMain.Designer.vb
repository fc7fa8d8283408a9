<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.ssMain = New System.Windows.Forms.StatusStrip()
        Me.tsslUser = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgvCustomer = New System.Windows.Forms.DataGridView()
        Me.nav = New TelreLin.ucNavigation()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataBase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomerNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomerOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomerDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBulkEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBulkDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectColumns = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWork = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSchedule = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEvent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSales = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMaster = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterJob = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterTantou = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterOfficialType = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterProductGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterNounyuLimit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterNounyuBasyo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterYuukouLimit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterShiharaiJyouken = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterJyuchuKakudo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterBusinessType = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterNegotiateType = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMasterUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterProduct = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterTax = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterHoliday = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterSpecialItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMasterContactFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbCustomerNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbCustomerOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbCustomerDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbContact = New System.Windows.Forms.ToolStripButton()
        Me.tsbSchedule = New System.Windows.Forms.ToolStripButton()
        Me.tsbEvent = New System.Windows.Forms.ToolStripButton()
        Me.tsbReport = New System.Windows.Forms.ToolStripButton()
        Me.tsbSales = New System.Windows.Forms.ToolStripButton()
        Me.msMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.ssMain.SuspendLayout()
        CType(Me.dgvCustomer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuCustomer, Me.mnuWork, Me.mnuMaster})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(1008, 24)
        Me.msMain.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuDataBase
        '
        Me.mnuDataBase.Name = "mnuDataBase"
        Me.mnuDataBase.Text = "データベース操作(&D)..."
        '
        'mnuOption
        '
        Me.mnuOption.Name = "mnuOption"
        Me.mnuOption.Text = "環境設定(&O)..."
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "終了(&X)"
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDataBase, Me.mnuOption, Me.mnuSeparator1, Me.mnuExit})
        '
        'mnuCustomer
        '
        Me.mnuCustomer.Name = "mnuCustomer"
        Me.mnuCustomer.Text = "顧客(&C)"
        '
        'mnuCustomerNew
        '
        Me.mnuCustomerNew.Name = "mnuCustomerNew"
        Me.mnuCustomerNew.Text = "新規登録(&N)"
        '
        'mnuCustomerOpen
        '
        Me.mnuCustomerOpen.Name = "mnuCustomerOpen"
        Me.mnuCustomerOpen.Text = "開く(&O)"
        '
        'mnuCustomerDelete
        '
        Me.mnuCustomerDelete.Name = "mnuCustomerDelete"
        Me.mnuCustomerDelete.Text = "削除(&D)"
        '
        'mnuBulkEdit
        '
        Me.mnuBulkEdit.Name = "mnuBulkEdit"
        Me.mnuBulkEdit.Text = "一括編集(&B)"
        '
        'mnuBulkDelete
        '
        Me.mnuBulkDelete.Name = "mnuBulkDelete"
        Me.mnuBulkDelete.Text = "一括削除"
        '
        'mnuSelectColumns
        '
        Me.mnuSelectColumns.Name = "mnuSelectColumns"
        Me.mnuSelectColumns.Text = "表示項目選択(&L)..."
        Me.mnuCustomer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCustomerNew, Me.mnuCustomerOpen, Me.mnuCustomerDelete, Me.mnuSeparator2, Me.mnuBulkEdit, Me.mnuBulkDelete, Me.mnuSeparator3, Me.mnuSelectColumns})
        '
        'mnuWork
        '
        Me.mnuWork.Name = "mnuWork"
        Me.mnuWork.Text = "業務(&W)"
        '
        'mnuContact
        '
        Me.mnuContact.Name = "mnuContact"
        Me.mnuContact.Text = "対応一覧"
        '
        'mnuSchedule
        '
        Me.mnuSchedule.Name = "mnuSchedule"
        Me.mnuSchedule.Text = "スケジュール"
        '
        'mnuEvent
        '
        Me.mnuEvent.Name = "mnuEvent"
        Me.mnuEvent.Text = "お知らせ"
        '
        'mnuReport
        '
        Me.mnuReport.Name = "mnuReport"
        Me.mnuReport.Text = "日報"
        '
        'mnuSales
        '
        Me.mnuSales.Name = "mnuSales"
        Me.mnuSales.Text = "購買一覧"
        Me.mnuWork.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuContact, Me.mnuSchedule, Me.mnuEvent, Me.mnuReport, Me.mnuSales})
        '
        'mnuMaster
        '
        Me.mnuMaster.Name = "mnuMaster"
        Me.mnuMaster.Text = "マスター(&M)"
        '
        'mnuMasterGroup
        '
        Me.mnuMasterGroup.Name = "mnuMasterGroup"
        Me.mnuMasterGroup.Text = "グループ"
        Me.mnuMasterGroup.Tag = "Group"
        '
        'mnuMasterJob
        '
        Me.mnuMasterJob.Name = "mnuMasterJob"
        Me.mnuMasterJob.Text = "役職"
        Me.mnuMasterJob.Tag = "Job"
        '
        'mnuMasterTantou
        '
        Me.mnuMasterTantou.Name = "mnuMasterTantou"
        Me.mnuMasterTantou.Text = "担当者"
        Me.mnuMasterTantou.Tag = "Tantou"
        '
        'mnuMasterOfficialType
        '
        Me.mnuMasterOfficialType.Name = "mnuMasterOfficialType"
        Me.mnuMasterOfficialType.Text = "関係者区分"
        Me.mnuMasterOfficialType.Tag = "OfficialType"
        '
        'mnuMasterProductGroup
        '
        Me.mnuMasterProductGroup.Name = "mnuMasterProductGroup"
        Me.mnuMasterProductGroup.Text = "商品グループ"
        Me.mnuMasterProductGroup.Tag = "ProductGroup"
        '
        'mnuMasterNounyuLimit
        '
        Me.mnuMasterNounyuLimit.Name = "mnuMasterNounyuLimit"
        Me.mnuMasterNounyuLimit.Text = "納入期限"
        Me.mnuMasterNounyuLimit.Tag = "NounyuLimit"
        '
        'mnuMasterNounyuBasyo
        '
        Me.mnuMasterNounyuBasyo.Name = "mnuMasterNounyuBasyo"
        Me.mnuMasterNounyuBasyo.Text = "納入場所"
        Me.mnuMasterNounyuBasyo.Tag = "NounyuBasyo"
        '
        'mnuMasterYuukouLimit
        '
        Me.mnuMasterYuukouLimit.Name = "mnuMasterYuukouLimit"
        Me.mnuMasterYuukouLimit.Text = "有効期限"
        Me.mnuMasterYuukouLimit.Tag = "YuukouLimit"
        '
        'mnuMasterShiharaiJyouken
        '
        Me.mnuMasterShiharaiJyouken.Name = "mnuMasterShiharaiJyouken"
        Me.mnuMasterShiharaiJyouken.Text = "支払条件"
        Me.mnuMasterShiharaiJyouken.Tag = "ShiharaiJyouken"
        '
        'mnuMasterJyuchuKakudo
        '
        Me.mnuMasterJyuchuKakudo.Name = "mnuMasterJyuchuKakudo"
        Me.mnuMasterJyuchuKakudo.Text = "受注確度"
        Me.mnuMasterJyuchuKakudo.Tag = "JyuchuKakudo"
        '
        'mnuMasterBusinessType
        '
        Me.mnuMasterBusinessType.Name = "mnuMasterBusinessType"
        Me.mnuMasterBusinessType.Text = "業種"
        Me.mnuMasterBusinessType.Tag = "BusinessType"
        '
        'mnuMasterNegotiateType
        '
        Me.mnuMasterNegotiateType.Name = "mnuMasterNegotiateType"
        Me.mnuMasterNegotiateType.Text = "商談区分"
        Me.mnuMasterNegotiateType.Tag = "NegotiateType"
        '
        'mnuMasterUser
        '
        Me.mnuMasterUser.Name = "mnuMasterUser"
        Me.mnuMasterUser.Text = "ユーザー"
        '
        'mnuMasterProduct
        '
        Me.mnuMasterProduct.Name = "mnuMasterProduct"
        Me.mnuMasterProduct.Text = "商品"
        '
        'mnuMasterTax
        '
        Me.mnuMasterTax.Name = "mnuMasterTax"
        Me.mnuMasterTax.Text = "消費税設定"
        '
        'mnuMasterHoliday
        '
        Me.mnuMasterHoliday.Name = "mnuMasterHoliday"
        Me.mnuMasterHoliday.Text = "公休日設定"
        '
        'mnuMasterSpecialItems
        '
        Me.mnuMasterSpecialItems.Name = "mnuMasterSpecialItems"
        Me.mnuMasterSpecialItems.Text = "顧客情報 名称変更"
        '
        'mnuMasterContactFolder
        '
        Me.mnuMasterContactFolder.Name = "mnuMasterContactFolder"
        Me.mnuMasterContactFolder.Text = "対応履歴フォルダ"
        Me.mnuMaster.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMasterGroup, Me.mnuMasterJob, Me.mnuMasterTantou, Me.mnuMasterOfficialType, Me.mnuMasterProductGroup, Me.mnuMasterNounyuLimit, Me.mnuMasterNounyuBasyo, Me.mnuMasterYuukouLimit, Me.mnuMasterShiharaiJyouken, Me.mnuMasterJyuchuKakudo, Me.mnuMasterBusinessType, Me.mnuMasterNegotiateType, Me.mnuSeparator4, Me.mnuMasterUser, Me.mnuMasterProduct, Me.mnuMasterTax, Me.mnuMasterHoliday, Me.mnuMasterSpecialItems, Me.mnuMasterContactFolder})
        '
        'tsbCustomerNew
        '
        Me.tsbCustomerNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCustomerNew.Name = "tsbCustomerNew"
        Me.tsbCustomerNew.Text = "新規"
        '
        'tsbCustomerOpen
        '
        Me.tsbCustomerOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCustomerOpen.Name = "tsbCustomerOpen"
        Me.tsbCustomerOpen.Text = "開く"
        '
        'tsbCustomerDelete
        '
        Me.tsbCustomerDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCustomerDelete.Name = "tsbCustomerDelete"
        Me.tsbCustomerDelete.Text = "削除"
        '
        'tsbContact
        '
        Me.tsbContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbContact.Name = "tsbContact"
        Me.tsbContact.Text = "対応一覧"
        '
        'tsbSchedule
        '
        Me.tsbSchedule.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSchedule.Name = "tsbSchedule"
        Me.tsbSchedule.Text = "スケジュール"
        '
        'tsbEvent
        '
        Me.tsbEvent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbEvent.Name = "tsbEvent"
        Me.tsbEvent.Text = "お知らせ"
        '
        'tsbReport
        '
        Me.tsbReport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbReport.Name = "tsbReport"
        Me.tsbReport.Text = "日報"
        '
        'tsbSales
        '
        Me.tsbSales.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSales.Name = "tsbSales"
        Me.tsbSales.Text = "購買"
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCustomerNew, Me.tsbCustomerOpen, Me.tsbCustomerDelete, Me.tsSeparator1, Me.tsbContact, Me.tsbSchedule, Me.tsbEvent, Me.tsbReport, Me.tsbSales})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1008, 25)
        Me.tsMain.TabIndex = 1
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslUser})
        Me.ssMain.Location = New System.Drawing.Point(0, 659)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(1008, 22)
        Me.ssMain.TabIndex = 3
        '
        'tsslUser
        '
        Me.tsslUser.Name = "tsslUser"
        '
        'dgvCustomer
        '
        Me.dgvCustomer.AllowUserToAddRows = False
        Me.dgvCustomer.AllowUserToDeleteRows = False
        Me.dgvCustomer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCustomer.Location = New System.Drawing.Point(0, 49)
        Me.dgvCustomer.Name = "dgvCustomer"
        Me.dgvCustomer.ReadOnly = True
        Me.dgvCustomer.RowHeadersVisible = False
        Me.dgvCustomer.RowTemplate.Height = 21
        Me.dgvCustomer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCustomer.Size = New System.Drawing.Size(1008, 610)
        Me.dgvCustomer.TabIndex = 2
        '
        'nav
        '
        Me.nav.ContactButton = Me.tsbContact
        Me.nav.Dock = System.Windows.Forms.DockStyle.Right
        Me.nav.EventButton = Me.tsbEvent
        Me.nav.Location = New System.Drawing.Point(728, 49)
        Me.nav.Name = "nav"
        Me.nav.ReportButton = Me.tsbReport
        Me.nav.ScheduleButton = Me.tsbSchedule
        Me.nav.Size = New System.Drawing.Size(280, 610)
        Me.nav.TabIndex = 4
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 681)
        Me.Controls.Add(Me.dgvCustomer)
        Me.Controls.Add(Me.nav)
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.msMain)
        Me.MainMenuStrip = Me.msMain
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "顧客管理"
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        CType(Me.dgvCustomer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvCustomer As System.Windows.Forms.DataGridView
    Friend WithEvents nav As TelreLin.ucNavigation
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDataBase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomerNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomerOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomerDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBulkEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBulkDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSelectColumns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWork As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSchedule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEvent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSales As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMaster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterJob As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterTantou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterOfficialType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterProductGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterNounyuLimit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterNounyuBasyo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterYuukouLimit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterShiharaiJyouken As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterJyuchuKakudo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterBusinessType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterNegotiateType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMasterUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterProduct As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterTax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterHoliday As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterSpecialItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMasterContactFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCustomerNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCustomerOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCustomerDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSchedule As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEvent As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSales As System.Windows.Forms.ToolStripButton

End Class
