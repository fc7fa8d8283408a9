<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogImportContactData
    Inherits TelreLin.BaseForm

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.btnFile = New System.Windows.Forms.Button()
        Me.gbCustomer = New System.Windows.Forms.GroupBox()
        Me.rdoCustomerCode = New System.Windows.Forms.RadioButton()
        Me.rdoSelectCustomer = New System.Windows.Forms.RadioButton()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.btnSelectCustomer = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.colCustomerCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colContactFolder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBodyCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.tsMenu.SuspendLayout()
        Me.gbCustomer.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImport, Me.tsbExit})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(704, 36)
        Me.tsMenu.TabIndex = 0
        '
        'tsbImport
        '
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Text = "取込実行(&I)"
        Me.tsbImport.ToolTipText = "一覧の対応履歴を取り込みます"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Text = "戻る(&X)"
        Me.tsbExit.ToolTipText = "取り込まずに画面を閉じます。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "CSVファイル："
        '
        'txtFilePath
        '
        Me.txtFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilePath.Location = New System.Drawing.Point(96, 47)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.ReadOnly = True
        Me.txtFilePath.Size = New System.Drawing.Size(510, 19)
        Me.txtFilePath.TabIndex = 2
        '
        'btnFile
        '
        Me.btnFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFile.Location = New System.Drawing.Point(612, 45)
        Me.btnFile.Name = "btnFile"
        Me.btnFile.Size = New System.Drawing.Size(80, 23)
        Me.btnFile.TabIndex = 3
        Me.btnFile.Text = "参照(&F)..."
        Me.btnFile.UseVisualStyleBackColor = True
        '
        'gbCustomer
        '
        Me.gbCustomer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbCustomer.Controls.Add(Me.rdoCustomerCode)
        Me.gbCustomer.Controls.Add(Me.rdoSelectCustomer)
        Me.gbCustomer.Controls.Add(Me.txtCustomerName)
        Me.gbCustomer.Controls.Add(Me.btnSelectCustomer)
        Me.gbCustomer.Location = New System.Drawing.Point(12, 76)
        Me.gbCustomer.Name = "gbCustomer"
        Me.gbCustomer.Size = New System.Drawing.Size(680, 72)
        Me.gbCustomer.TabIndex = 4
        Me.gbCustomer.TabStop = False
        Me.gbCustomer.Text = "取り込み先の顧客"
        '
        'rdoCustomerCode
        '
        Me.rdoCustomerCode.AutoSize = True
        Me.rdoCustomerCode.Checked = True
        Me.rdoCustomerCode.Location = New System.Drawing.Point(14, 20)
        Me.rdoCustomerCode.Name = "rdoCustomerCode"
        Me.rdoCustomerCode.TabIndex = 0
        Me.rdoCustomerCode.TabStop = True
        Me.rdoCustomerCode.Text = "ファイルの顧客コードの顧客"
        Me.rdoCustomerCode.UseVisualStyleBackColor = True
        '
        'rdoSelectCustomer
        '
        Me.rdoSelectCustomer.AutoSize = True
        Me.rdoSelectCustomer.Location = New System.Drawing.Point(14, 44)
        Me.rdoSelectCustomer.Name = "rdoSelectCustomer"
        Me.rdoSelectCustomer.TabIndex = 1
        Me.rdoSelectCustomer.Text = "次の顧客："
        Me.rdoSelectCustomer.UseVisualStyleBackColor = True
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Location = New System.Drawing.Point(120, 43)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.ReadOnly = True
        Me.txtCustomerName.Size = New System.Drawing.Size(300, 19)
        Me.txtCustomerName.TabIndex = 2
        '
        'btnSelectCustomer
        '
        Me.btnSelectCustomer.Location = New System.Drawing.Point(426, 41)
        Me.btnSelectCustomer.Name = "btnSelectCustomer"
        Me.btnSelectCustomer.Size = New System.Drawing.Size(80, 23)
        Me.btnSelectCustomer.TabIndex = 3
        Me.btnSelectCustomer.Text = "選択(&S)..."
        Me.btnSelectCustomer.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCustomerCode, Me.colCustomerName, Me.colStatus, Me.colSDate, Me.colContactFolder, Me.colTitle, Me.colBodyCount})
        Me.dgv.Location = New System.Drawing.Point(12, 156)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.Height = 21
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(680, 270)
        Me.dgv.TabIndex = 5
        '
        'colCustomerCode
        '
        Me.colCustomerCode.HeaderText = "顧客コード"
        Me.colCustomerCode.Name = "colCustomerCode"
        Me.colCustomerCode.Width = 80
        '
        'colCustomerName
        '
        Me.colCustomerName.HeaderText = "顧客名"
        Me.colCustomerName.Name = "colCustomerName"
        Me.colCustomerName.Width = 130
        '
        'colStatus
        '
        Me.colStatus.HeaderText = "完了"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.Width = 40
        '
        'colSDate
        '
        Me.colSDate.HeaderText = "最終対応日"
        Me.colSDate.Name = "colSDate"
        Me.colSDate.Width = 110
        '
        'colContactFolder
        '
        Me.colContactFolder.HeaderText = "対応分類"
        Me.colContactFolder.Name = "colContactFolder"
        Me.colContactFolder.Width = 90
        '
        'colTitle
        '
        Me.colTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colTitle.HeaderText = "概要"
        Me.colTitle.Name = "colTitle"
        '
        'colBodyCount
        '
        Me.colBodyCount.HeaderText = "内容数"
        Me.colBodyCount.Name = "colBodyCount"
        Me.colBodyCount.Width = 55
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.Location = New System.Drawing.Point(492, 432)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(200, 16)
        Me.lblCount.TabIndex = 6
        Me.lblCount.Text = "表示件数         0 件"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DialogImportContactData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(704, 456)
        Me.Controls.Add(Me.tsMenu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFilePath)
        Me.Controls.Add(Me.btnFile)
        Me.Controls.Add(Me.gbCustomer)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.lblCount)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(560, 360)
        Me.Name = "DialogImportContactData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "対応履歴－インポート"
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.gbCustomer.ResumeLayout(False)
        Me.gbCustomer.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnFile As System.Windows.Forms.Button
    Friend WithEvents gbCustomer As System.Windows.Forms.GroupBox
    Friend WithEvents rdoCustomerCode As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSelectCustomer As System.Windows.Forms.RadioButton
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectCustomer As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents colCustomerCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContactFolder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBodyCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblCount As System.Windows.Forms.Label
End Class
