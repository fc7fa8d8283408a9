<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEvent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEvent))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tsbInsert = New System.Windows.Forms.ToolStripButton
        Me.tsbUpdate = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbMove = New System.Windows.Forms.ToolStripButton
        Me.tsbSetting = New System.Windows.Forms.ToolStripButton
        Me.uscCustomer = New TelreLin.ucSelectCustomer
        Me.gbAlermData = New System.Windows.Forms.GroupBox
        Me.dgvEvent1 = New System.Windows.Forms.DataGridView
        Me.colEvent1Id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1CustomerId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1RepeatMode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1Title = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1SDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1Detail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1TantouNames = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1Repeat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1EndRepeat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1Irregular = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1LastDay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent1CallRange = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRepeatInterval = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtEndRepeat = New System.Windows.Forms.TextBox
        Me.lblEndRepeat = New System.Windows.Forms.Label
        Me.txtDetail = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtRepeat = New System.Windows.Forms.TextBox
        Me.lblIrregular = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtTantouNames = New System.Windows.Forms.TextBox
        Me.txtSDate = New System.Windows.Forms.TextBox
        Me.lblCallRange = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.dgvIrregular = New System.Windows.Forms.DataGridView
        Me.colIrregularSDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIrregularMemo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblEvent1Count = New System.Windows.Forms.Label
        Me.tc = New System.Windows.Forms.TabControl
        Me.tpCustomer = New TelreLin.TabPageEx
        Me.tpSearch = New TelreLin.TabPageEx
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dgvEvent2 = New System.Windows.Forms.DataGridView
        Me.colEvent2Id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2CustomerId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2SDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Status = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colEvent2Year = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Month = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Day = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2CustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2TantouName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Title = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Detail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2WriterName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Irregular = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colEvent2FinishDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvent2Memo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblEvent2Count = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnEditEvent2 = New System.Windows.Forms.Button
        Me.txtEvent2SDate = New System.Windows.Forms.TextBox
        Me.txtEvent2WriterName = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtEvent2FinishDate = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtEvent2Title = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtEvent2Detail = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEvent2TantouNames = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtEvent2Memo = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnCheckAll = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.gbSearchCondition = New System.Windows.Forms.GroupBox
        Me.cmbTantou = New System.Windows.Forms.ComboBox
        Me.lblTantouName = New System.Windows.Forms.Label
        Me.chkLimit = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtKeywordTitle = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtKeywordDetail = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.chkStatus1 = New System.Windows.Forms.CheckBox
        Me.chkStatus0 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.dttSDateE = New Dsr.Controls.DateTimeTextBox
        Me.dttSDateS = New Dsr.Controls.DateTimeTextBox
        Me.ToolStrip1.SuspendLayout()
        Me.gbAlermData.SuspendLayout()
        CType(Me.dgvEvent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvIrregular, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tc.SuspendLayout()
        Me.tpCustomer.SuspendLayout()
        Me.tpSearch.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvEvent2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbSearchCondition.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbInsert, Me.tsbUpdate, Me.tsbDelete, Me.tsbMove, Me.tsbSetting})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 36)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(66, 33)
        Me.tsbExit.Text = "戻る(&X)"
        '
        'tsbInsert
        '
        Me.tsbInsert.Image = CType(resources.GetObject("tsbInsert.Image"), System.Drawing.Image)
        Me.tsbInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInsert.Name = "tsbInsert"
        Me.tsbInsert.Size = New System.Drawing.Size(94, 33)
        Me.tsbInsert.Text = "新規登録(&N)"
        '
        'tsbUpdate
        '
        Me.tsbUpdate.Enabled = False
        Me.tsbUpdate.Image = CType(resources.GetObject("tsbUpdate.Image"), System.Drawing.Image)
        Me.tsbUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUpdate.Name = "tsbUpdate"
        Me.tsbUpdate.Size = New System.Drawing.Size(68, 33)
        Me.tsbUpdate.Text = "修正(&E)"
        '
        'tsbDelete
        '
        Me.tsbDelete.Enabled = False
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 33)
        Me.tsbDelete.Text = "削除(&D)"
        '
        'tsbMove
        '
        Me.tsbMove.Enabled = False
        Me.tsbMove.Image = CType(resources.GetObject("tsbMove.Image"), System.Drawing.Image)
        Me.tsbMove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMove.Name = "tsbMove"
        Me.tsbMove.Size = New System.Drawing.Size(97, 33)
        Me.tsbMove.Text = "顧客データ(&C)"
        '
        'tsbSetting
        '
        Me.tsbSetting.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSetting.Image = CType(resources.GetObject("tsbSetting.Image"), System.Drawing.Image)
        Me.tsbSetting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSetting.Name = "tsbSetting"
        Me.tsbSetting.Size = New System.Drawing.Size(93, 33)
        Me.tsbSetting.Text = "通知設定(&S)"
        '
        'uscCustomer
        '
        Me.uscCustomer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.uscCustomer.BackColor = System.Drawing.Color.Transparent
        Me.uscCustomer.Location = New System.Drawing.Point(6, 6)
        Me.uscCustomer.MultiSelect = False
        Me.uscCustomer.Name = "uscCustomer"
        Me.uscCustomer.Size = New System.Drawing.Size(400, 596)
        Me.uscCustomer.TabIndex = 2
        '
        'gbAlermData
        '
        Me.gbAlermData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbAlermData.Controls.Add(Me.dgvEvent1)
        Me.gbAlermData.Controls.Add(Me.txtEndRepeat)
        Me.gbAlermData.Controls.Add(Me.lblEndRepeat)
        Me.gbAlermData.Controls.Add(Me.txtDetail)
        Me.gbAlermData.Controls.Add(Me.Label12)
        Me.gbAlermData.Controls.Add(Me.txtTitle)
        Me.gbAlermData.Controls.Add(Me.Label11)
        Me.gbAlermData.Controls.Add(Me.txtRepeat)
        Me.gbAlermData.Controls.Add(Me.lblIrregular)
        Me.gbAlermData.Controls.Add(Me.Label8)
        Me.gbAlermData.Controls.Add(Me.txtTantouNames)
        Me.gbAlermData.Controls.Add(Me.txtSDate)
        Me.gbAlermData.Controls.Add(Me.lblCallRange)
        Me.gbAlermData.Controls.Add(Me.Label1)
        Me.gbAlermData.Controls.Add(Me.Label7)
        Me.gbAlermData.Controls.Add(Me.dgvIrregular)
        Me.gbAlermData.Controls.Add(Me.lblEvent1Count)
        Me.gbAlermData.Location = New System.Drawing.Point(412, 6)
        Me.gbAlermData.Name = "gbAlermData"
        Me.gbAlermData.Size = New System.Drawing.Size(582, 596)
        Me.gbAlermData.TabIndex = 3
        Me.gbAlermData.TabStop = False
        Me.gbAlermData.Text = "お知らせ 設定一覧"
        '
        'dgvEvent1
        '
        Me.dgvEvent1.AllowUserToAddRows = False
        Me.dgvEvent1.AllowUserToDeleteRows = False
        Me.dgvEvent1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        Me.dgvEvent1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEvent1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvEvent1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvEvent1.ColumnHeadersHeight = 25
        Me.dgvEvent1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEvent1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEvent1Id, Me.colEvent1CustomerId, Me.colEvent1RepeatMode, Me.colEvent1No, Me.colEvent1Title, Me.colEvent1SDate, Me.colEvent1Detail, Me.colEvent1TantouNames, Me.colEvent1Repeat, Me.colEvent1EndRepeat, Me.colEvent1Irregular, Me.colEvent1LastDay, Me.colEvent1CallRange, Me.colRepeatInterval})
        Me.dgvEvent1.Location = New System.Drawing.Point(6, 33)
        Me.dgvEvent1.MultiSelect = False
        Me.dgvEvent1.Name = "dgvEvent1"
        Me.dgvEvent1.ReadOnly = True
        Me.dgvEvent1.RowHeadersVisible = False
        Me.dgvEvent1.RowTemplate.Height = 21
        Me.dgvEvent1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEvent1.Size = New System.Drawing.Size(570, 231)
        Me.dgvEvent1.TabIndex = 0
        '
        'colEvent1Id
        '
        Me.colEvent1Id.HeaderText = "*****AlermId"
        Me.colEvent1Id.Name = "colEvent1Id"
        Me.colEvent1Id.ReadOnly = True
        Me.colEvent1Id.Visible = False
        '
        'colEvent1CustomerId
        '
        Me.colEvent1CustomerId.HeaderText = "*****CustomerId"
        Me.colEvent1CustomerId.Name = "colEvent1CustomerId"
        Me.colEvent1CustomerId.ReadOnly = True
        Me.colEvent1CustomerId.Visible = False
        '
        'colEvent1RepeatMode
        '
        Me.colEvent1RepeatMode.HeaderText = "*****RepeatMode"
        Me.colEvent1RepeatMode.Name = "colEvent1RepeatMode"
        Me.colEvent1RepeatMode.ReadOnly = True
        Me.colEvent1RepeatMode.Visible = False
        '
        'colEvent1No
        '
        Me.colEvent1No.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colEvent1No.DefaultCellStyle = DataGridViewCellStyle12
        Me.colEvent1No.HeaderText = ""
        Me.colEvent1No.Name = "colEvent1No"
        Me.colEvent1No.ReadOnly = True
        Me.colEvent1No.Width = 19
        '
        'colEvent1Title
        '
        Me.colEvent1Title.HeaderText = "概要"
        Me.colEvent1Title.Name = "colEvent1Title"
        Me.colEvent1Title.ReadOnly = True
        '
        'colEvent1SDate
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colEvent1SDate.DefaultCellStyle = DataGridViewCellStyle13
        Me.colEvent1SDate.HeaderText = "実施日"
        Me.colEvent1SDate.Name = "colEvent1SDate"
        Me.colEvent1SDate.ReadOnly = True
        '
        'colEvent1Detail
        '
        Me.colEvent1Detail.HeaderText = "お知らせ内容"
        Me.colEvent1Detail.Name = "colEvent1Detail"
        Me.colEvent1Detail.ReadOnly = True
        Me.colEvent1Detail.Width = 253
        '
        'colEvent1TantouNames
        '
        Me.colEvent1TantouNames.HeaderText = "担当者"
        Me.colEvent1TantouNames.Name = "colEvent1TantouNames"
        Me.colEvent1TantouNames.ReadOnly = True
        '
        'colEvent1Repeat
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colEvent1Repeat.DefaultCellStyle = DataGridViewCellStyle14
        Me.colEvent1Repeat.HeaderText = "繰り返し"
        Me.colEvent1Repeat.Name = "colEvent1Repeat"
        Me.colEvent1Repeat.ReadOnly = True
        Me.colEvent1Repeat.Width = 70
        '
        'colEvent1EndRepeat
        '
        Me.colEvent1EndRepeat.HeaderText = "*****EndRepeat"
        Me.colEvent1EndRepeat.Name = "colEvent1EndRepeat"
        Me.colEvent1EndRepeat.ReadOnly = True
        Me.colEvent1EndRepeat.Visible = False
        '
        'colEvent1Irregular
        '
        Me.colEvent1Irregular.HeaderText = "*****Irregular"
        Me.colEvent1Irregular.Name = "colEvent1Irregular"
        Me.colEvent1Irregular.ReadOnly = True
        Me.colEvent1Irregular.Visible = False
        '
        'colEvent1LastDay
        '
        Me.colEvent1LastDay.HeaderText = "*****LAST_DAY"
        Me.colEvent1LastDay.Name = "colEvent1LastDay"
        Me.colEvent1LastDay.ReadOnly = True
        Me.colEvent1LastDay.Visible = False
        '
        'colEvent1CallRange
        '
        Me.colEvent1CallRange.HeaderText = "*****CALL_RANGE"
        Me.colEvent1CallRange.Name = "colEvent1CallRange"
        Me.colEvent1CallRange.ReadOnly = True
        Me.colEvent1CallRange.Visible = False
        '
        'colRepeatInterval
        '
        Me.colRepeatInterval.HeaderText = "*****RepeatInterval"
        Me.colRepeatInterval.Name = "colRepeatInterval"
        Me.colRepeatInterval.ReadOnly = True
        Me.colRepeatInterval.Visible = False
        '
        'txtEndRepeat
        '
        Me.txtEndRepeat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtEndRepeat.Location = New System.Drawing.Point(252, 295)
        Me.txtEndRepeat.Name = "txtEndRepeat"
        Me.txtEndRepeat.ReadOnly = True
        Me.txtEndRepeat.Size = New System.Drawing.Size(100, 19)
        Me.txtEndRepeat.TabIndex = 3
        '
        'lblEndRepeat
        '
        Me.lblEndRepeat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEndRepeat.AutoSize = True
        Me.lblEndRepeat.Location = New System.Drawing.Point(164, 298)
        Me.lblEndRepeat.Name = "lblEndRepeat"
        Me.lblEndRepeat.Size = New System.Drawing.Size(88, 12)
        Me.lblEndRepeat.TabIndex = 3
        Me.lblEndRepeat.Text = "繰り返し終了日："
        '
        'txtDetail
        '
        Me.txtDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetail.Location = New System.Drawing.Point(58, 345)
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ReadOnly = True
        Me.txtDetail.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDetail.Size = New System.Drawing.Size(518, 245)
        Me.txtDetail.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 348)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 12)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "内容："
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Location = New System.Drawing.Point(58, 320)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        Me.txtTitle.Size = New System.Drawing.Size(518, 19)
        Me.txtTitle.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(23, 323)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 12)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "概要："
        '
        'txtRepeat
        '
        Me.txtRepeat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRepeat.Location = New System.Drawing.Point(58, 295)
        Me.txtRepeat.Name = "txtRepeat"
        Me.txtRepeat.ReadOnly = True
        Me.txtRepeat.Size = New System.Drawing.Size(100, 19)
        Me.txtRepeat.TabIndex = 2
        '
        'lblIrregular
        '
        Me.lblIrregular.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIrregular.AutoSize = True
        Me.lblIrregular.Location = New System.Drawing.Point(364, 298)
        Me.lblIrregular.Name = "lblIrregular"
        Me.lblIrregular.Size = New System.Drawing.Size(47, 12)
        Me.lblIrregular.TabIndex = 3
        Me.lblIrregular.Text = "不定期："
        Me.lblIrregular.Visible = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 298)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "繰り返し："
        '
        'txtTantouNames
        '
        Me.txtTantouNames.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTantouNames.Location = New System.Drawing.Point(411, 270)
        Me.txtTantouNames.Name = "txtTantouNames"
        Me.txtTantouNames.ReadOnly = True
        Me.txtTantouNames.Size = New System.Drawing.Size(165, 19)
        Me.txtTantouNames.TabIndex = 1
        '
        'txtSDate
        '
        Me.txtSDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSDate.Location = New System.Drawing.Point(58, 270)
        Me.txtSDate.Name = "txtSDate"
        Me.txtSDate.ReadOnly = True
        Me.txtSDate.Size = New System.Drawing.Size(100, 19)
        Me.txtSDate.TabIndex = 1
        '
        'lblCallRange
        '
        Me.lblCallRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCallRange.AutoSize = True
        Me.lblCallRange.Location = New System.Drawing.Point(164, 273)
        Me.lblCallRange.Name = "lblCallRange"
        Me.lblCallRange.Size = New System.Drawing.Size(156, 12)
        Me.lblCallRange.TabIndex = 3
        Me.lblCallRange.Text = "通知設定：20日前から通知する"
        Me.lblCallRange.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(364, 273)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "担当者："
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 273)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 12)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "実施日："
        '
        'dgvIrregular
        '
        Me.dgvIrregular.AllowUserToAddRows = False
        Me.dgvIrregular.AllowUserToDeleteRows = False
        Me.dgvIrregular.AllowUserToResizeColumns = False
        Me.dgvIrregular.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.Honeydew
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        Me.dgvIrregular.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvIrregular.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvIrregular.ColumnHeadersHeight = 25
        Me.dgvIrregular.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvIrregular.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIrregularSDate, Me.colIrregularMemo})
        Me.dgvIrregular.Location = New System.Drawing.Point(366, 320)
        Me.dgvIrregular.MultiSelect = False
        Me.dgvIrregular.Name = "dgvIrregular"
        Me.dgvIrregular.ReadOnly = True
        Me.dgvIrregular.RowHeadersVisible = False
        Me.dgvIrregular.RowTemplate.Height = 21
        Me.dgvIrregular.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvIrregular.Size = New System.Drawing.Size(210, 270)
        Me.dgvIrregular.TabIndex = 6
        Me.dgvIrregular.Visible = False
        '
        'colIrregularSDate
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colIrregularSDate.DefaultCellStyle = DataGridViewCellStyle16
        Me.colIrregularSDate.HeaderText = "予定日"
        Me.colIrregularSDate.Name = "colIrregularSDate"
        Me.colIrregularSDate.ReadOnly = True
        Me.colIrregularSDate.Width = 80
        '
        'colIrregularMemo
        '
        Me.colIrregularMemo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colIrregularMemo.HeaderText = "メモ"
        Me.colIrregularMemo.Name = "colIrregularMemo"
        Me.colIrregularMemo.ReadOnly = True
        '
        'lblEvent1Count
        '
        Me.lblEvent1Count.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEvent1Count.Location = New System.Drawing.Point(426, 18)
        Me.lblEvent1Count.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblEvent1Count.Name = "lblEvent1Count"
        Me.lblEvent1Count.Size = New System.Drawing.Size(150, 12)
        Me.lblEvent1Count.TabIndex = 1
        Me.lblEvent1Count.Text = "表示件数 0 件"
        Me.lblEvent1Count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpCustomer)
        Me.tc.Controls.Add(Me.tpSearch)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.ItemSize = New System.Drawing.Size(100, 30)
        Me.tc.Location = New System.Drawing.Point(0, 36)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(1008, 646)
        Me.tc.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tc.TabIndex = 4
        '
        'tpCustomer
        '
        Me.tpCustomer.Controls.Add(Me.gbAlermData)
        Me.tpCustomer.Controls.Add(Me.uscCustomer)
        Me.tpCustomer.Location = New System.Drawing.Point(4, 34)
        Me.tpCustomer.Name = "tpCustomer"
        Me.tpCustomer.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCustomer.Size = New System.Drawing.Size(1000, 608)
        Me.tpCustomer.TabIndex = 0
        Me.tpCustomer.Text = "顧客別データ"
        Me.tpCustomer.UseVisualStyleBackColor = True
        '
        'tpSearch
        '
        Me.tpSearch.Controls.Add(Me.GroupBox2)
        Me.tpSearch.Controls.Add(Me.GroupBox3)
        Me.tpSearch.Location = New System.Drawing.Point(4, 34)
        Me.tpSearch.Name = "tpSearch"
        Me.tpSearch.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSearch.Size = New System.Drawing.Size(1000, 608)
        Me.tpSearch.TabIndex = 1
        Me.tpSearch.Text = "詳細検索"
        Me.tpSearch.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.dgvEvent2)
        Me.GroupBox2.Controls.Add(Me.lblEvent2Count)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Location = New System.Drawing.Point(412, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(582, 596)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "お知らせ 予定一覧"
        '
        'dgvEvent2
        '
        Me.dgvEvent2.AllowUserToAddRows = False
        Me.dgvEvent2.AllowUserToDeleteRows = False
        Me.dgvEvent2.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.Honeydew
        Me.dgvEvent2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvEvent2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvEvent2.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvEvent2.ColumnHeadersHeight = 25
        Me.dgvEvent2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvEvent2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEvent2Id, Me.colEvent2CustomerId, Me.colEvent2SDate, Me.colEvent2Status, Me.colEvent2Year, Me.colEvent2Month, Me.colEvent2Day, Me.colEvent2CustomerName, Me.colEvent2TantouName, Me.colEvent2Title, Me.colEvent2Detail, Me.colEvent2WriterName, Me.colEvent2Irregular, Me.colEvent2FinishDate, Me.colEvent2Memo})
        Me.dgvEvent2.Location = New System.Drawing.Point(6, 33)
        Me.dgvEvent2.MultiSelect = False
        Me.dgvEvent2.Name = "dgvEvent2"
        Me.dgvEvent2.RowHeadersVisible = False
        Me.dgvEvent2.RowTemplate.Height = 21
        Me.dgvEvent2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEvent2.Size = New System.Drawing.Size(570, 282)
        Me.dgvEvent2.TabIndex = 0
        '
        'colEvent2Id
        '
        Me.colEvent2Id.HeaderText = "*****EventId"
        Me.colEvent2Id.Name = "colEvent2Id"
        Me.colEvent2Id.Visible = False
        '
        'colEvent2CustomerId
        '
        Me.colEvent2CustomerId.HeaderText = "*****CustomerId"
        Me.colEvent2CustomerId.Name = "colEvent2CustomerId"
        Me.colEvent2CustomerId.Visible = False
        '
        'colEvent2SDate
        '
        Me.colEvent2SDate.HeaderText = "*****SDATE"
        Me.colEvent2SDate.Name = "colEvent2SDate"
        Me.colEvent2SDate.Visible = False
        '
        'colEvent2Status
        '
        Me.colEvent2Status.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colEvent2Status.HeaderText = "済"
        Me.colEvent2Status.Name = "colEvent2Status"
        Me.colEvent2Status.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colEvent2Status.Width = 23
        '
        'colEvent2Year
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.colEvent2Year.DefaultCellStyle = DataGridViewCellStyle18
        Me.colEvent2Year.HeaderText = "年"
        Me.colEvent2Year.Name = "colEvent2Year"
        Me.colEvent2Year.ReadOnly = True
        Me.colEvent2Year.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2Year.Width = 55
        '
        'colEvent2Month
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.colEvent2Month.DefaultCellStyle = DataGridViewCellStyle19
        Me.colEvent2Month.HeaderText = "月"
        Me.colEvent2Month.Name = "colEvent2Month"
        Me.colEvent2Month.ReadOnly = True
        Me.colEvent2Month.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2Month.Width = 45
        '
        'colEvent2Day
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.colEvent2Day.DefaultCellStyle = DataGridViewCellStyle20
        Me.colEvent2Day.HeaderText = "日"
        Me.colEvent2Day.Name = "colEvent2Day"
        Me.colEvent2Day.ReadOnly = True
        Me.colEvent2Day.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2Day.Width = 45
        '
        'colEvent2CustomerName
        '
        Me.colEvent2CustomerName.HeaderText = "顧客名"
        Me.colEvent2CustomerName.Name = "colEvent2CustomerName"
        Me.colEvent2CustomerName.ReadOnly = True
        Me.colEvent2CustomerName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2CustomerName.Width = 105
        '
        'colEvent2TantouName
        '
        Me.colEvent2TantouName.HeaderText = "担当者"
        Me.colEvent2TantouName.Name = "colEvent2TantouName"
        Me.colEvent2TantouName.ReadOnly = True
        Me.colEvent2TantouName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colEvent2Title
        '
        Me.colEvent2Title.HeaderText = "概要"
        Me.colEvent2Title.Name = "colEvent2Title"
        Me.colEvent2Title.ReadOnly = True
        Me.colEvent2Title.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2Title.Width = 130
        '
        'colEvent2Detail
        '
        Me.colEvent2Detail.HeaderText = "お知らせ内容"
        Me.colEvent2Detail.Name = "colEvent2Detail"
        Me.colEvent2Detail.ReadOnly = True
        Me.colEvent2Detail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEvent2Detail.Width = 130
        '
        'colEvent2WriterName
        '
        Me.colEvent2WriterName.HeaderText = "完了報告者"
        Me.colEvent2WriterName.Name = "colEvent2WriterName"
        Me.colEvent2WriterName.ReadOnly = True
        Me.colEvent2WriterName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colEvent2Irregular
        '
        Me.colEvent2Irregular.HeaderText = "*****IsIrregular"
        Me.colEvent2Irregular.Name = "colEvent2Irregular"
        Me.colEvent2Irregular.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colEvent2Irregular.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colEvent2Irregular.Visible = False
        '
        'colEvent2FinishDate
        '
        Me.colEvent2FinishDate.HeaderText = "*****FINISH_DATE"
        Me.colEvent2FinishDate.Name = "colEvent2FinishDate"
        Me.colEvent2FinishDate.Visible = False
        '
        'colEvent2Memo
        '
        Me.colEvent2Memo.HeaderText = "*****MEMO"
        Me.colEvent2Memo.Name = "colEvent2Memo"
        Me.colEvent2Memo.Visible = False
        '
        'lblEvent2Count
        '
        Me.lblEvent2Count.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEvent2Count.Location = New System.Drawing.Point(426, 18)
        Me.lblEvent2Count.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblEvent2Count.Name = "lblEvent2Count"
        Me.lblEvent2Count.Size = New System.Drawing.Size(150, 12)
        Me.lblEvent2Count.TabIndex = 1
        Me.lblEvent2Count.Text = "表示件数 0 件"
        Me.lblEvent2Count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnEditEvent2)
        Me.Panel1.Controls.Add(Me.txtEvent2SDate)
        Me.Panel1.Controls.Add(Me.txtEvent2WriterName)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.txtEvent2FinishDate)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtEvent2Title)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtEvent2Detail)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtEvent2TantouNames)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtEvent2Memo)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 321)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(576, 272)
        Me.Panel1.TabIndex = 12
        '
        'btnEditEvent2
        '
        Me.btnEditEvent2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditEvent2.Location = New System.Drawing.Point(385, 244)
        Me.btnEditEvent2.Name = "btnEditEvent2"
        Me.btnEditEvent2.Size = New System.Drawing.Size(60, 23)
        Me.btnEditEvent2.TabIndex = 11
        Me.btnEditEvent2.Text = "変更"
        Me.btnEditEvent2.UseVisualStyleBackColor = True
        '
        'txtEvent2SDate
        '
        Me.txtEvent2SDate.Location = New System.Drawing.Point(62, 3)
        Me.txtEvent2SDate.Name = "txtEvent2SDate"
        Me.txtEvent2SDate.ReadOnly = True
        Me.txtEvent2SDate.Size = New System.Drawing.Size(97, 19)
        Me.txtEvent2SDate.TabIndex = 1
        '
        'txtEvent2WriterName
        '
        Me.txtEvent2WriterName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtEvent2WriterName.Location = New System.Drawing.Point(259, 246)
        Me.txtEvent2WriterName.Name = "txtEvent2WriterName"
        Me.txtEvent2WriterName.ReadOnly = True
        Me.txtEvent2WriterName.Size = New System.Drawing.Size(120, 19)
        Me.txtEvent2WriterName.TabIndex = 10
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(15, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 12)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "予定日："
        '
        'txtEvent2FinishDate
        '
        Me.txtEvent2FinishDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtEvent2FinishDate.Location = New System.Drawing.Point(62, 246)
        Me.txtEvent2FinishDate.Name = "txtEvent2FinishDate"
        Me.txtEvent2FinishDate.ReadOnly = True
        Me.txtEvent2FinishDate.Size = New System.Drawing.Size(120, 19)
        Me.txtEvent2FinishDate.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(188, 249)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "完了報告者："
        '
        'txtEvent2Title
        '
        Me.txtEvent2Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEvent2Title.Location = New System.Drawing.Point(62, 28)
        Me.txtEvent2Title.Name = "txtEvent2Title"
        Me.txtEvent2Title.ReadOnly = True
        Me.txtEvent2Title.Size = New System.Drawing.Size(509, 19)
        Me.txtEvent2Title.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 249)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "完了日時："
        '
        'txtEvent2Detail
        '
        Me.txtEvent2Detail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEvent2Detail.Location = New System.Drawing.Point(62, 53)
        Me.txtEvent2Detail.Multiline = True
        Me.txtEvent2Detail.Name = "txtEvent2Detail"
        Me.txtEvent2Detail.ReadOnly = True
        Me.txtEvent2Detail.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtEvent2Detail.Size = New System.Drawing.Size(509, 100)
        Me.txtEvent2Detail.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(171, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "担当者："
        '
        'txtEvent2TantouNames
        '
        Me.txtEvent2TantouNames.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEvent2TantouNames.Location = New System.Drawing.Point(218, 3)
        Me.txtEvent2TantouNames.Name = "txtEvent2TantouNames"
        Me.txtEvent2TantouNames.ReadOnly = True
        Me.txtEvent2TantouNames.Size = New System.Drawing.Size(353, 19)
        Me.txtEvent2TantouNames.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(27, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 12)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "概要："
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(34, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "メモ："
        '
        'txtEvent2Memo
        '
        Me.txtEvent2Memo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEvent2Memo.Location = New System.Drawing.Point(62, 159)
        Me.txtEvent2Memo.Multiline = True
        Me.txtEvent2Memo.Name = "txtEvent2Memo"
        Me.txtEvent2Memo.ReadOnly = True
        Me.txtEvent2Memo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtEvent2Memo.Size = New System.Drawing.Size(509, 81)
        Me.txtEvent2Memo.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(27, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 12)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "内容："
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnClear)
        Me.GroupBox3.Controls.Add(Me.btnCheckAll)
        Me.GroupBox3.Controls.Add(Me.btnSearch)
        Me.GroupBox3.Controls.Add(Me.gbSearchCondition)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(400, 596)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "お知らせデータ　抽出"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(314, 328)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 34)
        Me.btnClear.TabIndex = 2
        Me.btnClear.Text = "リセット"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnCheckAll
        '
        Me.btnCheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCheckAll.Location = New System.Drawing.Point(294, 556)
        Me.btnCheckAll.Name = "btnCheckAll"
        Me.btnCheckAll.Size = New System.Drawing.Size(100, 34)
        Me.btnCheckAll.TabIndex = 3
        Me.btnCheckAll.Text = "すべて済にする"
        Me.btnCheckAll.UseVisualStyleBackColor = True
        Me.btnCheckAll.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(228, 328)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(80, 34)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'gbSearchCondition
        '
        Me.gbSearchCondition.Controls.Add(Me.cmbTantou)
        Me.gbSearchCondition.Controls.Add(Me.lblTantouName)
        Me.gbSearchCondition.Controls.Add(Me.chkLimit)
        Me.gbSearchCondition.Controls.Add(Me.GroupBox4)
        Me.gbSearchCondition.Controls.Add(Me.chkStatus1)
        Me.gbSearchCondition.Controls.Add(Me.chkStatus0)
        Me.gbSearchCondition.Controls.Add(Me.Label13)
        Me.gbSearchCondition.Controls.Add(Me.Label24)
        Me.gbSearchCondition.Controls.Add(Me.Label15)
        Me.gbSearchCondition.Controls.Add(Me.Label14)
        Me.gbSearchCondition.Controls.Add(Me.dttSDateE)
        Me.gbSearchCondition.Controls.Add(Me.dttSDateS)
        Me.gbSearchCondition.Location = New System.Drawing.Point(6, 18)
        Me.gbSearchCondition.Name = "gbSearchCondition"
        Me.gbSearchCondition.Size = New System.Drawing.Size(388, 304)
        Me.gbSearchCondition.TabIndex = 0
        Me.gbSearchCondition.TabStop = False
        Me.gbSearchCondition.Text = "条件"
        '
        'cmbTantou
        '
        Me.cmbTantou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTantou.FormattingEnabled = True
        Me.cmbTantou.Location = New System.Drawing.Point(97, 196)
        Me.cmbTantou.Name = "cmbTantou"
        Me.cmbTantou.Size = New System.Drawing.Size(120, 20)
        Me.cmbTantou.TabIndex = 9
        '
        'lblTantouName
        '
        Me.lblTantouName.AutoSize = True
        Me.lblTantouName.Location = New System.Drawing.Point(44, 200)
        Me.lblTantouName.Name = "lblTantouName"
        Me.lblTantouName.Size = New System.Drawing.Size(47, 12)
        Me.lblTantouName.TabIndex = 8
        Me.lblTantouName.Text = "担当者："
        '
        'chkLimit
        '
        Me.chkLimit.Checked = True
        Me.chkLimit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLimit.Location = New System.Drawing.Point(97, 260)
        Me.chkLimit.Name = "chkLimit"
        Me.chkLimit.Size = New System.Drawing.Size(118, 30)
        Me.chkLimit.TabIndex = 4
        Me.chkLimit.Text = "500件まで表示する"
        Me.chkLimit.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtKeywordTitle)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtKeywordDetail)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 70)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(376, 110)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "キーワード検索"
        '
        'txtKeywordTitle
        '
        Me.txtKeywordTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKeywordTitle.Location = New System.Drawing.Point(91, 27)
        Me.txtKeywordTitle.Name = "txtKeywordTitle"
        Me.txtKeywordTitle.Size = New System.Drawing.Size(225, 19)
        Me.txtKeywordTitle.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(50, 30)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "概要："
        '
        'txtKeywordDetail
        '
        Me.txtKeywordDetail.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKeywordDetail.Location = New System.Drawing.Point(91, 67)
        Me.txtKeywordDetail.Name = "txtKeywordDetail"
        Me.txtKeywordDetail.Size = New System.Drawing.Size(225, 19)
        Me.txtKeywordDetail.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(316, 30)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "を含む"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 70)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 12)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "お知らせ内容："
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(316, 70)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 12)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "を含む"
        '
        'chkStatus1
        '
        Me.chkStatus1.Location = New System.Drawing.Point(137, 229)
        Me.chkStatus1.Name = "chkStatus1"
        Me.chkStatus1.Size = New System.Drawing.Size(40, 24)
        Me.chkStatus1.TabIndex = 4
        Me.chkStatus1.Text = "済"
        Me.chkStatus1.UseVisualStyleBackColor = True
        '
        'chkStatus0
        '
        Me.chkStatus0.Checked = True
        Me.chkStatus0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatus0.Location = New System.Drawing.Point(97, 229)
        Me.chkStatus0.Name = "chkStatus0"
        Me.chkStatus0.Size = New System.Drawing.Size(40, 24)
        Me.chkStatus0.TabIndex = 3
        Me.chkStatus0.Text = "未"
        Me.chkStatus0.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(32, 269)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "表示件数："
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(32, 235)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 12)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "完了状態："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(227, 30)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "～"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(44, 30)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "予定日："
        '
        'dttSDateE
        '
        Me.dttSDateE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSDateE.Location = New System.Drawing.Point(244, 25)
        Me.dttSDateE.MaskedFormat = "yyyy/MM/dd"
        Me.dttSDateE.Name = "dttSDateE"
        Me.dttSDateE.ReadOnly = False
        Me.dttSDateE.Size = New System.Drawing.Size(130, 23)
        Me.dttSDateE.TabIndex = 1
        '
        'dttSDateS
        '
        Me.dttSDateS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSDateS.Location = New System.Drawing.Point(97, 25)
        Me.dttSDateS.MaskedFormat = "yyyy/MM/dd"
        Me.dttSDateS.Name = "dttSDateS"
        Me.dttSDateS.ReadOnly = False
        Me.dttSDateS.Size = New System.Drawing.Size(130, 23)
        Me.dttSDateS.TabIndex = 0
        '
        'FormEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1008, 682)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.ToolStrip1)
        Me.HideOwner = True
        Me.MinimizeBox = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FormEvent"
        Me.ShowInTaskbar = True
        Me.Text = "お知らせ一覧"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gbAlermData.ResumeLayout(False)
        Me.gbAlermData.PerformLayout()
        CType(Me.dgvEvent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvIrregular, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tc.ResumeLayout(False)
        Me.tpCustomer.ResumeLayout(False)
        Me.tpSearch.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvEvent2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.gbSearchCondition.ResumeLayout(False)
        Me.gbSearchCondition.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbInsert As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents uscCustomer As TelreLin.ucSelectCustomer
    Friend WithEvents gbAlermData As System.Windows.Forms.GroupBox
    Friend WithEvents dgvEvent1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtEndRepeat As System.Windows.Forms.TextBox
    Friend WithEvents lblEndRepeat As System.Windows.Forms.Label
    Friend WithEvents txtDetail As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRepeat As System.Windows.Forms.TextBox
    Friend WithEvents lblIrregular As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSDate As System.Windows.Forms.TextBox
    Friend WithEvents lblCallRange As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dgvIrregular As System.Windows.Forms.DataGridView
    Friend WithEvents lblEvent1Count As System.Windows.Forms.Label
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents tpCustomer As TelreLin.TabPageEx
    Friend WithEvents tpSearch As TelreLin.TabPageEx
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnCheckAll As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents gbSearchCondition As System.Windows.Forms.GroupBox
    Friend WithEvents chkLimit As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtKeywordTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtKeywordDetail As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkStatus1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatus0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dttSDateE As Dsr.Controls.DateTimeTextBox
    Friend WithEvents dttSDateS As Dsr.Controls.DateTimeTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEvent2Detail As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtEvent2Title As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtEvent2SDate As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents dgvEvent2 As System.Windows.Forms.DataGridView
    Friend WithEvents lblEvent2Count As System.Windows.Forms.Label
    Friend WithEvents tsbMove As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSetting As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtTantouNames As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEvent2TantouNames As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbTantou As System.Windows.Forms.ComboBox
    Friend WithEvents lblTantouName As System.Windows.Forms.Label
    Friend WithEvents txtEvent2FinishDate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEvent2Memo As System.Windows.Forms.TextBox
    Friend WithEvents btnEditEvent2 As System.Windows.Forms.Button
    Friend WithEvents txtEvent2WriterName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents colEvent1Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1CustomerId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1RepeatMode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1SDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1Detail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1TantouNames As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1Repeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1EndRepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1Irregular As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1LastDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent1CallRange As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRepeatInterval As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIrregularSDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIrregularMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2CustomerId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2SDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Status As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colEvent2Year As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Month As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Day As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2CustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2TantouName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Detail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2WriterName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Irregular As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colEvent2FinishDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvent2Memo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
