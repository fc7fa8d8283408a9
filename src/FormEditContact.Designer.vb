<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormEditContact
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEditContact))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.tsbViewMode = New System.Windows.Forms.ToolStripSplitButton
        Me.tsbSinglePain = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbDoublePain = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbFullView = New System.Windows.Forms.ToolStripButton
        Me.dgv = New System.Windows.Forms.DataGridView
        Me.colSDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBodyTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTantouName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.scBody = New System.Windows.Forms.SplitContainer
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.tsbNew = New System.Windows.Forms.ToolStripButton
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton
        Me.tsbDel = New System.Windows.Forms.ToolStripButton
        Me.btnInsertHeader = New System.Windows.Forms.Button
        Me.txtDetail = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbTantou1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbSDateMinute = New System.Windows.Forms.ComboBox
        Me.cmbSDateHour = New System.Windows.Forms.ComboBox
        Me.dttSDate = New Dsr.Controls.DateTimeTextBox
        Me.uaAttachment = New TelreLin.ucAttachment
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.cmbContactFolder = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSelectTantou = New System.Windows.Forms.Button
        Me.txtTantouNames = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbOfficialName = New System.Windows.Forms.ComboBox
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.btnSelectCustomer = New System.Windows.Forms.Button
        Me.txtCustomerName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlEdit = New System.Windows.Forms.Panel
        Me.pnlFooter = New System.Windows.Forms.Panel
        Me.dttLimitDate = New Dsr.Controls.DateTimeTextBox
        Me.rdoStatus1 = New System.Windows.Forms.RadioButton
        Me.rdoStatus0 = New System.Windows.Forms.RadioButton
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.pnlFinishDate = New System.Windows.Forms.Panel
        Me.dttFinishDate = New Dsr.Controls.DateTimeTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbFinishHour = New System.Windows.Forms.ComboBox
        Me.cmbFinishMinute = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.pnlFullView = New System.Windows.Forms.Panel
        Me.wbFullView = New System.Windows.Forms.WebBrowser
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scBody.Panel1.SuspendLayout()
        Me.scBody.Panel2.SuspendLayout()
        Me.scBody.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlEdit.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.pnlFinishDate.SuspendLayout()
        Me.pnlFullView.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave, Me.tsbViewMode, Me.tsbFullView})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(864, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(66, 22)
        Me.tsbExit.Text = "戻る(&X)"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 22)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.Visible = False
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(69, 22)
        Me.tsbSave.Text = "保存(&S)"
        '
        'tsbViewMode
        '
        Me.tsbViewMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSinglePain, Me.tsbDoublePain})
        Me.tsbViewMode.Image = CType(resources.GetObject("tsbViewMode.Image"), System.Drawing.Image)
        Me.tsbViewMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewMode.Name = "tsbViewMode"
        Me.tsbViewMode.Size = New System.Drawing.Size(117, 22)
        Me.tsbViewMode.Text = "記録者表示(&V)"
        '
        'tsbSinglePain
        '
        Me.tsbSinglePain.Name = "tsbSinglePain"
        Me.tsbSinglePain.Size = New System.Drawing.Size(128, 22)
        Me.tsbSinglePain.Text = "非表示(&S)"
        '
        'tsbDoublePain
        '
        Me.tsbDoublePain.Checked = True
        Me.tsbDoublePain.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbDoublePain.Name = "tsbDoublePain"
        Me.tsbDoublePain.Size = New System.Drawing.Size(128, 22)
        Me.tsbDoublePain.Text = "表示(&D)"
        '
        'tsbFullView
        '
        Me.tsbFullView.Image = CType(resources.GetObject("tsbFullView.Image"), System.Drawing.Image)
        Me.tsbFullView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFullView.Name = "tsbFullView"
        Me.tsbFullView.Size = New System.Drawing.Size(92, 22)
        Me.tsbFullView.Text = "全件表示(&F)"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSDate, Me.colBodyTitle, Me.colTantouName})
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(0, 0)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.Height = 21
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(278, 365)
        Me.dgv.TabIndex = 0
        '
        'colSDate
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colSDate.DefaultCellStyle = DataGridViewCellStyle1
        Me.colSDate.HeaderText = "対応日時"
        Me.colSDate.Name = "colSDate"
        Me.colSDate.ReadOnly = True
        Me.colSDate.Width = 99
        '
        'colBodyTitle
        '
        Me.colBodyTitle.HeaderText = ""
        Me.colBodyTitle.Name = "colBodyTitle"
        Me.colBodyTitle.ReadOnly = True
        '
        'colTantouName
        '
        Me.colTantouName.HeaderText = "記録者"
        Me.colTantouName.Name = "colTantouName"
        Me.colTantouName.ReadOnly = True
        Me.colTantouName.Width = 98
        '
        'scBody
        '
        Me.scBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBody.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scBody.Location = New System.Drawing.Point(0, 85)
        Me.scBody.Name = "scBody"
        '
        'scBody.Panel1
        '
        Me.scBody.Panel1.Controls.Add(Me.dgv)
        Me.scBody.Panel1.Controls.Add(Me.ToolStrip2)
        '
        'scBody.Panel2
        '
        Me.scBody.Panel2.Controls.Add(Me.btnInsertHeader)
        Me.scBody.Panel2.Controls.Add(Me.txtDetail)
        Me.scBody.Panel2.Controls.Add(Me.Label8)
        Me.scBody.Panel2.Controls.Add(Me.Label5)
        Me.scBody.Panel2.Controls.Add(Me.cmbTantou1)
        Me.scBody.Panel2.Controls.Add(Me.Label1)
        Me.scBody.Panel2.Controls.Add(Me.Label2)
        Me.scBody.Panel2.Controls.Add(Me.cmbSDateMinute)
        Me.scBody.Panel2.Controls.Add(Me.cmbSDateHour)
        Me.scBody.Panel2.Controls.Add(Me.dttSDate)
        Me.scBody.Size = New System.Drawing.Size(864, 392)
        Me.scBody.SplitterDistance = 280
        Me.scBody.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.tsbCopy, Me.tsbDel})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 365)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip2.Size = New System.Drawing.Size(278, 25)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsbNew
        '
        Me.tsbNew.Image = CType(resources.GetObject("tsbNew.Image"), System.Drawing.Image)
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(51, 22)
        Me.tsbNew.Text = "新規"
        '
        'tsbCopy
        '
        Me.tsbCopy.Image = CType(resources.GetObject("tsbCopy.Image"), System.Drawing.Image)
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(51, 22)
        Me.tsbCopy.Text = "引用"
        '
        'tsbDel
        '
        Me.tsbDel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDel.Image = CType(resources.GetObject("tsbDel.Image"), System.Drawing.Image)
        Me.tsbDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDel.Name = "tsbDel"
        Me.tsbDel.Size = New System.Drawing.Size(51, 22)
        Me.tsbDel.Text = "削除"
        '
        'btnInsertHeader
        '
        Me.btnInsertHeader.Location = New System.Drawing.Point(3, 50)
        Me.btnInsertHeader.Name = "btnInsertHeader"
        Me.btnInsertHeader.Size = New System.Drawing.Size(68, 22)
        Me.btnInsertHeader.TabIndex = 10
        Me.btnInsertHeader.Text = "ヘッダー"
        Me.btnInsertHeader.UseVisualStyleBackColor = True
        Me.btnInsertHeader.Visible = False
        '
        'txtDetail
        '
        Me.txtDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDetail.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDetail.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDetail.Location = New System.Drawing.Point(78, 32)
        Me.txtDetail.MaxLength = 15000
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDetail.Size = New System.Drawing.Size(489, 353)
        Me.txtDetail.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(37, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "内容："
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(308, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "記録者："
        '
        'cmbTantou1
        '
        Me.cmbTantou1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTantou1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTantou1.FormattingEnabled = True
        Me.cmbTantou1.Location = New System.Drawing.Point(361, 4)
        Me.cmbTantou1.Name = "cmbTantou1"
        Me.cmbTantou1.Size = New System.Drawing.Size(150, 20)
        Me.cmbTantou1.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "対応日時："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(234, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "："
        '
        'cmbSDateMinute
        '
        Me.cmbSDateMinute.FormattingEnabled = True
        Me.cmbSDateMinute.Items.AddRange(New Object() {"0", "5", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.cmbSDateMinute.Location = New System.Drawing.Point(251, 4)
        Me.cmbSDateMinute.Name = "cmbSDateMinute"
        Me.cmbSDateMinute.Size = New System.Drawing.Size(35, 20)
        Me.cmbSDateMinute.TabIndex = 4
        '
        'cmbSDateHour
        '
        Me.cmbSDateHour.FormattingEnabled = True
        Me.cmbSDateHour.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cmbSDateHour.Location = New System.Drawing.Point(193, 4)
        Me.cmbSDateHour.Name = "cmbSDateHour"
        Me.cmbSDateHour.Size = New System.Drawing.Size(35, 20)
        Me.cmbSDateHour.TabIndex = 2
        '
        'dttSDate
        '
        Me.dttSDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSDate.Location = New System.Drawing.Point(77, 3)
        Me.dttSDate.MaskedFormat = "yyyy/MM/dd"
        Me.dttSDate.Name = "dttSDate"
        Me.dttSDate.ReadOnly = False
        Me.dttSDate.Size = New System.Drawing.Size(110, 23)
        Me.dttSDate.TabIndex = 1
        '
        'uaAttachment
        '
        Me.uaAttachment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uaAttachment.IconSize = New System.Drawing.Size(32, 32)
        Me.uaAttachment.Location = New System.Drawing.Point(282, 6)
        Me.uaAttachment.Name = "uaAttachment"
        Me.uaAttachment.ReadOnly = False
        Me.uaAttachment.Size = New System.Drawing.Size(570, 88)
        Me.uaAttachment.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(207, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "関連ファイル："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(36, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 12)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "概要："
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTitle.Location = New System.Drawing.Point(77, 34)
        Me.txtTitle.MaxLength = 255
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(775, 19)
        Me.txtTitle.TabIndex = 6
        '
        'cmbContactFolder
        '
        Me.cmbContactFolder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContactFolder.FormattingEnabled = True
        Me.cmbContactFolder.Location = New System.Drawing.Point(77, 59)
        Me.cmbContactFolder.Name = "cmbContactFolder"
        Me.cmbContactFolder.Size = New System.Drawing.Size(150, 20)
        Me.cmbContactFolder.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "対応分類："
        '
        'btnSelectTantou
        '
        Me.btnSelectTantou.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectTantou.Location = New System.Drawing.Point(802, 57)
        Me.btnSelectTantou.Name = "btnSelectTantou"
        Me.btnSelectTantou.Size = New System.Drawing.Size(50, 25)
        Me.btnSelectTantou.TabIndex = 11
        Me.btnSelectTantou.Text = "選択"
        Me.btnSelectTantou.UseVisualStyleBackColor = True
        '
        'txtTantouNames
        '
        Me.txtTantouNames.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTantouNames.Location = New System.Drawing.Point(646, 60)
        Me.txtTantouNames.Name = "txtTantouNames"
        Me.txtTantouNames.ReadOnly = True
        Me.txtTantouNames.Size = New System.Drawing.Size(150, 19)
        Me.txtTantouNames.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(593, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 12)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "担当者："
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(329, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "ご担当："
        '
        'cmbOfficialName
        '
        Me.cmbOfficialName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbOfficialName.FormattingEnabled = True
        Me.cmbOfficialName.Location = New System.Drawing.Point(379, 8)
        Me.cmbOfficialName.MaxLength = 20
        Me.cmbOfficialName.Name = "cmbOfficialName"
        Me.cmbOfficialName.Size = New System.Drawing.Size(150, 20)
        Me.cmbOfficialName.TabIndex = 4
        '
        'pnlHeader
        '
        Me.pnlHeader.AutoScroll = True
        Me.pnlHeader.Controls.Add(Me.Label4)
        Me.pnlHeader.Controls.Add(Me.txtTitle)
        Me.pnlHeader.Controls.Add(Me.cmbOfficialName)
        Me.pnlHeader.Controls.Add(Me.Label7)
        Me.pnlHeader.Controls.Add(Me.btnSelectCustomer)
        Me.pnlHeader.Controls.Add(Me.btnSelectTantou)
        Me.pnlHeader.Controls.Add(Me.Label6)
        Me.pnlHeader.Controls.Add(Me.txtCustomerName)
        Me.pnlHeader.Controls.Add(Me.txtTantouNames)
        Me.pnlHeader.Controls.Add(Me.Label3)
        Me.pnlHeader.Controls.Add(Me.cmbContactFolder)
        Me.pnlHeader.Controls.Add(Me.Label12)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(864, 85)
        Me.pnlHeader.TabIndex = 0
        '
        'btnSelectCustomer
        '
        Me.btnSelectCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectCustomer.Location = New System.Drawing.Point(263, 6)
        Me.btnSelectCustomer.Name = "btnSelectCustomer"
        Me.btnSelectCustomer.Size = New System.Drawing.Size(50, 25)
        Me.btnSelectCustomer.TabIndex = 2
        Me.btnSelectCustomer.Text = "選択"
        Me.btnSelectCustomer.UseVisualStyleBackColor = True
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCustomerName.Location = New System.Drawing.Point(77, 9)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.ReadOnly = True
        Me.txtCustomerName.Size = New System.Drawing.Size(180, 19)
        Me.txtCustomerName.TabIndex = 1
        Me.txtCustomerName.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "顧客："
        '
        'pnlEdit
        '
        Me.pnlEdit.Controls.Add(Me.scBody)
        Me.pnlEdit.Controls.Add(Me.pnlHeader)
        Me.pnlEdit.Controls.Add(Me.pnlFooter)
        Me.pnlEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEdit.Location = New System.Drawing.Point(0, 25)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(864, 577)
        Me.pnlEdit.TabIndex = 2
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.dttLimitDate)
        Me.pnlFooter.Controls.Add(Me.rdoStatus1)
        Me.pnlFooter.Controls.Add(Me.rdoStatus0)
        Me.pnlFooter.Controls.Add(Me.uaAttachment)
        Me.pnlFooter.Controls.Add(Me.Label11)
        Me.pnlFooter.Controls.Add(Me.Label10)
        Me.pnlFooter.Controls.Add(Me.Label9)
        Me.pnlFooter.Controls.Add(Me.pnlFinishDate)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 477)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(864, 100)
        Me.pnlFooter.TabIndex = 2
        '
        'dttLimitDate
        '
        Me.dttLimitDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttLimitDate.Location = New System.Drawing.Point(77, 4)
        Me.dttLimitDate.MaskedFormat = "yyyy/MM/dd"
        Me.dttLimitDate.Name = "dttLimitDate"
        Me.dttLimitDate.ReadOnly = False
        Me.dttLimitDate.Size = New System.Drawing.Size(110, 23)
        Me.dttLimitDate.TabIndex = 1
        '
        'rdoStatus1
        '
        Me.rdoStatus1.AutoSize = True
        Me.rdoStatus1.Location = New System.Drawing.Point(118, 37)
        Me.rdoStatus1.Name = "rdoStatus1"
        Me.rdoStatus1.Size = New System.Drawing.Size(35, 16)
        Me.rdoStatus1.TabIndex = 6
        Me.rdoStatus1.TabStop = True
        Me.rdoStatus1.Text = "済"
        Me.rdoStatus1.UseVisualStyleBackColor = True
        '
        'rdoStatus0
        '
        Me.rdoStatus0.AutoSize = True
        Me.rdoStatus0.Location = New System.Drawing.Point(77, 37)
        Me.rdoStatus0.Name = "rdoStatus0"
        Me.rdoStatus0.Size = New System.Drawing.Size(35, 16)
        Me.rdoStatus0.TabIndex = 5
        Me.rdoStatus0.TabStop = True
        Me.rdoStatus0.Text = "未"
        Me.rdoStatus0.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "対応期限："
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "完了状態："
        '
        'pnlFinishDate
        '
        Me.pnlFinishDate.Controls.Add(Me.dttFinishDate)
        Me.pnlFinishDate.Controls.Add(Me.Label13)
        Me.pnlFinishDate.Controls.Add(Me.cmbFinishHour)
        Me.pnlFinishDate.Controls.Add(Me.cmbFinishMinute)
        Me.pnlFinishDate.Controls.Add(Me.Label15)
        Me.pnlFinishDate.Location = New System.Drawing.Point(3, 59)
        Me.pnlFinishDate.Name = "pnlFinishDate"
        Me.pnlFinishDate.Size = New System.Drawing.Size(276, 38)
        Me.pnlFinishDate.TabIndex = 7
        Me.pnlFinishDate.Visible = False
        '
        'dttFinishDate
        '
        Me.dttFinishDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttFinishDate.Location = New System.Drawing.Point(74, 5)
        Me.dttFinishDate.MaskedFormat = "yyyy/MM/dd"
        Me.dttFinishDate.Name = "dttFinishDate"
        Me.dttFinishDate.ReadOnly = False
        Me.dttFinishDate.Size = New System.Drawing.Size(110, 23)
        Me.dttFinishDate.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "完了日時："
        '
        'cmbFinishHour
        '
        Me.cmbFinishHour.FormattingEnabled = True
        Me.cmbFinishHour.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cmbFinishHour.Location = New System.Drawing.Point(184, 6)
        Me.cmbFinishHour.Name = "cmbFinishHour"
        Me.cmbFinishHour.Size = New System.Drawing.Size(35, 20)
        Me.cmbFinishHour.TabIndex = 2
        '
        'cmbFinishMinute
        '
        Me.cmbFinishMinute.FormattingEnabled = True
        Me.cmbFinishMinute.Items.AddRange(New Object() {"0", "5", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.cmbFinishMinute.Location = New System.Drawing.Point(230, 6)
        Me.cmbFinishMinute.Name = "cmbFinishMinute"
        Me.cmbFinishMinute.Size = New System.Drawing.Size(35, 20)
        Me.cmbFinishMinute.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(219, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 12)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "："
        '
        'pnlFullView
        '
        Me.pnlFullView.Controls.Add(Me.wbFullView)
        Me.pnlFullView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFullView.Location = New System.Drawing.Point(0, 25)
        Me.pnlFullView.Name = "pnlFullView"
        Me.pnlFullView.Size = New System.Drawing.Size(864, 577)
        Me.pnlFullView.TabIndex = 3
        Me.pnlFullView.Visible = False
        '
        'wbFullView
        '
        Me.wbFullView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbFullView.Location = New System.Drawing.Point(0, 0)
        Me.wbFullView.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbFullView.Name = "wbFullView"
        Me.wbFullView.Size = New System.Drawing.Size(864, 577)
        Me.wbFullView.TabIndex = 0
        '
        'FormEditContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScroll = True
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(864, 602)
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.pnlFullView)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimumSize = New System.Drawing.Size(720, 640)
        Me.Name = "FormEditContact"
        Me.Text = "対応履歴"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scBody.Panel1.ResumeLayout(False)
        Me.scBody.Panel1.PerformLayout()
        Me.scBody.Panel2.ResumeLayout(False)
        Me.scBody.Panel2.PerformLayout()
        Me.scBody.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlFooter.ResumeLayout(False)
        Me.pnlFooter.PerformLayout()
        Me.pnlFinishDate.ResumeLayout(False)
        Me.pnlFinishDate.PerformLayout()
        Me.pnlFullView.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents scBody As System.Windows.Forms.SplitContainer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents cmbContactFolder As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSelectTantou As System.Windows.Forms.Button
    Friend WithEvents txtTantouNames As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbOfficialName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSDateMinute As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSDateHour As System.Windows.Forms.ComboBox
    Friend WithEvents dttSDate As Dsr.Controls.DateTimeTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbTantou1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDetail As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents uaAttachment As TelreLin.ucAttachment
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents tsbViewMode As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsbSinglePain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDoublePain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbFullView As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents pnlFullView As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rdoStatus1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoStatus0 As System.Windows.Forms.RadioButton
    Friend WithEvents dttLimitDate As Dsr.Controls.DateTimeTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents wbFullView As System.Windows.Forms.WebBrowser
    Friend WithEvents btnInsertHeader As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dttFinishDate As Dsr.Controls.DateTimeTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbFinishMinute As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFinishHour As System.Windows.Forms.ComboBox
    Friend WithEvents pnlFinishDate As System.Windows.Forms.Panel
    Friend WithEvents colSDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBodyTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTantouName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSelectCustomer As System.Windows.Forms.Button
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
