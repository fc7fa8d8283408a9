<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditEvent
    Inherits BaseForm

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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.btnSelectCustomer = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTantouNames = New System.Windows.Forms.TextBox()
        Me.btnSelectTantou = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDetail = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dttSDate = New Dsr.Controls.DateTimeTextBox()
        Me.chkLastDay = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbRepeatMode = New System.Windows.Forms.ComboBox()
        Me.nudRepeatInterval = New System.Windows.Forms.NumericUpDown()
        Me.lblRepeatUnit = New System.Windows.Forms.Label()
        Me.lblRepeatEndDate = New System.Windows.Forms.Label()
        Me.dttRepeatEndDate = New Dsr.Controls.DateTimeTextBox()
        Me.lblIrregular = New System.Windows.Forms.Label()
        Me.dgvIrregular = New System.Windows.Forms.DataGridView()
        Me.colIrregularDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIrregularMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudCallRange = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.nudRepeatInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvIrregular, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCallRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(624, 32)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(70, 29)
        Me.tsbExit.Text = "戻る(&X)"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 29)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.Visible = False
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(70, 29)
        Me.tsbSave.Text = "保存(&S)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "顧客名："
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Location = New System.Drawing.Point(84, 44)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.ReadOnly = True
        Me.txtCustomerName.Size = New System.Drawing.Size(300, 19)
        Me.txtCustomerName.TabIndex = 2
        Me.txtCustomerName.TabStop = False
        '
        'btnSelectCustomer
        '
        Me.btnSelectCustomer.Location = New System.Drawing.Point(388, 42)
        Me.btnSelectCustomer.Name = "btnSelectCustomer"
        Me.btnSelectCustomer.Size = New System.Drawing.Size(45, 23)
        Me.btnSelectCustomer.TabIndex = 3
        Me.btnSelectCustomer.Text = "選択"
        Me.btnSelectCustomer.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "担当者："
        '
        'txtTantouNames
        '
        Me.txtTantouNames.Location = New System.Drawing.Point(84, 70)
        Me.txtTantouNames.Name = "txtTantouNames"
        Me.txtTantouNames.ReadOnly = True
        Me.txtTantouNames.Size = New System.Drawing.Size(300, 19)
        Me.txtTantouNames.TabIndex = 5
        Me.txtTantouNames.TabStop = False
        '
        'btnSelectTantou
        '
        Me.btnSelectTantou.Location = New System.Drawing.Point(388, 68)
        Me.btnSelectTantou.Name = "btnSelectTantou"
        Me.btnSelectTantou.Size = New System.Drawing.Size(45, 23)
        Me.btnSelectTantou.TabIndex = 6
        Me.btnSelectTantou.Text = "選択"
        Me.btnSelectTantou.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "概要："
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTitle.Location = New System.Drawing.Point(84, 96)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(528, 19)
        Me.txtTitle.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(37, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "内容："
        '
        'txtDetail
        '
        Me.txtDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetail.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDetail.Location = New System.Drawing.Point(84, 121)
        Me.txtDetail.MaxLength = 15000
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDetail.Size = New System.Drawing.Size(528, 90)
        Me.txtDetail.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 225)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "実施日："
        '
        'dttSDate
        '
        Me.dttSDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttSDate.Location = New System.Drawing.Point(84, 222)
        Me.dttSDate.MaskedFormat = "yyyy/MM/dd"
        Me.dttSDate.Name = "dttSDate"
        Me.dttSDate.Size = New System.Drawing.Size(110, 19)
        Me.dttSDate.TabIndex = 12
        '
        'chkLastDay
        '
        Me.chkLastDay.AutoSize = True
        Me.chkLastDay.Location = New System.Drawing.Point(204, 224)
        Me.chkLastDay.Name = "chkLastDay"
        Me.chkLastDay.Size = New System.Drawing.Size(48, 16)
        Me.chkLastDay.TabIndex = 13
        Me.chkLastDay.Text = "末日"
        Me.chkLastDay.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 252)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "繰り返し："
        '
        'cmbRepeatMode
        '
        Me.cmbRepeatMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRepeatMode.FormattingEnabled = True
        Me.cmbRepeatMode.Location = New System.Drawing.Point(84, 248)
        Me.cmbRepeatMode.Name = "cmbRepeatMode"
        Me.cmbRepeatMode.Size = New System.Drawing.Size(110, 20)
        Me.cmbRepeatMode.TabIndex = 15
        '
        'nudRepeatInterval
        '
        Me.nudRepeatInterval.Location = New System.Drawing.Point(204, 248)
        Me.nudRepeatInterval.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudRepeatInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRepeatInterval.Name = "nudRepeatInterval"
        Me.nudRepeatInterval.Size = New System.Drawing.Size(45, 19)
        Me.nudRepeatInterval.TabIndex = 16
        Me.nudRepeatInterval.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblRepeatUnit
        '
        Me.lblRepeatUnit.AutoSize = True
        Me.lblRepeatUnit.Location = New System.Drawing.Point(253, 252)
        Me.lblRepeatUnit.Name = "lblRepeatUnit"
        Me.lblRepeatUnit.Size = New System.Drawing.Size(41, 12)
        Me.lblRepeatUnit.TabIndex = 17
        Me.lblRepeatUnit.Text = "週間毎"
        '
        'lblRepeatEndDate
        '
        Me.lblRepeatEndDate.AutoSize = True
        Me.lblRepeatEndDate.Location = New System.Drawing.Point(13, 279)
        Me.lblRepeatEndDate.Name = "lblRepeatEndDate"
        Me.lblRepeatEndDate.Size = New System.Drawing.Size(59, 12)
        Me.lblRepeatEndDate.TabIndex = 18
        Me.lblRepeatEndDate.Text = "終了日付："
        '
        'dttRepeatEndDate
        '
        Me.dttRepeatEndDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttRepeatEndDate.Location = New System.Drawing.Point(84, 276)
        Me.dttRepeatEndDate.MaskedFormat = "yyyy/MM/dd"
        Me.dttRepeatEndDate.Name = "dttRepeatEndDate"
        Me.dttRepeatEndDate.Size = New System.Drawing.Size(110, 19)
        Me.dttRepeatEndDate.TabIndex = 19
        '
        'lblIrregular
        '
        Me.lblIrregular.AutoSize = True
        Me.lblIrregular.Location = New System.Drawing.Point(25, 306)
        Me.lblIrregular.Name = "lblIrregular"
        Me.lblIrregular.Size = New System.Drawing.Size(47, 12)
        Me.lblIrregular.TabIndex = 20
        Me.lblIrregular.Text = "指定日："
        '
        'dgvIrregular
        '
        Me.dgvIrregular.AllowUserToResizeRows = False
        Me.dgvIrregular.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvIrregular.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIrregular.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIrregularDate, Me.colIrregularMemo})
        Me.dgvIrregular.Location = New System.Drawing.Point(84, 303)
        Me.dgvIrregular.Name = "dgvIrregular"
        Me.dgvIrregular.RowHeadersWidth = 24
        Me.dgvIrregular.RowTemplate.Height = 21
        Me.dgvIrregular.Size = New System.Drawing.Size(528, 150)
        Me.dgvIrregular.TabIndex = 21
        '
        'colIrregularDate
        '
        Me.colIrregularDate.HeaderText = "日付"
        Me.colIrregularDate.Name = "colIrregularDate"
        Me.colIrregularDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colIrregularDate.Width = 100
        '
        'colIrregularMemo
        '
        Me.colIrregularMemo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colIrregularMemo.HeaderText = "メモ"
        Me.colIrregularMemo.Name = "colIrregularMemo"
        Me.colIrregularMemo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 466)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "通知設定："
        '
        'nudCallRange
        '
        Me.nudCallRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nudCallRange.Location = New System.Drawing.Point(84, 463)
        Me.nudCallRange.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudCallRange.Name = "nudCallRange"
        Me.nudCallRange.Size = New System.Drawing.Size(50, 19)
        Me.nudCallRange.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(138, 466)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(275, 12)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "日前から通知する（0：環境設定の日数で通知する）"
        '
        'FormEditEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScroll = True
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(624, 492)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.nudCallRange)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dgvIrregular)
        Me.Controls.Add(Me.lblIrregular)
        Me.Controls.Add(Me.dttRepeatEndDate)
        Me.Controls.Add(Me.lblRepeatEndDate)
        Me.Controls.Add(Me.lblRepeatUnit)
        Me.Controls.Add(Me.nudRepeatInterval)
        Me.Controls.Add(Me.cmbRepeatMode)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkLastDay)
        Me.Controls.Add(Me.dttSDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDetail)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnSelectTantou)
        Me.Controls.Add(Me.txtTantouNames)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSelectCustomer)
        Me.Controls.Add(Me.txtCustomerName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimumSize = New System.Drawing.Size(640, 530)
        Me.Name = "FormEditEvent"
        Me.Text = "お知らせ設定"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.nudRepeatInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvIrregular, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCallRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectCustomer As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTantouNames As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectTantou As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDetail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dttSDate As Dsr.Controls.DateTimeTextBox
    Friend WithEvents chkLastDay As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbRepeatMode As System.Windows.Forms.ComboBox
    Friend WithEvents nudRepeatInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRepeatUnit As System.Windows.Forms.Label
    Friend WithEvents lblRepeatEndDate As System.Windows.Forms.Label
    Friend WithEvents dttRepeatEndDate As Dsr.Controls.DateTimeTextBox
    Friend WithEvents lblIrregular As System.Windows.Forms.Label
    Friend WithEvents dgvIrregular As System.Windows.Forms.DataGridView
    Friend WithEvents colIrregularDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIrregularMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudCallRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
