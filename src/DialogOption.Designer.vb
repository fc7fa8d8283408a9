<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogOption
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpBasic = New TabPageEx
        Me.chkConfirmBackup = New System.Windows.Forms.CheckBox
        Me.gbOpenPassword = New System.Windows.Forms.GroupBox
        Me.btnOpenPassword = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnCompact = New System.Windows.Forms.Button
        Me.btnOpenBackupFolder = New System.Windows.Forms.Button
        Me.btnOpenDatabaseFolder = New System.Windows.Forms.Button
        Me.txtAutoBackupPath = New System.Windows.Forms.TextBox
        Me.txtDataBaseFilePath = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDataBaseSize = New System.Windows.Forms.Label
        Me.lblCompact = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnUpdateCheck = New System.Windows.Forms.Button
        Me.chkAutoUpdateCheck = New System.Windows.Forms.CheckBox
        Me.lblConfirmBackup = New System.Windows.Forms.Label
        Me.tpCustomer = New TabPageEx
        Me.nudRowsLimit = New System.Windows.Forms.NumericUpDown
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.rdoCustomerType1 = New System.Windows.Forms.RadioButton
        Me.rdoCustomerType2 = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rdoNewCustomerCodeType1 = New System.Windows.Forms.RadioButton
        Me.rdoNewCustomerCodeType2 = New System.Windows.Forms.RadioButton
        Me.cmbSortDirection = New System.Windows.Forms.ComboBox
        Me.cmbSortColumn = New System.Windows.Forms.ComboBox
        Me.cmbEditCustomerTab = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tpContact = New TabPageEx
        Me.txtContactHeader = New System.Windows.Forms.TextBox
        Me.cmbContactSearchType = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblContact = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdoContactViewMode1 = New System.Windows.Forms.RadioButton
        Me.rdoContactViewMode0 = New System.Windows.Forms.RadioButton
        Me.pnlContactStatus = New System.Windows.Forms.Panel
        Me.rdoContactStatus0 = New System.Windows.Forms.RadioButton
        Me.rdoContactStatus1 = New System.Windows.Forms.RadioButton
        Me.tpSchedule = New TabPageEx
        Me.gbWeekWidth = New System.Windows.Forms.GroupBox
        Me.flpWeekWidth = New System.Windows.Forms.FlowLayoutPanel
        Me.lrbWeek0 = New LabeledRadioButton
        Me.lrbWeek1 = New LabeledRadioButton
        Me.lrbWeek2 = New LabeledRadioButton
        Me.lrbWeek3 = New LabeledRadioButton
        Me.lrbWeek4 = New LabeledRadioButton
        Me.lrbWeek5 = New LabeledRadioButton
        Me.lrbWeek6 = New LabeledRadioButton
        Me.cmbStartUpView = New System.Windows.Forms.ComboBox
        Me.chkGetOtherSchedule = New System.Windows.Forms.CheckBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.nudTimeLineEnd = New System.Windows.Forms.NumericUpDown
        Me.nudTimelineStart = New System.Windows.Forms.NumericUpDown
        Me.nudScheduleRange = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.tpEvent = New TabPageEx
        Me.nudEventRange = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.pnlEventCondition = New System.Windows.Forms.Panel
        Me.chkEventCondition = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.tpSales = New TabPageEx
        Me.gbSalesPassword = New System.Windows.Forms.GroupBox
        Me.btnSalesPassword = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.tpDailyReport = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        Me.chkReportContact = New System.Windows.Forms.CheckBox
        Me.chkReportSchedule = New System.Windows.Forms.CheckBox
        Me.chkReportEvent = New System.Windows.Forms.CheckBox
        Me.chkReportSales = New System.Windows.Forms.CheckBox
        Me.chkReportDailyReport = New System.Windows.Forms.CheckBox
        Me.chkReportComment = New System.Windows.Forms.CheckBox
        Me.chkReportProject = New System.Windows.Forms.CheckBox
        Me.chkReportEstimate = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoShowAllDetail1 = New System.Windows.Forms.RadioButton
        Me.rdoShowAllDetail2 = New System.Windows.Forms.RadioButton
        Me.Label23 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoReportDateRange1 = New System.Windows.Forms.RadioButton
        Me.rdoReportDateRange2 = New System.Windows.Forms.RadioButton
        Me.rdoReportDateRange3 = New System.Windows.Forms.RadioButton
        Me.Label21 = New System.Windows.Forms.Label
        Me.chkNotifyDailyReport = New System.Windows.Forms.CheckBox
        Me.txtReportTemplate = New System.Windows.Forms.TextBox
        Me.lblTemplate = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.tc.SuspendLayout()
        Me.tpBasic.SuspendLayout()
        Me.gbOpenPassword.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tpCustomer.SuspendLayout()
        CType(Me.nudRowsLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tpContact.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlContactStatus.SuspendLayout()
        Me.tpSchedule.SuspendLayout()
        Me.gbWeekWidth.SuspendLayout()
        Me.flpWeekWidth.SuspendLayout()
        CType(Me.nudTimeLineEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTimelineStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScheduleRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpEvent.SuspendLayout()
        CType(Me.nudEventRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEventCondition.SuspendLayout()
        Me.tpSales.SuspendLayout()
        Me.gbSalesPassword.SuspendLayout()
        Me.tpDailyReport.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(456, 410)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 30)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "保存"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(542, 410)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 30)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpBasic)
        Me.tc.Controls.Add(Me.tpCustomer)
        Me.tc.Controls.Add(Me.tpContact)
        Me.tc.Controls.Add(Me.tpSchedule)
        Me.tc.Controls.Add(Me.tpEvent)
        Me.tc.Controls.Add(Me.tpSales)
        Me.tc.Controls.Add(Me.tpDailyReport)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Top
        Me.tc.ItemSize = New System.Drawing.Size(80, 30)
        Me.tc.Location = New System.Drawing.Point(0, 0)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(634, 404)
        Me.tc.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tc.TabIndex = 0
        '
        'tpBasic
        '
        Me.tpBasic.Controls.Add(Me.chkConfirmBackup)
        Me.tpBasic.Controls.Add(Me.gbOpenPassword)
        Me.tpBasic.Controls.Add(Me.GroupBox1)
        Me.tpBasic.Controls.Add(Me.btnUpdateCheck)
        Me.tpBasic.Controls.Add(Me.chkAutoUpdateCheck)
        Me.tpBasic.Controls.Add(Me.lblConfirmBackup)
        Me.tpBasic.Location = New System.Drawing.Point(4, 34)
        Me.tpBasic.Name = "tpBasic"
        Me.tpBasic.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBasic.Size = New System.Drawing.Size(626, 366)
        Me.tpBasic.TabIndex = 0
        Me.tpBasic.Text = "基本設定"
        Me.tpBasic.UseVisualStyleBackColor = True
        '
        'chkConfirmBackup
        '
        Me.chkConfirmBackup.AutoSize = True
        Me.chkConfirmBackup.Location = New System.Drawing.Point(20, 65)
        Me.chkConfirmBackup.Name = "chkConfirmBackup"
        Me.chkConfirmBackup.Size = New System.Drawing.Size(181, 16)
        Me.chkConfirmBackup.TabIndex = 2
        Me.chkConfirmBackup.Text = "終了時にバックアップの確認をする"
        Me.chkConfirmBackup.UseVisualStyleBackColor = True
        '
        'gbOpenPassword
        '
        Me.gbOpenPassword.Controls.Add(Me.btnOpenPassword)
        Me.gbOpenPassword.Controls.Add(Me.Label16)
        Me.gbOpenPassword.Location = New System.Drawing.Point(18, 296)
        Me.gbOpenPassword.Name = "gbOpenPassword"
        Me.gbOpenPassword.Size = New System.Drawing.Size(586, 55)
        Me.gbOpenPassword.TabIndex = 4
        Me.gbOpenPassword.TabStop = False
        Me.gbOpenPassword.Text = "パスワード"
        '
        'btnOpenPassword
        '
        Me.btnOpenPassword.Location = New System.Drawing.Point(142, 21)
        Me.btnOpenPassword.Name = "btnOpenPassword"
        Me.btnOpenPassword.Size = New System.Drawing.Size(60, 23)
        Me.btnOpenPassword.TabIndex = 1
        Me.btnOpenPassword.Text = "設定"
        Me.btnOpenPassword.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(20, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 12)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "起動パスワード設定："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCompact)
        Me.GroupBox1.Controls.Add(Me.btnOpenBackupFolder)
        Me.GroupBox1.Controls.Add(Me.btnOpenDatabaseFolder)
        Me.GroupBox1.Controls.Add(Me.txtAutoBackupPath)
        Me.GroupBox1.Controls.Add(Me.txtDataBaseFilePath)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblDataBaseSize)
        Me.GroupBox1.Controls.Add(Me.lblCompact)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 100)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(586, 190)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "情報"
        '
        'btnCompact
        '
        Me.btnCompact.Location = New System.Drawing.Point(174, 151)
        Me.btnCompact.Name = "btnCompact"
        Me.btnCompact.Size = New System.Drawing.Size(75, 23)
        Me.btnCompact.TabIndex = 7
        Me.btnCompact.Text = "実行"
        Me.btnCompact.UseVisualStyleBackColor = True
        '
        'btnOpenBackupFolder
        '
        Me.btnOpenBackupFolder.Location = New System.Drawing.Point(506, 119)
        Me.btnOpenBackupFolder.Name = "btnOpenBackupFolder"
        Me.btnOpenBackupFolder.Size = New System.Drawing.Size(60, 23)
        Me.btnOpenBackupFolder.TabIndex = 6
        Me.btnOpenBackupFolder.Text = "開く"
        Me.btnOpenBackupFolder.UseVisualStyleBackColor = True
        '
        'btnOpenDatabaseFolder
        '
        Me.btnOpenDatabaseFolder.Location = New System.Drawing.Point(506, 74)
        Me.btnOpenDatabaseFolder.Name = "btnOpenDatabaseFolder"
        Me.btnOpenDatabaseFolder.Size = New System.Drawing.Size(60, 23)
        Me.btnOpenDatabaseFolder.TabIndex = 3
        Me.btnOpenDatabaseFolder.Text = "開く"
        Me.btnOpenDatabaseFolder.UseVisualStyleBackColor = True
        '
        'txtAutoBackupPath
        '
        Me.txtAutoBackupPath.Location = New System.Drawing.Point(22, 121)
        Me.txtAutoBackupPath.Name = "txtAutoBackupPath"
        Me.txtAutoBackupPath.ReadOnly = True
        Me.txtAutoBackupPath.Size = New System.Drawing.Size(478, 19)
        Me.txtAutoBackupPath.TabIndex = 5
        '
        'txtDataBaseFilePath
        '
        Me.txtDataBaseFilePath.Location = New System.Drawing.Point(22, 76)
        Me.txtDataBaseFilePath.Name = "txtDataBaseFilePath"
        Me.txtDataBaseFilePath.ReadOnly = True
        Me.txtDataBaseFilePath.Size = New System.Drawing.Size(478, 19)
        Me.txtDataBaseFilePath.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "自動バックアップの保存先："
        '
        'lblDataBaseSize
        '
        Me.lblDataBaseSize.AutoSize = True
        Me.lblDataBaseSize.Location = New System.Drawing.Point(20, 30)
        Me.lblDataBaseSize.Name = "lblDataBaseSize"
        Me.lblDataBaseSize.Size = New System.Drawing.Size(249, 12)
        Me.lblDataBaseSize.TabIndex = 0
        Me.lblDataBaseSize.Text = "現在のデータベースのサイズ：{0:N1}{1} ({2:N0} Byte)"
        '
        'lblCompact
        '
        Me.lblCompact.AutoSize = True
        Me.lblCompact.ForeColor = System.Drawing.Color.Gray
        Me.lblCompact.Location = New System.Drawing.Point(255, 156)
        Me.lblCompact.Name = "lblCompact"
        Me.lblCompact.Size = New System.Drawing.Size(168, 12)
        Me.lblCompact.TabIndex = 1
        Me.lblCompact.Text = "Free版ではご利用いただけません。"
        Me.lblCompact.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "データベースファイルの最適化："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "データベースファイルの場所："
        '
        'btnUpdateCheck
        '
        Me.btnUpdateCheck.Location = New System.Drawing.Point(209, 27)
        Me.btnUpdateCheck.Name = "btnUpdateCheck"
        Me.btnUpdateCheck.Size = New System.Drawing.Size(180, 23)
        Me.btnUpdateCheck.TabIndex = 1
        Me.btnUpdateCheck.Text = "今すぐアップデートをチェックする"
        Me.btnUpdateCheck.UseVisualStyleBackColor = True
        '
        'chkAutoUpdateCheck
        '
        Me.chkAutoUpdateCheck.AutoSize = True
        Me.chkAutoUpdateCheck.Location = New System.Drawing.Point(20, 30)
        Me.chkAutoUpdateCheck.Name = "chkAutoUpdateCheck"
        Me.chkAutoUpdateCheck.Size = New System.Drawing.Size(181, 16)
        Me.chkAutoUpdateCheck.TabIndex = 0
        Me.chkAutoUpdateCheck.Text = "アップデートを自動的にチェックする"
        Me.chkAutoUpdateCheck.UseVisualStyleBackColor = True
        '
        'lblConfirmBackup
        '
        Me.lblConfirmBackup.AutoSize = True
        Me.lblConfirmBackup.ForeColor = System.Drawing.Color.Gray
        Me.lblConfirmBackup.Location = New System.Drawing.Point(207, 66)
        Me.lblConfirmBackup.Name = "lblConfirmBackup"
        Me.lblConfirmBackup.Size = New System.Drawing.Size(168, 12)
        Me.lblConfirmBackup.TabIndex = 1
        Me.lblConfirmBackup.Text = "Free版ではご利用いただけません。"
        Me.lblConfirmBackup.Visible = False
        '
        'tpCustomer
        '
        Me.tpCustomer.Controls.Add(Me.nudRowsLimit)
        Me.tpCustomer.Controls.Add(Me.Panel3)
        Me.tpCustomer.Controls.Add(Me.Panel2)
        Me.tpCustomer.Controls.Add(Me.cmbSortDirection)
        Me.tpCustomer.Controls.Add(Me.cmbSortColumn)
        Me.tpCustomer.Controls.Add(Me.cmbEditCustomerTab)
        Me.tpCustomer.Controls.Add(Me.Label30)
        Me.tpCustomer.Controls.Add(Me.Label26)
        Me.tpCustomer.Controls.Add(Me.Label27)
        Me.tpCustomer.Controls.Add(Me.Label32)
        Me.tpCustomer.Controls.Add(Me.Label25)
        Me.tpCustomer.Controls.Add(Me.Label24)
        Me.tpCustomer.Controls.Add(Me.Label5)
        Me.tpCustomer.Controls.Add(Me.Label4)
        Me.tpCustomer.Location = New System.Drawing.Point(4, 34)
        Me.tpCustomer.Name = "tpCustomer"
        Me.tpCustomer.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCustomer.Size = New System.Drawing.Size(626, 366)
        Me.tpCustomer.TabIndex = 1
        Me.tpCustomer.Text = "顧客情報"
        Me.tpCustomer.UseVisualStyleBackColor = True
        '
        'nudRowsLimit
        '
        Me.nudRowsLimit.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudRowsLimit.Location = New System.Drawing.Point(396, 147)
        Me.nudRowsLimit.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudRowsLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRowsLimit.Name = "nudRowsLimit"
        Me.nudRowsLimit.Size = New System.Drawing.Size(60, 19)
        Me.nudRowsLimit.TabIndex = 11
        Me.nudRowsLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudRowsLimit.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rdoCustomerType1)
        Me.Panel3.Controls.Add(Me.rdoCustomerType2)
        Me.Panel3.Location = New System.Drawing.Point(148, 106)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(235, 20)
        Me.Panel3.TabIndex = 5
        '
        'rdoCustomerType1
        '
        Me.rdoCustomerType1.AutoSize = True
        Me.rdoCustomerType1.Location = New System.Drawing.Point(3, 2)
        Me.rdoCustomerType1.Name = "rdoCustomerType1"
        Me.rdoCustomerType1.Size = New System.Drawing.Size(47, 16)
        Me.rdoCustomerType1.TabIndex = 0
        Me.rdoCustomerType1.TabStop = True
        Me.rdoCustomerType1.Text = "個人"
        Me.rdoCustomerType1.UseVisualStyleBackColor = True
        '
        'rdoCustomerType2
        '
        Me.rdoCustomerType2.AutoSize = True
        Me.rdoCustomerType2.Location = New System.Drawing.Point(56, 2)
        Me.rdoCustomerType2.Name = "rdoCustomerType2"
        Me.rdoCustomerType2.Size = New System.Drawing.Size(47, 16)
        Me.rdoCustomerType2.TabIndex = 1
        Me.rdoCustomerType2.TabStop = True
        Me.rdoCustomerType2.Text = "法人"
        Me.rdoCustomerType2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdoNewCustomerCodeType1)
        Me.Panel2.Controls.Add(Me.rdoNewCustomerCodeType2)
        Me.Panel2.Location = New System.Drawing.Point(148, 66)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(235, 20)
        Me.Panel2.TabIndex = 3
        '
        'rdoNewCustomerCodeType1
        '
        Me.rdoNewCustomerCodeType1.AutoSize = True
        Me.rdoNewCustomerCodeType1.Location = New System.Drawing.Point(3, 2)
        Me.rdoNewCustomerCodeType1.Name = "rdoNewCustomerCodeType1"
        Me.rdoNewCustomerCodeType1.Size = New System.Drawing.Size(91, 16)
        Me.rdoNewCustomerCodeType1.TabIndex = 0
        Me.rdoNewCustomerCodeType1.TabStop = True
        Me.rdoNewCustomerCodeType1.Text = "最大番号＋１"
        Me.rdoNewCustomerCodeType1.UseVisualStyleBackColor = True
        '
        'rdoNewCustomerCodeType2
        '
        Me.rdoNewCustomerCodeType2.AutoSize = True
        Me.rdoNewCustomerCodeType2.Location = New System.Drawing.Point(100, 2)
        Me.rdoNewCustomerCodeType2.Name = "rdoNewCustomerCodeType2"
        Me.rdoNewCustomerCodeType2.Size = New System.Drawing.Size(115, 16)
        Me.rdoNewCustomerCodeType2.TabIndex = 1
        Me.rdoNewCustomerCodeType2.TabStop = True
        Me.rdoNewCustomerCodeType2.Text = "最終登録番号＋１"
        Me.rdoNewCustomerCodeType2.UseVisualStyleBackColor = True
        '
        'cmbSortDirection
        '
        Me.cmbSortDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortDirection.FormattingEnabled = True
        Me.cmbSortDirection.Location = New System.Drawing.Point(275, 146)
        Me.cmbSortDirection.Name = "cmbSortDirection"
        Me.cmbSortDirection.Size = New System.Drawing.Size(70, 20)
        Me.cmbSortDirection.TabIndex = 9
        '
        'cmbSortColumn
        '
        Me.cmbSortColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortColumn.FormattingEnabled = True
        Me.cmbSortColumn.Location = New System.Drawing.Point(148, 146)
        Me.cmbSortColumn.Name = "cmbSortColumn"
        Me.cmbSortColumn.Size = New System.Drawing.Size(100, 20)
        Me.cmbSortColumn.TabIndex = 7
        '
        'cmbEditCustomerTab
        '
        Me.cmbEditCustomerTab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEditCustomerTab.FormattingEnabled = True
        Me.cmbEditCustomerTab.Location = New System.Drawing.Point(148, 26)
        Me.cmbEditCustomerTab.Name = "cmbEditCustomerTab"
        Me.cmbEditCustomerTab.Size = New System.Drawing.Size(121, 20)
        Me.cmbEditCustomerTab.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(351, 150)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(39, 12)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "で上位"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(254, 150)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(15, 12)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "の"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Firebrick
        Me.Label27.Location = New System.Drawing.Point(149, 174)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(366, 12)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "※一覧表示の並び順は表のヘッダーをクリックすることで並べ替えが可能です。"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(462, 150)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(69, 12)
        Me.Label32.TabIndex = 12
        Me.Label32.Text = "件を抽出する"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(49, 150)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(93, 12)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "一覧の抽出条件："
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(37, 110)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(105, 12)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "顧客種別の規定値："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "顧客番号の採番方法："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "顧客編集時に開くタブ："
        '
        'tpContact
        '
        Me.tpContact.Controls.Add(Me.txtContactHeader)
        Me.tpContact.Controls.Add(Me.cmbContactSearchType)
        Me.tpContact.Controls.Add(Me.Label8)
        Me.tpContact.Controls.Add(Me.Label7)
        Me.tpContact.Controls.Add(Me.Label18)
        Me.tpContact.Controls.Add(Me.Label6)
        Me.tpContact.Controls.Add(Me.lblContact)
        Me.tpContact.Controls.Add(Me.Panel1)
        Me.tpContact.Controls.Add(Me.pnlContactStatus)
        Me.tpContact.Location = New System.Drawing.Point(4, 34)
        Me.tpContact.Name = "tpContact"
        Me.tpContact.Padding = New System.Windows.Forms.Padding(3)
        Me.tpContact.Size = New System.Drawing.Size(626, 366)
        Me.tpContact.TabIndex = 2
        Me.tpContact.Text = "対応履歴"
        Me.tpContact.UseVisualStyleBackColor = True
        '
        'txtContactHeader
        '
        Me.txtContactHeader.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtContactHeader.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtContactHeader.Location = New System.Drawing.Point(22, 226)
        Me.txtContactHeader.MaxLength = 1000
        Me.txtContactHeader.Multiline = True
        Me.txtContactHeader.Name = "txtContactHeader"
        Me.txtContactHeader.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtContactHeader.Size = New System.Drawing.Size(582, 120)
        Me.txtContactHeader.TabIndex = 4
        '
        'cmbContactSearchType
        '
        Me.cmbContactSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContactSearchType.FormattingEnabled = True
        Me.cmbContactSearchType.Location = New System.Drawing.Point(149, 16)
        Me.cmbContactSearchType.Name = "cmbContactSearchType"
        Me.cmbContactSearchType.Size = New System.Drawing.Size(121, 20)
        Me.cmbContactSearchType.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(22, 123)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(5)
        Me.Label8.Size = New System.Drawing.Size(582, 100)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "下記の文字列を記述すると、状況に合わせて内容が変化します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{Y} = 年" & _
            " {MO} = 月 {D} = 日 {H} = 時 {MI} = 分 {S} = 秒" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{WRITER} = 記録" & _
            "者  {CONTACT_TYPE} = 対応分類  {TANTOU} = ご担当者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "例){Y}/{MO}/" & _
            "{D} = 年/月/日"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(22, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(283, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "ヘッダー情報：(1000文字まで) ※データベース内共有"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(72, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 12)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "記録者一覧："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(60, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "初期完了状態："
        '
        'lblContact
        '
        Me.lblContact.AutoSize = True
        Me.lblContact.Location = New System.Drawing.Point(38, 20)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(105, 12)
        Me.lblContact.TabIndex = 0
        Me.lblContact.Text = "表示時の検索方法："
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdoContactViewMode1)
        Me.Panel1.Controls.Add(Me.rdoContactViewMode0)
        Me.Panel1.Location = New System.Drawing.Point(149, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 25)
        Me.Panel1.TabIndex = 6
        '
        'rdoContactViewMode1
        '
        Me.rdoContactViewMode1.AutoSize = True
        Me.rdoContactViewMode1.Location = New System.Drawing.Point(65, 4)
        Me.rdoContactViewMode1.Name = "rdoContactViewMode1"
        Me.rdoContactViewMode1.Size = New System.Drawing.Size(47, 16)
        Me.rdoContactViewMode1.TabIndex = 5
        Me.rdoContactViewMode1.TabStop = True
        Me.rdoContactViewMode1.Text = "表示"
        Me.rdoContactViewMode1.UseVisualStyleBackColor = True
        '
        'rdoContactViewMode0
        '
        Me.rdoContactViewMode0.AutoSize = True
        Me.rdoContactViewMode0.Location = New System.Drawing.Point(6, 4)
        Me.rdoContactViewMode0.Name = "rdoContactViewMode0"
        Me.rdoContactViewMode0.Size = New System.Drawing.Size(59, 16)
        Me.rdoContactViewMode0.TabIndex = 5
        Me.rdoContactViewMode0.TabStop = True
        Me.rdoContactViewMode0.Text = "非表示"
        Me.rdoContactViewMode0.UseVisualStyleBackColor = True
        '
        'pnlContactStatus
        '
        Me.pnlContactStatus.Controls.Add(Me.rdoContactStatus0)
        Me.pnlContactStatus.Controls.Add(Me.rdoContactStatus1)
        Me.pnlContactStatus.Location = New System.Drawing.Point(149, 44)
        Me.pnlContactStatus.Name = "pnlContactStatus"
        Me.pnlContactStatus.Size = New System.Drawing.Size(200, 25)
        Me.pnlContactStatus.TabIndex = 6
        '
        'rdoContactStatus0
        '
        Me.rdoContactStatus0.AutoSize = True
        Me.rdoContactStatus0.Location = New System.Drawing.Point(41, 4)
        Me.rdoContactStatus0.Name = "rdoContactStatus0"
        Me.rdoContactStatus0.Size = New System.Drawing.Size(35, 16)
        Me.rdoContactStatus0.TabIndex = 5
        Me.rdoContactStatus0.TabStop = True
        Me.rdoContactStatus0.Text = "未"
        Me.rdoContactStatus0.UseVisualStyleBackColor = True
        '
        'rdoContactStatus1
        '
        Me.rdoContactStatus1.AutoSize = True
        Me.rdoContactStatus1.Location = New System.Drawing.Point(6, 4)
        Me.rdoContactStatus1.Name = "rdoContactStatus1"
        Me.rdoContactStatus1.Size = New System.Drawing.Size(35, 16)
        Me.rdoContactStatus1.TabIndex = 5
        Me.rdoContactStatus1.TabStop = True
        Me.rdoContactStatus1.Text = "済"
        Me.rdoContactStatus1.UseVisualStyleBackColor = True
        '
        'tpSchedule
        '
        Me.tpSchedule.Controls.Add(Me.gbWeekWidth)
        Me.tpSchedule.Controls.Add(Me.cmbStartUpView)
        Me.tpSchedule.Controls.Add(Me.chkGetOtherSchedule)
        Me.tpSchedule.Controls.Add(Me.Label20)
        Me.tpSchedule.Controls.Add(Me.nudTimeLineEnd)
        Me.tpSchedule.Controls.Add(Me.nudTimelineStart)
        Me.tpSchedule.Controls.Add(Me.nudScheduleRange)
        Me.tpSchedule.Controls.Add(Me.Label13)
        Me.tpSchedule.Controls.Add(Me.Label10)
        Me.tpSchedule.Controls.Add(Me.Label12)
        Me.tpSchedule.Controls.Add(Me.Label11)
        Me.tpSchedule.Controls.Add(Me.Label28)
        Me.tpSchedule.Controls.Add(Me.Label9)
        Me.tpSchedule.Location = New System.Drawing.Point(4, 34)
        Me.tpSchedule.Name = "tpSchedule"
        Me.tpSchedule.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSchedule.Size = New System.Drawing.Size(626, 366)
        Me.tpSchedule.TabIndex = 3
        Me.tpSchedule.Text = "スケジュール"
        Me.tpSchedule.UseVisualStyleBackColor = True
        '
        'gbWeekWidth
        '
        Me.gbWeekWidth.Controls.Add(Me.flpWeekWidth)
        Me.gbWeekWidth.Location = New System.Drawing.Point(22, 149)
        Me.gbWeekWidth.Name = "gbWeekWidth"
        Me.gbWeekWidth.Size = New System.Drawing.Size(149, 187)
        Me.gbWeekWidth.TabIndex = 12
        Me.gbWeekWidth.TabStop = False
        Me.gbWeekWidth.Text = "曜日毎の幅設定"
        '
        'flpWeekWidth
        '
        Me.flpWeekWidth.Controls.Add(Me.lrbWeek0)
        Me.flpWeekWidth.Controls.Add(Me.lrbWeek1)
        Me.flpWeekWidth.Controls.Add(Me.lrbWeek2)
        Me.flpWeekWidth.Controls.Add(Me.lrbWeek3)
        Me.flpWeekWidth.Controls.Add(Me.lrbWeek4)
        Me.flpWeekWidth.Controls.Add(Me.lrbWeek5)
        Me.flpWeekWidth.Controls.Add(Me.lrbWeek6)
        Me.flpWeekWidth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpWeekWidth.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpWeekWidth.Location = New System.Drawing.Point(3, 15)
        Me.flpWeekWidth.Name = "flpWeekWidth"
        Me.flpWeekWidth.Padding = New System.Windows.Forms.Padding(3)
        Me.flpWeekWidth.Size = New System.Drawing.Size(143, 169)
        Me.flpWeekWidth.TabIndex = 15
        '
        'lrbWeek0
        '
        Me.lrbWeek0.AutoSize = True
        Me.lrbWeek0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lrbWeek0.ItemName = "日"
        Me.lrbWeek0.Location = New System.Drawing.Point(6, 6)
        Me.lrbWeek0.MinimumSize = New System.Drawing.Size(10, 10)
        Me.lrbWeek0.Name = "lrbWeek0"
        Me.lrbWeek0.Size = New System.Drawing.Size(123, 16)
        Me.lrbWeek0.TabIndex = 0
        Me.lrbWeek0.Value = LabeledRadioButton.ValueType.None
        Me.lrbWeek0.Value1Name = "広く"
        Me.lrbWeek0.Value2Name = "狭く"
        '
        'lrbWeek1
        '
        Me.lrbWeek1.AutoSize = True
        Me.lrbWeek1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lrbWeek1.ItemName = "月"
        Me.lrbWeek1.Location = New System.Drawing.Point(6, 28)
        Me.lrbWeek1.MinimumSize = New System.Drawing.Size(10, 10)
        Me.lrbWeek1.Name = "lrbWeek1"
        Me.lrbWeek1.Size = New System.Drawing.Size(123, 16)
        Me.lrbWeek1.TabIndex = 1
        Me.lrbWeek1.Value = LabeledRadioButton.ValueType.None
        Me.lrbWeek1.Value1Name = "広く"
        Me.lrbWeek1.Value2Name = "狭く"
        '
        'lrbWeek2
        '
        Me.lrbWeek2.AutoSize = True
        Me.lrbWeek2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lrbWeek2.ItemName = "火"
        Me.lrbWeek2.Location = New System.Drawing.Point(6, 50)
        Me.lrbWeek2.MinimumSize = New System.Drawing.Size(10, 10)
        Me.lrbWeek2.Name = "lrbWeek2"
        Me.lrbWeek2.Size = New System.Drawing.Size(123, 16)
        Me.lrbWeek2.TabIndex = 2
        Me.lrbWeek2.Value = LabeledRadioButton.ValueType.None
        Me.lrbWeek2.Value1Name = "広く"
        Me.lrbWeek2.Value2Name = "狭く"
        '
        'lrbWeek3
        '
        Me.lrbWeek3.AutoSize = True
        Me.lrbWeek3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lrbWeek3.ItemName = "水"
        Me.lrbWeek3.Location = New System.Drawing.Point(6, 72)
        Me.lrbWeek3.MinimumSize = New System.Drawing.Size(10, 10)
        Me.lrbWeek3.Name = "lrbWeek3"
        Me.lrbWeek3.Size = New System.Drawing.Size(123, 16)
        Me.lrbWeek3.TabIndex = 3
        Me.lrbWeek3.Value = LabeledRadioButton.ValueType.None
        Me.lrbWeek3.Value1Name = "広く"
        Me.lrbWeek3.Value2Name = "狭く"
        '
        'lrbWeek4
        '
        Me.lrbWeek4.AutoSize = True
        Me.lrbWeek4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lrbWeek4.ItemName = "木"
        Me.lrbWeek4.Location = New System.Drawing.Point(6, 94)
        Me.lrbWeek4.MinimumSize = New System.Drawing.Size(10, 10)
        Me.lrbWeek4.Name = "lrbWeek4"
        Me.lrbWeek4.Size = New System.Drawing.Size(123, 16)
        Me.lrbWeek4.TabIndex = 4
        Me.lrbWeek4.Value = LabeledRadioButton.ValueType.None
        Me.lrbWeek4.Value1Name = "広く"
        Me.lrbWeek4.Value2Name = "狭く"
        '
        'lrbWeek5
        '
        Me.lrbWeek5.AutoSize = True
        Me.lrbWeek5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lrbWeek5.ItemName = "金"
        Me.lrbWeek5.Location = New System.Drawing.Point(6, 116)
        Me.lrbWeek5.MinimumSize = New System.Drawing.Size(10, 10)
        Me.lrbWeek5.Name = "lrbWeek5"
        Me.lrbWeek5.Size = New System.Drawing.Size(123, 16)
        Me.lrbWeek5.TabIndex = 5
        Me.lrbWeek5.Value = LabeledRadioButton.ValueType.None
        Me.lrbWeek5.Value1Name = "広く"
        Me.lrbWeek5.Value2Name = "狭く"
        '
        'lrbWeek6
        '
        Me.lrbWeek6.AutoSize = True
        Me.lrbWeek6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.lrbWeek6.ItemName = "土"
        Me.lrbWeek6.Location = New System.Drawing.Point(6, 138)
        Me.lrbWeek6.MinimumSize = New System.Drawing.Size(10, 10)
        Me.lrbWeek6.Name = "lrbWeek6"
        Me.lrbWeek6.Size = New System.Drawing.Size(123, 16)
        Me.lrbWeek6.TabIndex = 6
        Me.lrbWeek6.Value = LabeledRadioButton.ValueType.None
        Me.lrbWeek6.Value1Name = "広く"
        Me.lrbWeek6.Value2Name = "狭く"
        '
        'cmbStartUpView
        '
        Me.cmbStartUpView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStartUpView.FormattingEnabled = True
        Me.cmbStartUpView.Items.AddRange(New Object() {"月表示", "週表示"})
        Me.cmbStartUpView.Location = New System.Drawing.Point(113, 52)
        Me.cmbStartUpView.Name = "cmbStartUpView"
        Me.cmbStartUpView.Size = New System.Drawing.Size(121, 20)
        Me.cmbStartUpView.TabIndex = 4
        '
        'chkGetOtherSchedule
        '
        Me.chkGetOtherSchedule.AutoSize = True
        Me.chkGetOtherSchedule.Location = New System.Drawing.Point(113, 81)
        Me.chkGetOtherSchedule.Name = "chkGetOtherSchedule"
        Me.chkGetOtherSchedule.Size = New System.Drawing.Size(194, 16)
        Me.chkGetOtherSchedule.TabIndex = 6
        Me.chkGetOtherSchedule.Text = "スケジュール以外のデータも表示する"
        Me.chkGetOtherSchedule.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(20, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(87, 12)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "初期表示モード："
        '
        'nudTimeLineEnd
        '
        Me.nudTimeLineEnd.Location = New System.Drawing.Point(309, 106)
        Me.nudTimeLineEnd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudTimeLineEnd.Name = "nudTimeLineEnd"
        Me.nudTimeLineEnd.Size = New System.Drawing.Size(40, 19)
        Me.nudTimeLineEnd.TabIndex = 10
        Me.nudTimeLineEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTimeLineEnd.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'nudTimelineStart
        '
        Me.nudTimelineStart.Location = New System.Drawing.Point(222, 106)
        Me.nudTimelineStart.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudTimelineStart.Name = "nudTimelineStart"
        Me.nudTimelineStart.Size = New System.Drawing.Size(40, 19)
        Me.nudTimelineStart.TabIndex = 8
        Me.nudTimelineStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudTimelineStart.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'nudScheduleRange
        '
        Me.nudScheduleRange.Location = New System.Drawing.Point(113, 27)
        Me.nudScheduleRange.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudScheduleRange.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudScheduleRange.Name = "nudScheduleRange"
        Me.nudScheduleRange.Size = New System.Drawing.Size(45, 19)
        Me.nudScheduleRange.TabIndex = 1
        Me.nudScheduleRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudScheduleRange.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(355, 109)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(159, 12)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "時まではタイムラインを表示する。"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(164, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(155, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "日前から通知情報に表示する。"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(268, 109)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 12)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "時から"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(111, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 12)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "スケジュールがなくても"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(48, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "通知設定："
        '
        'tpEvent
        '
        Me.tpEvent.Controls.Add(Me.nudEventRange)
        Me.tpEvent.Controls.Add(Me.Label14)
        Me.tpEvent.Controls.Add(Me.Label15)
        Me.tpEvent.Controls.Add(Me.pnlEventCondition)
        Me.tpEvent.Location = New System.Drawing.Point(4, 34)
        Me.tpEvent.Name = "tpEvent"
        Me.tpEvent.Padding = New System.Windows.Forms.Padding(3)
        Me.tpEvent.Size = New System.Drawing.Size(626, 366)
        Me.tpEvent.TabIndex = 4
        Me.tpEvent.Text = "お知らせ"
        Me.tpEvent.UseVisualStyleBackColor = True
        '
        'nudEventRange
        '
        Me.nudEventRange.Location = New System.Drawing.Point(85, 27)
        Me.nudEventRange.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudEventRange.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudEventRange.Name = "nudEventRange"
        Me.nudEventRange.Size = New System.Drawing.Size(45, 19)
        Me.nudEventRange.TabIndex = 1
        Me.nudEventRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudEventRange.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(136, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(155, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "日前から通知情報に表示する。"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 12)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "通知設定："
        '
        'pnlEventCondition
        '
        Me.pnlEventCondition.Controls.Add(Me.chkEventCondition)
        Me.pnlEventCondition.Controls.Add(Me.Label19)
        Me.pnlEventCondition.Location = New System.Drawing.Point(8, 52)
        Me.pnlEventCondition.Name = "pnlEventCondition"
        Me.pnlEventCondition.Size = New System.Drawing.Size(335, 55)
        Me.pnlEventCondition.TabIndex = 4
        '
        'chkEventCondition
        '
        Me.chkEventCondition.AutoSize = True
        Me.chkEventCondition.Location = New System.Drawing.Point(77, 15)
        Me.chkEventCondition.Name = "chkEventCondition"
        Me.chkEventCondition.Size = New System.Drawing.Size(209, 16)
        Me.chkEventCondition.TabIndex = 3
        Me.chkEventCondition.Text = "ログインユーザーを初期検索条件にする"
        Me.chkEventCondition.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(12, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 12)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "検索条件："
        '
        'tpSales
        '
        Me.tpSales.Controls.Add(Me.gbSalesPassword)
        Me.tpSales.Location = New System.Drawing.Point(4, 34)
        Me.tpSales.Name = "tpSales"
        Me.tpSales.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSales.Size = New System.Drawing.Size(626, 366)
        Me.tpSales.TabIndex = 5
        Me.tpSales.Text = "購買履歴"
        Me.tpSales.UseVisualStyleBackColor = True
        '
        'gbSalesPassword
        '
        Me.gbSalesPassword.Controls.Add(Me.btnSalesPassword)
        Me.gbSalesPassword.Controls.Add(Me.Label17)
        Me.gbSalesPassword.Location = New System.Drawing.Point(20, 30)
        Me.gbSalesPassword.Name = "gbSalesPassword"
        Me.gbSalesPassword.Size = New System.Drawing.Size(586, 98)
        Me.gbSalesPassword.TabIndex = 0
        Me.gbSalesPassword.TabStop = False
        Me.gbSalesPassword.Text = "パスワード"
        '
        'btnSalesPassword
        '
        Me.btnSalesPassword.Location = New System.Drawing.Point(144, 25)
        Me.btnSalesPassword.Name = "btnSalesPassword"
        Me.btnSalesPassword.Size = New System.Drawing.Size(60, 23)
        Me.btnSalesPassword.TabIndex = 1
        Me.btnSalesPassword.Text = "設定"
        Me.btnSalesPassword.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(20, 30)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(118, 12)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "購買用パスワード設定："
        '
        'tpDailyReport
        '
        Me.tpDailyReport.Controls.Add(Me.GroupBox2)
        Me.tpDailyReport.Controls.Add(Me.chkNotifyDailyReport)
        Me.tpDailyReport.Controls.Add(Me.txtReportTemplate)
        Me.tpDailyReport.Controls.Add(Me.lblTemplate)
        Me.tpDailyReport.Location = New System.Drawing.Point(4, 34)
        Me.tpDailyReport.Name = "tpDailyReport"
        Me.tpDailyReport.Size = New System.Drawing.Size(626, 366)
        Me.tpDailyReport.TabIndex = 6
        Me.tpDailyReport.Text = "日報"
        Me.tpDailyReport.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.FlowLayoutPanel2)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.FlowLayoutPanel3)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 233)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(582, 120)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "初期検索設定"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.chkReportContact)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkReportSchedule)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkReportEvent)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkReportSales)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkReportDailyReport)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkReportComment)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkReportProject)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkReportEstimate)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(85, 44)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(364, 42)
        Me.FlowLayoutPanel2.TabIndex = 3
        '
        'chkReportContact
        '
        Me.chkReportContact.Checked = True
        Me.chkReportContact.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReportContact.Location = New System.Drawing.Point(3, 3)
        Me.chkReportContact.Name = "chkReportContact"
        Me.chkReportContact.Size = New System.Drawing.Size(80, 16)
        Me.chkReportContact.TabIndex = 0
        Me.chkReportContact.Text = "対応履歴"
        Me.chkReportContact.UseVisualStyleBackColor = True
        '
        'chkReportSchedule
        '
        Me.chkReportSchedule.Checked = True
        Me.chkReportSchedule.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReportSchedule.Location = New System.Drawing.Point(89, 3)
        Me.chkReportSchedule.Name = "chkReportSchedule"
        Me.chkReportSchedule.Size = New System.Drawing.Size(80, 16)
        Me.chkReportSchedule.TabIndex = 1
        Me.chkReportSchedule.Text = "スケジュール"
        Me.chkReportSchedule.UseVisualStyleBackColor = True
        '
        'chkReportEvent
        '
        Me.chkReportEvent.Checked = True
        Me.chkReportEvent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReportEvent.Location = New System.Drawing.Point(175, 3)
        Me.chkReportEvent.Name = "chkReportEvent"
        Me.chkReportEvent.Size = New System.Drawing.Size(80, 16)
        Me.chkReportEvent.TabIndex = 2
        Me.chkReportEvent.Text = "お知らせ"
        Me.chkReportEvent.UseVisualStyleBackColor = True
        '
        'chkReportSales
        '
        Me.chkReportSales.Checked = True
        Me.chkReportSales.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReportSales.Location = New System.Drawing.Point(261, 3)
        Me.chkReportSales.Name = "chkReportSales"
        Me.chkReportSales.Size = New System.Drawing.Size(80, 16)
        Me.chkReportSales.TabIndex = 3
        Me.chkReportSales.Text = "購買"
        Me.chkReportSales.UseVisualStyleBackColor = True
        '
        'chkReportDailyReport
        '
        Me.chkReportDailyReport.Checked = True
        Me.chkReportDailyReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReportDailyReport.Location = New System.Drawing.Point(3, 25)
        Me.chkReportDailyReport.Name = "chkReportDailyReport"
        Me.chkReportDailyReport.Size = New System.Drawing.Size(80, 16)
        Me.chkReportDailyReport.TabIndex = 4
        Me.chkReportDailyReport.Text = "日報"
        Me.chkReportDailyReport.UseVisualStyleBackColor = True
        '
        'chkReportComment
        '
        Me.chkReportComment.Checked = True
        Me.chkReportComment.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReportComment.Location = New System.Drawing.Point(89, 25)
        Me.chkReportComment.Name = "chkReportComment"
        Me.chkReportComment.Size = New System.Drawing.Size(80, 16)
        Me.chkReportComment.TabIndex = 5
        Me.chkReportComment.Text = "コメント"
        Me.chkReportComment.UseVisualStyleBackColor = True
        '
        'chkReportProject
        '
        Me.chkReportProject.Checked = True
        Me.chkReportProject.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReportProject.Location = New System.Drawing.Point(175, 25)
        Me.chkReportProject.Name = "chkReportProject"
        Me.chkReportProject.Size = New System.Drawing.Size(80, 16)
        Me.chkReportProject.TabIndex = 6
        Me.chkReportProject.Text = "案件"
        Me.chkReportProject.UseVisualStyleBackColor = True
        Me.chkReportProject.Visible = False
        '
        'chkReportEstimate
        '
        Me.chkReportEstimate.Checked = True
        Me.chkReportEstimate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReportEstimate.Location = New System.Drawing.Point(261, 25)
        Me.chkReportEstimate.Name = "chkReportEstimate"
        Me.chkReportEstimate.Size = New System.Drawing.Size(80, 16)
        Me.chkReportEstimate.TabIndex = 7
        Me.chkReportEstimate.Text = "見積"
        Me.chkReportEstimate.UseVisualStyleBackColor = True
        Me.chkReportEstimate.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(20, 48)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(59, 12)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "検索対象："
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.rdoShowAllDetail1)
        Me.FlowLayoutPanel3.Controls.Add(Me.rdoShowAllDetail2)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(85, 92)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(200, 20)
        Me.FlowLayoutPanel3.TabIndex = 5
        '
        'rdoShowAllDetail1
        '
        Me.rdoShowAllDetail1.AutoSize = True
        Me.rdoShowAllDetail1.Location = New System.Drawing.Point(3, 3)
        Me.rdoShowAllDetail1.Name = "rdoShowAllDetail1"
        Me.rdoShowAllDetail1.Size = New System.Drawing.Size(44, 16)
        Me.rdoShowAllDetail1.TabIndex = 0
        Me.rdoShowAllDetail1.Text = "全て"
        Me.rdoShowAllDetail1.UseVisualStyleBackColor = True
        '
        'rdoShowAllDetail2
        '
        Me.rdoShowAllDetail2.AutoSize = True
        Me.rdoShowAllDetail2.Checked = True
        Me.rdoShowAllDetail2.Location = New System.Drawing.Point(53, 3)
        Me.rdoShowAllDetail2.Name = "rdoShowAllDetail2"
        Me.rdoShowAllDetail2.Size = New System.Drawing.Size(47, 16)
        Me.rdoShowAllDetail2.TabIndex = 1
        Me.rdoShowAllDetail2.TabStop = True
        Me.rdoShowAllDetail2.Text = "一部"
        Me.rdoShowAllDetail2.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(20, 96)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 12)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "内容表示："
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.rdoReportDateRange1)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdoReportDateRange2)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdoReportDateRange3)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(85, 18)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(200, 20)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'rdoReportDateRange1
        '
        Me.rdoReportDateRange1.AutoSize = True
        Me.rdoReportDateRange1.Location = New System.Drawing.Point(3, 3)
        Me.rdoReportDateRange1.Name = "rdoReportDateRange1"
        Me.rdoReportDateRange1.Size = New System.Drawing.Size(47, 16)
        Me.rdoReportDateRange1.TabIndex = 0
        Me.rdoReportDateRange1.Text = "一日"
        Me.rdoReportDateRange1.UseVisualStyleBackColor = True
        '
        'rdoReportDateRange2
        '
        Me.rdoReportDateRange2.AutoSize = True
        Me.rdoReportDateRange2.Checked = True
        Me.rdoReportDateRange2.Location = New System.Drawing.Point(56, 3)
        Me.rdoReportDateRange2.Name = "rdoReportDateRange2"
        Me.rdoReportDateRange2.Size = New System.Drawing.Size(59, 16)
        Me.rdoReportDateRange2.TabIndex = 1
        Me.rdoReportDateRange2.TabStop = True
        Me.rdoReportDateRange2.Text = "一週間"
        Me.rdoReportDateRange2.UseVisualStyleBackColor = True
        '
        'rdoReportDateRange3
        '
        Me.rdoReportDateRange3.AutoSize = True
        Me.rdoReportDateRange3.Location = New System.Drawing.Point(121, 3)
        Me.rdoReportDateRange3.Name = "rdoReportDateRange3"
        Me.rdoReportDateRange3.Size = New System.Drawing.Size(55, 16)
        Me.rdoReportDateRange3.TabIndex = 2
        Me.rdoReportDateRange3.Text = "一ヶ月"
        Me.rdoReportDateRange3.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(20, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(59, 12)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "検索範囲："
        '
        'chkNotifyDailyReport
        '
        Me.chkNotifyDailyReport.AutoSize = True
        Me.chkNotifyDailyReport.Location = New System.Drawing.Point(20, 30)
        Me.chkNotifyDailyReport.Name = "chkNotifyDailyReport"
        Me.chkNotifyDailyReport.Size = New System.Drawing.Size(120, 16)
        Me.chkNotifyDailyReport.TabIndex = 0
        Me.chkNotifyDailyReport.Text = "未報告を通知する。"
        Me.chkNotifyDailyReport.UseVisualStyleBackColor = True
        '
        'txtReportTemplate
        '
        Me.txtReportTemplate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtReportTemplate.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtReportTemplate.Location = New System.Drawing.Point(20, 86)
        Me.txtReportTemplate.MaxLength = 1000
        Me.txtReportTemplate.Multiline = True
        Me.txtReportTemplate.Name = "txtReportTemplate"
        Me.txtReportTemplate.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtReportTemplate.Size = New System.Drawing.Size(582, 140)
        Me.txtReportTemplate.TabIndex = 1
        '
        'lblTemplate
        '
        Me.lblTemplate.AutoSize = True
        Me.lblTemplate.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTemplate.Location = New System.Drawing.Point(18, 70)
        Me.lblTemplate.Name = "lblTemplate"
        Me.lblTemplate.Size = New System.Drawing.Size(492, 12)
        Me.lblTemplate.TabIndex = 1
        Me.lblTemplate.Text = "日報テンプレート：（報告内容が空の場合にデフォルトで表示されます。） ※データベース内共有"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(48, 82)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 12)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "表示設定："
        '
        'DialogOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(634, 452)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "DialogOption"
        Me.Text = "環境設定"
        Me.tc.ResumeLayout(False)
        Me.tpBasic.ResumeLayout(False)
        Me.tpBasic.PerformLayout()
        Me.gbOpenPassword.ResumeLayout(False)
        Me.gbOpenPassword.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tpCustomer.ResumeLayout(False)
        Me.tpCustomer.PerformLayout()
        CType(Me.nudRowsLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tpContact.ResumeLayout(False)
        Me.tpContact.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlContactStatus.ResumeLayout(False)
        Me.pnlContactStatus.PerformLayout()
        Me.tpSchedule.ResumeLayout(False)
        Me.tpSchedule.PerformLayout()
        Me.gbWeekWidth.ResumeLayout(False)
        Me.flpWeekWidth.ResumeLayout(False)
        Me.flpWeekWidth.PerformLayout()
        CType(Me.nudTimeLineEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTimelineStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScheduleRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpEvent.ResumeLayout(False)
        Me.tpEvent.PerformLayout()
        CType(Me.nudEventRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEventCondition.ResumeLayout(False)
        Me.pnlEventCondition.PerformLayout()
        Me.tpSales.ResumeLayout(False)
        Me.gbSalesPassword.ResumeLayout(False)
        Me.gbSalesPassword.PerformLayout()
        Me.tpDailyReport.ResumeLayout(False)
        Me.tpDailyReport.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpBasic As TabPageEx
    Friend WithEvents tpCustomer As TabPageEx
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUpdateCheck As System.Windows.Forms.Button
    Friend WithEvents chkAutoUpdateCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOpenDatabaseFolder As System.Windows.Forms.Button
    Friend WithEvents txtDataBaseFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenBackupFolder As System.Windows.Forms.Button
    Friend WithEvents txtAutoBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDataBaseSize As System.Windows.Forms.Label
    Friend WithEvents tpContact As TabPageEx
    Friend WithEvents tpSchedule As TabPageEx
    Friend WithEvents tpEvent As TabPageEx
    Friend WithEvents tpSales As TabPageEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbEditCustomerTab As System.Windows.Forms.ComboBox
    Friend WithEvents rdoNewCustomerCodeType2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNewCustomerCodeType1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents cmbContactSearchType As System.Windows.Forms.ComboBox
    Friend WithEvents txtContactHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudScheduleRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudTimeLineEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTimelineStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudEventRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents gbOpenPassword As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnOpenPassword As System.Windows.Forms.Button
    Friend WithEvents gbSalesPassword As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalesPassword As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tpDailyReport As System.Windows.Forms.TabPage
    Friend WithEvents chkNotifyDailyReport As System.Windows.Forms.CheckBox
    Friend WithEvents txtReportTemplate As System.Windows.Forms.TextBox
    Friend WithEvents lblTemplate As System.Windows.Forms.Label
    Friend WithEvents btnCompact As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCompact As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rdoContactStatus0 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoContactStatus1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoContactViewMode0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents rdoContactViewMode1 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlContactStatus As System.Windows.Forms.Panel
    Friend WithEvents chkEventCondition As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents pnlEventCondition As System.Windows.Forms.Panel
    Friend WithEvents chkConfirmBackup As System.Windows.Forms.CheckBox
    Friend WithEvents cmbStartUpView As System.Windows.Forms.ComboBox
    Friend WithEvents chkGetOtherSchedule As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblConfirmBackup As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdoReportDateRange1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoReportDateRange2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoReportDateRange3 As System.Windows.Forms.RadioButton
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkReportContact As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportSchedule As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportEvent As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportSales As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportDailyReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportComment As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportProject As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportEstimate As System.Windows.Forms.CheckBox
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdoShowAllDetail1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoShowAllDetail2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents flpWeekWidth As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents gbWeekWidth As System.Windows.Forms.GroupBox
    Friend WithEvents lrbWeek0 As LabeledRadioButton
    Friend WithEvents lrbWeek1 As LabeledRadioButton
    Friend WithEvents lrbWeek2 As LabeledRadioButton
    Friend WithEvents lrbWeek3 As LabeledRadioButton
    Friend WithEvents lrbWeek4 As LabeledRadioButton
    Friend WithEvents lrbWeek5 As LabeledRadioButton
    Friend WithEvents lrbWeek6 As LabeledRadioButton
    Friend WithEvents rdoCustomerType2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCustomerType1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbSortDirection As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSortColumn As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents nudRowsLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label

End Class
