<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReport
    Inherits TelreLin.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormReport))
        Dim DataGridViewCellStyle01 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tsbSetting = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.tscbUser = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbReport = New System.Windows.Forms.ToolStripButton
        Me.tsbComment = New System.Windows.Forms.ToolStripButton
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton
        Me.tsbExport = New System.Windows.Forms.ToolStripButton
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton
        Me.dgvList = New TelreLin.DoubleBufferedDataGridView
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDisplayDetail = New TelreLin.DataGridViewScrollableMultiLineColumn
        Me.lblSeparator = New System.Windows.Forms.Label
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pCondition = New System.Windows.Forms.Panel
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnNextMonth = New System.Windows.Forms.Button
        Me.btnNextWeek = New System.Windows.Forms.Button
        Me.btnPrevWeek = New System.Windows.Forms.Button
        Me.btnThisMonth = New System.Windows.Forms.Button
        Me.btnThisWeek = New System.Windows.Forms.Button
        Me.btnToday = New System.Windows.Forms.Button
        Me.btnPrevMonth = New System.Windows.Forms.Button
        Me.txtKeyword = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.rdoNotAll = New System.Windows.Forms.RadioButton
        Me.rdoAll = New System.Windows.Forms.RadioButton
        Me.gbDisplayItem = New System.Windows.Forms.GroupBox
        Me.flpDisplayItem = New System.Windows.Forms.FlowLayoutPanel
        Me.chkContact = New System.Windows.Forms.CheckBox
        Me.chkSchedule = New System.Windows.Forms.CheckBox
        Me.chkEvent = New System.Windows.Forms.CheckBox
        Me.chkSales = New System.Windows.Forms.CheckBox
        Me.chkDailyReport = New System.Windows.Forms.CheckBox
        Me.chkComment = New System.Windows.Forms.CheckBox
        Me.chkProject = New System.Windows.Forms.CheckBox
        Me.chkEstimate = New System.Windows.Forms.CheckBox
        Me.ctbEndDate = New Dsr.Controls.CalendarTextBox
        Me.ctbStartDate = New Dsr.Controls.CalendarTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pMain = New System.Windows.Forms.Panel
        Me.btnPrevDay = New System.Windows.Forms.Button
        Me.btnNextDay = New System.Windows.Forms.Button
        Me.tsMenu.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pCondition.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbDisplayItem.SuspendLayout()
        Me.flpDisplayItem.SuspendLayout()
        Me.pMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbSetting, Me.ToolStripLabel1, Me.tscbUser, Me.ToolStripSeparator1, Me.tsbReport, Me.tsbComment, Me.tsbOpen, Me.tsbExport, Me.tsbPrint})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(1008, 36)
        Me.tsMenu.TabIndex = 0
        Me.tsMenu.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(70, 33)
        Me.tsbExit.Text = "戻る(&X)"
        Me.tsbExit.ToolTipText = "画面を閉じて一覧画面に戻ります。"
        '
        'tsbSetting
        '
        Me.tsbSetting.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSetting.Image = CType(resources.GetObject("tsbSetting.Image"), System.Drawing.Image)
        Me.tsbSetting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSetting.Name = "tsbSetting"
        Me.tsbSetting.Size = New System.Drawing.Size(71, 33)
        Me.tsbSetting.Text = "設定(&O)"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(68, 33)
        Me.ToolStripLabel1.Text = "ユーザー："
        '
        'tscbUser
        '
        Me.tscbUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscbUser.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.tscbUser.Name = "tscbUser"
        Me.tscbUser.Size = New System.Drawing.Size(121, 36)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'tsbReport
        '
        Me.tsbReport.Image = CType(resources.GetObject("tsbReport.Image"), System.Drawing.Image)
        Me.tsbReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReport.Name = "tsbReport"
        Me.tsbReport.Size = New System.Drawing.Size(95, 33)
        Me.tsbReport.Text = "日報記述(&N)"
        '
        'tsbComment
        '
        Me.tsbComment.Image = CType(resources.GetObject("tsbComment.Image"), System.Drawing.Image)
        Me.tsbComment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbComment.Name = "tsbComment"
        Me.tsbComment.Size = New System.Drawing.Size(94, 33)
        Me.tsbComment.Text = "コメント(&C)"
        '
        'tsbOpen
        '
        Me.tsbOpen.Image = CType(resources.GetObject("tsbOpen.Image"), System.Drawing.Image)
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(69, 33)
        Me.tsbOpen.Text = "開く(&E)"
        '
        'tsbExport
        '
        Me.tsbExport.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExport.Image = CType(resources.GetObject("tsbExport.Image"), System.Drawing.Image)
        Me.tsbExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExport.Name = "tsbExport"
        Me.tsbExport.Size = New System.Drawing.Size(94, 33)
        Me.tsbExport.Text = "CSV出力(&S)"
        '
        'tsbPrint
        '
        Me.tsbPrint.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(69, 33)
        Me.tsbPrint.Text = "印刷(&P)"
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToResizeRows = False
        Me.dgvList.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvList.ColumnHeadersHeight = 35
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDate, Me.colTime, Me.colCustomerName, Me.colType, Me.colTitle, Me.colDisplayDetail})
        DataGridViewCellStyle01.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle01.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle01.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle01.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle01.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle01.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.DefaultCellStyle = DataGridViewCellStyle01
        Me.dgvList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvList.Location = New System.Drawing.Point(0, 0)
        Me.dgvList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowTemplate.Height = 40
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(759, 646)
        Me.dgvList.TabIndex = 3
        Me.dgvList.VirtualMode = True
        '
        'colDate
        '
        Me.colDate.DataPropertyName = "DisplayDate"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDate.DefaultCellStyle = DataGridViewCellStyle2
        Me.colDate.HeaderText = "日付"
        Me.colDate.MinimumWidth = 80
        Me.colDate.Name = "colDate"
        Me.colDate.ReadOnly = True
        Me.colDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDate.Width = 80
        '
        'colTime
        '
        Me.colTime.DataPropertyName = "DisplayTime"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colTime.DefaultCellStyle = DataGridViewCellStyle3
        Me.colTime.HeaderText = "時刻"
        Me.colTime.MinimumWidth = 70
        Me.colTime.Name = "colTime"
        Me.colTime.ReadOnly = True
        Me.colTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTime.Width = 70
        '
        'colCustomerName
        '
        Me.colCustomerName.DataPropertyName = "CustomerName"
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCustomerName.DefaultCellStyle = DataGridViewCellStyle4
        Me.colCustomerName.HeaderText = "顧客名"
        Me.colCustomerName.MinimumWidth = 100
        Me.colCustomerName.Name = "colCustomerName"
        Me.colCustomerName.ReadOnly = True
        Me.colCustomerName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colType
        '
        Me.colType.DataPropertyName = "DataTypeName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colType.DefaultCellStyle = DataGridViewCellStyle5
        Me.colType.HeaderText = ""
        Me.colType.MinimumWidth = 80
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        Me.colType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colType.Width = 80
        '
        'colTitle
        '
        Me.colTitle.DataPropertyName = "Capture"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colTitle.DefaultCellStyle = DataGridViewCellStyle6
        Me.colTitle.HeaderText = ""
        Me.colTitle.MinimumWidth = 80
        Me.colTitle.Name = "colTitle"
        Me.colTitle.ReadOnly = True
        Me.colTitle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTitle.Width = 80
        '
        'colDisplayDetail
        '
        Me.colDisplayDetail.HeaderText = ""
        Me.colDisplayDetail.Name = "colDisplayDetail"
        '
        'lblSeparator
        '
        Me.lblSeparator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSeparator.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSeparator.Location = New System.Drawing.Point(249, 36)
        Me.lblSeparator.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSeparator.Name = "lblSeparator"
        Me.lblSeparator.Size = New System.Drawing.Size(2, 646)
        Me.lblSeparator.TabIndex = 2
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn1.HeaderText = "状態"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn2.HeaderText = "種類"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 50
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn3.HeaderText = "日時"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 150
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "顧客名"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 150
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "概要"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        Me.DataGridViewTextBoxColumn5.Width = 150
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "内容"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 409
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn7.HeaderText = "状態"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 40
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn8.HeaderText = "種類"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "DisplayDate"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn9.HeaderText = "日時"
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 80
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 150
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "DisplayTime"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn10.HeaderText = "顧客名"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 70
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 150
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "CustomerName"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn11.HeaderText = "概要"
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Width = 150
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "DataTypeName"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn12.HeaderText = "内容"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 60
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 409
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "Capture"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn13.HeaderText = "*****TANTOU_ID"
        Me.DataGridViewTextBoxColumn13.MinimumWidth = 80
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Visible = False
        Me.DataGridViewTextBoxColumn13.Width = 80
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "Detail"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn14.HeaderText = "コード"
        Me.DataGridViewTextBoxColumn14.MinimumWidth = 80
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Width = 80
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "ユーザー名"
        Me.DataGridViewTextBoxColumn15.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Width = 186
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn16.HeaderText = "日付"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 150
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "内容"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 594
        '
        'pCondition
        '
        Me.pCondition.Controls.Add(Me.btnReset)
        Me.pCondition.Controls.Add(Me.btnSearch)
        Me.pCondition.Controls.Add(Me.GroupBox1)
        Me.pCondition.Dock = System.Windows.Forms.DockStyle.Left
        Me.pCondition.Location = New System.Drawing.Point(0, 36)
        Me.pCondition.Name = "pCondition"
        Me.pCondition.Size = New System.Drawing.Size(249, 646)
        Me.pCondition.TabIndex = 1
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(163, 458)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(80, 30)
        Me.btnReset.TabIndex = 2
        Me.btnReset.Text = "リセット"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(77, 458)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(80, 30)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnNextMonth)
        Me.GroupBox1.Controls.Add(Me.btnNextWeek)
        Me.GroupBox1.Controls.Add(Me.btnPrevWeek)
        Me.GroupBox1.Controls.Add(Me.btnThisMonth)
        Me.GroupBox1.Controls.Add(Me.btnThisWeek)
        Me.GroupBox1.Controls.Add(Me.btnNextDay)
        Me.GroupBox1.Controls.Add(Me.btnPrevDay)
        Me.GroupBox1.Controls.Add(Me.btnToday)
        Me.GroupBox1.Controls.Add(Me.btnPrevMonth)
        Me.GroupBox1.Controls.Add(Me.txtKeyword)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.rdoNotAll)
        Me.GroupBox1.Controls.Add(Me.rdoAll)
        Me.GroupBox1.Controls.Add(Me.gbDisplayItem)
        Me.GroupBox1.Controls.Add(Me.ctbEndDate)
        Me.GroupBox1.Controls.Add(Me.ctbStartDate)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(240, 449)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "条件"
        '
        'btnNextMonth
        '
        Me.btnNextMonth.Location = New System.Drawing.Point(133, 150)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(50, 25)
        Me.btnNextMonth.TabIndex = 12
        Me.btnNextMonth.Text = "翌月"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnNextWeek
        '
        Me.btnNextWeek.Location = New System.Drawing.Point(133, 119)
        Me.btnNextWeek.Name = "btnNextWeek"
        Me.btnNextWeek.Size = New System.Drawing.Size(50, 25)
        Me.btnNextWeek.TabIndex = 9
        Me.btnNextWeek.Text = "翌週"
        Me.btnNextWeek.UseVisualStyleBackColor = True
        '
        'btnPrevWeek
        '
        Me.btnPrevWeek.Location = New System.Drawing.Point(21, 119)
        Me.btnPrevWeek.Name = "btnPrevWeek"
        Me.btnPrevWeek.Size = New System.Drawing.Size(50, 25)
        Me.btnPrevWeek.TabIndex = 7
        Me.btnPrevWeek.Text = "前週"
        Me.btnPrevWeek.UseVisualStyleBackColor = True
        '
        'btnThisMonth
        '
        Me.btnThisMonth.Location = New System.Drawing.Point(77, 150)
        Me.btnThisMonth.Name = "btnThisMonth"
        Me.btnThisMonth.Size = New System.Drawing.Size(50, 25)
        Me.btnThisMonth.TabIndex = 11
        Me.btnThisMonth.Text = "今月"
        Me.btnThisMonth.UseVisualStyleBackColor = True
        '
        'btnThisWeek
        '
        Me.btnThisWeek.Location = New System.Drawing.Point(77, 119)
        Me.btnThisWeek.Name = "btnThisWeek"
        Me.btnThisWeek.Size = New System.Drawing.Size(50, 25)
        Me.btnThisWeek.TabIndex = 8
        Me.btnThisWeek.Text = "今週"
        Me.btnThisWeek.UseVisualStyleBackColor = True
        '
        'btnToday
        '
        Me.btnToday.Location = New System.Drawing.Point(77, 88)
        Me.btnToday.Name = "btnToday"
        Me.btnToday.Size = New System.Drawing.Size(50, 25)
        Me.btnToday.TabIndex = 5
        Me.btnToday.Text = "今日"
        Me.btnToday.UseVisualStyleBackColor = True
        '
        'btnPrevMonth
        '
        Me.btnPrevMonth.Location = New System.Drawing.Point(21, 150)
        Me.btnPrevMonth.Name = "btnPrevMonth"
        Me.btnPrevMonth.Size = New System.Drawing.Size(50, 25)
        Me.btnPrevMonth.TabIndex = 10
        Me.btnPrevMonth.Text = "前月"
        Me.btnPrevMonth.UseVisualStyleBackColor = True
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(77, 420)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(135, 19)
        Me.txtKeyword.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 423)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "キーワード："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 400)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "内容表示："
        '
        'rdoNotAll
        '
        Me.rdoNotAll.AutoSize = True
        Me.rdoNotAll.Checked = True
        Me.rdoNotAll.Location = New System.Drawing.Point(127, 398)
        Me.rdoNotAll.Name = "rdoNotAll"
        Me.rdoNotAll.Size = New System.Drawing.Size(47, 16)
        Me.rdoNotAll.TabIndex = 16
        Me.rdoNotAll.TabStop = True
        Me.rdoNotAll.Text = "一部"
        Me.rdoNotAll.UseVisualStyleBackColor = True
        '
        'rdoAll
        '
        Me.rdoAll.AutoSize = True
        Me.rdoAll.Location = New System.Drawing.Point(77, 398)
        Me.rdoAll.Name = "rdoAll"
        Me.rdoAll.Size = New System.Drawing.Size(44, 16)
        Me.rdoAll.TabIndex = 15
        Me.rdoAll.TabStop = True
        Me.rdoAll.Text = "全て"
        Me.rdoAll.UseVisualStyleBackColor = True
        '
        'gbDisplayItem
        '
        Me.gbDisplayItem.Controls.Add(Me.flpDisplayItem)
        Me.gbDisplayItem.Location = New System.Drawing.Point(6, 181)
        Me.gbDisplayItem.Name = "gbDisplayItem"
        Me.gbDisplayItem.Size = New System.Drawing.Size(228, 211)
        Me.gbDisplayItem.TabIndex = 13
        Me.gbDisplayItem.TabStop = False
        Me.gbDisplayItem.Text = "表示項目："
        '
        'flpDisplayItem
        '
        Me.flpDisplayItem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpDisplayItem.Controls.Add(Me.chkContact)
        Me.flpDisplayItem.Controls.Add(Me.chkSchedule)
        Me.flpDisplayItem.Controls.Add(Me.chkEvent)
        Me.flpDisplayItem.Controls.Add(Me.chkSales)
        Me.flpDisplayItem.Controls.Add(Me.chkDailyReport)
        Me.flpDisplayItem.Controls.Add(Me.chkComment)
        Me.flpDisplayItem.Controls.Add(Me.chkProject)
        Me.flpDisplayItem.Controls.Add(Me.chkEstimate)
        Me.flpDisplayItem.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpDisplayItem.Location = New System.Drawing.Point(7, 19)
        Me.flpDisplayItem.Name = "flpDisplayItem"
        Me.flpDisplayItem.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.flpDisplayItem.Size = New System.Drawing.Size(215, 186)
        Me.flpDisplayItem.TabIndex = 0
        '
        'chkContact
        '
        Me.chkContact.Checked = True
        Me.chkContact.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContact.Location = New System.Drawing.Point(13, 3)
        Me.chkContact.Name = "chkContact"
        Me.chkContact.Size = New System.Drawing.Size(80, 16)
        Me.chkContact.TabIndex = 0
        Me.chkContact.Text = "対応履歴"
        Me.chkContact.UseVisualStyleBackColor = True
        '
        'chkSchedule
        '
        Me.chkSchedule.Checked = True
        Me.chkSchedule.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSchedule.Location = New System.Drawing.Point(13, 25)
        Me.chkSchedule.Name = "chkSchedule"
        Me.chkSchedule.Size = New System.Drawing.Size(80, 16)
        Me.chkSchedule.TabIndex = 1
        Me.chkSchedule.Text = "スケジュール"
        Me.chkSchedule.UseVisualStyleBackColor = True
        '
        'chkEvent
        '
        Me.chkEvent.Checked = True
        Me.chkEvent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEvent.Location = New System.Drawing.Point(13, 47)
        Me.chkEvent.Name = "chkEvent"
        Me.chkEvent.Size = New System.Drawing.Size(80, 16)
        Me.chkEvent.TabIndex = 2
        Me.chkEvent.Text = "お知らせ"
        Me.chkEvent.UseVisualStyleBackColor = True
        '
        'chkSales
        '
        Me.chkSales.Checked = True
        Me.chkSales.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSales.Location = New System.Drawing.Point(13, 69)
        Me.chkSales.Name = "chkSales"
        Me.chkSales.Size = New System.Drawing.Size(80, 16)
        Me.chkSales.TabIndex = 3
        Me.chkSales.Text = "購買"
        Me.chkSales.UseVisualStyleBackColor = True
        '
        'chkDailyReport
        '
        Me.chkDailyReport.Checked = True
        Me.chkDailyReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDailyReport.Location = New System.Drawing.Point(13, 91)
        Me.chkDailyReport.Name = "chkDailyReport"
        Me.chkDailyReport.Size = New System.Drawing.Size(80, 16)
        Me.chkDailyReport.TabIndex = 4
        Me.chkDailyReport.Text = "日報"
        Me.chkDailyReport.UseVisualStyleBackColor = True
        '
        'chkComment
        '
        Me.chkComment.Checked = True
        Me.chkComment.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkComment.Location = New System.Drawing.Point(13, 113)
        Me.chkComment.Name = "chkComment"
        Me.chkComment.Size = New System.Drawing.Size(80, 16)
        Me.chkComment.TabIndex = 5
        Me.chkComment.Text = "コメント"
        Me.chkComment.UseVisualStyleBackColor = True
        '
        'chkProject
        '
        Me.chkProject.Checked = True
        Me.chkProject.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkProject.Location = New System.Drawing.Point(13, 135)
        Me.chkProject.Name = "chkProject"
        Me.chkProject.Size = New System.Drawing.Size(80, 16)
        Me.chkProject.TabIndex = 6
        Me.chkProject.Text = "案件"
        Me.chkProject.UseVisualStyleBackColor = True
        '
        'chkEstimate
        '
        Me.chkEstimate.Checked = True
        Me.chkEstimate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEstimate.Location = New System.Drawing.Point(13, 157)
        Me.chkEstimate.Name = "chkEstimate"
        Me.chkEstimate.Size = New System.Drawing.Size(80, 16)
        Me.chkEstimate.TabIndex = 7
        Me.chkEstimate.Text = "見積"
        Me.chkEstimate.UseVisualStyleBackColor = True
        '
        'ctbEndDate
        '
        Me.ctbEndDate.DateFormat = "yyyy年MM月dd日"
        Me.ctbEndDate.Location = New System.Drawing.Point(77, 59)
        Me.ctbEndDate.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbEndDate.Name = "ctbEndDate"
        Me.ctbEndDate.Size = New System.Drawing.Size(135, 23)
        Me.ctbEndDate.TabIndex = 3
        Me.ctbEndDate.Value = Nothing
        '
        'ctbStartDate
        '
        Me.ctbStartDate.DateFormat = "yyyy年MM月dd日"
        Me.ctbStartDate.Location = New System.Drawing.Point(77, 30)
        Me.ctbStartDate.MinimumSize = New System.Drawing.Size(0, 23)
        Me.ctbStartDate.Name = "ctbStartDate"
        Me.ctbStartDate.Size = New System.Drawing.Size(135, 23)
        Me.ctbStartDate.TabIndex = 1
        Me.ctbStartDate.Value = Nothing
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "終了日："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "開始日："
        '
        'pMain
        '
        Me.pMain.Controls.Add(Me.dgvList)
        Me.pMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pMain.Location = New System.Drawing.Point(249, 36)
        Me.pMain.Name = "pMain"
        Me.pMain.Size = New System.Drawing.Size(759, 646)
        Me.pMain.TabIndex = 4
        '
        'btnPrevDay
        '
        Me.btnPrevDay.Location = New System.Drawing.Point(21, 88)
        Me.btnPrevDay.Name = "btnPrevDay"
        Me.btnPrevDay.Size = New System.Drawing.Size(50, 25)
        Me.btnPrevDay.TabIndex = 4
        Me.btnPrevDay.Text = "前日"
        Me.btnPrevDay.UseVisualStyleBackColor = True
        '
        'btnNextDay
        '
        Me.btnNextDay.Location = New System.Drawing.Point(133, 88)
        Me.btnNextDay.Name = "btnNextDay"
        Me.btnNextDay.Size = New System.Drawing.Size(50, 25)
        Me.btnNextDay.TabIndex = 6
        Me.btnNextDay.Text = "翌日"
        Me.btnNextDay.UseVisualStyleBackColor = True
        '
        'FormReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1008, 682)
        Me.Controls.Add(Me.lblSeparator)
        Me.Controls.Add(Me.pMain)
        Me.Controls.Add(Me.pCondition)
        Me.Controls.Add(Me.tsMenu)
        Me.HideOwner = True
        Me.MinimizeBox = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FormReport"
        Me.ShowInTaskbar = True
        Me.Text = "日報"
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pCondition.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbDisplayItem.ResumeLayout(False)
        Me.flpDisplayItem.ResumeLayout(False)
        Me.pMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvList As TelreLin.DoubleBufferedDataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbSetting As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbReport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblSeparator As System.Windows.Forms.Label
    Friend WithEvents tsbComment As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents pCondition As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ctbEndDate As Dsr.Controls.CalendarTextBox
    Friend WithEvents ctbStartDate As Dsr.Controls.CalendarTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbDisplayItem As System.Windows.Forms.GroupBox
    Friend WithEvents flpDisplayItem As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkContact As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchedule As System.Windows.Forms.CheckBox
    Friend WithEvents chkEvent As System.Windows.Forms.CheckBox
    Friend WithEvents chkDailyReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkComment As System.Windows.Forms.CheckBox
    Friend WithEvents chkProject As System.Windows.Forms.CheckBox
    Friend WithEvents chkEstimate As System.Windows.Forms.CheckBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rdoNotAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAll As System.Windows.Forms.RadioButton
    Friend WithEvents chkSales As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscbUser As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pMain As System.Windows.Forms.Panel
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsbExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDisplayDetail As DataGridViewScrollableMultiLineColumn
    Friend WithEvents btnPrevMonth As System.Windows.Forms.Button
    Friend WithEvents btnNextMonth As System.Windows.Forms.Button
    Friend WithEvents btnNextWeek As System.Windows.Forms.Button
    Friend WithEvents btnPrevWeek As System.Windows.Forms.Button
    Friend WithEvents btnThisMonth As System.Windows.Forms.Button
    Friend WithEvents btnThisWeek As System.Windows.Forms.Button
    Friend WithEvents btnToday As System.Windows.Forms.Button
    Friend WithEvents btnNextDay As System.Windows.Forms.Button
    Friend WithEvents btnPrevDay As System.Windows.Forms.Button
End Class
