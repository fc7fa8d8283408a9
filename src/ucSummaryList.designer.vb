<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSummaryList
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvList = New DoubleBufferedDataGridView()
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCustomerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDisplayDetail = New TelreLin.DataGridViewScrollableMultiLineColumn()
        Me.colTantouName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvList,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = false
        Me.dgvList.AllowUserToDeleteRows = false
        Me.dgvList.AllowUserToResizeRows = false
        Me.dgvList.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvList.ColumnHeadersHeight = 35
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDate, Me.colTime, Me.colCustomerName, Me.colType, Me.colTitle, Me.colDisplayDetail, Me.colTantouName})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvList.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvList.Location = New System.Drawing.Point(0, 0)
        Me.dgvList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvList.MultiSelect = false
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersVisible = false
        Me.dgvList.RowTemplate.Height = 40
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(640, 480)
        Me.dgvList.TabIndex = 4
        Me.dgvList.VirtualMode = true
        '
        'colDate
        '
        Me.colDate.DataPropertyName = "DisplayDate"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDate.DefaultCellStyle = DataGridViewCellStyle8
        Me.colDate.HeaderText = "日付"
        Me.colDate.MinimumWidth = 70
        Me.colDate.Name = "colDate"
        Me.colDate.ReadOnly = true
        Me.colDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDate.Width = 70
        '
        'colTime
        '
        Me.colTime.DataPropertyName = "DisplayTime"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colTime.DefaultCellStyle = DataGridViewCellStyle2
        Me.colTime.HeaderText = "時刻"
        Me.colTime.MinimumWidth = 65
        Me.colTime.Name = "colTime"
        Me.colTime.ReadOnly = true
        Me.colTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTime.Width = 65
        '
        'colCustomerName
        '
        Me.colCustomerName.DataPropertyName = "CustomerName"
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCustomerName.DefaultCellStyle = DataGridViewCellStyle3
        Me.colCustomerName.HeaderText = "ご担当"
        Me.colCustomerName.MinimumWidth = 100
        Me.colCustomerName.Name = "colCustomerName"
        Me.colCustomerName.ReadOnly = true
        Me.colCustomerName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colType
        '
        Me.colType.DataPropertyName = "DataTypeName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colType.DefaultCellStyle = DataGridViewCellStyle4
        Me.colType.HeaderText = ""
        Me.colType.MinimumWidth = 80
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = true
        Me.colType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colType.Width = 80
        '
        'colTitle
        '
        Me.colTitle.DataPropertyName = "Capture"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colTitle.DefaultCellStyle = DataGridViewCellStyle5
        Me.colTitle.HeaderText = ""
        Me.colTitle.MinimumWidth = 80
        Me.colTitle.Name = "colTitle"
        Me.colTitle.ReadOnly = true
        Me.colTitle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTitle.Width = 80
        '
        'colDisplayDetail
        '
        Me.colDisplayDetail.HeaderText = ""
        Me.colDisplayDetail.Name = "colDisplayDetail"
        '
        'colTantouName
        '
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTantouName.DefaultCellStyle = DataGridViewCellStyle6
        Me.colTantouName.HeaderText = "担当者"
        Me.colTantouName.MinimumWidth = 70
        Me.colTantouName.Name = "colTantouName"
        Me.colTantouName.ReadOnly = true
        Me.colTantouName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTantouName.Width = 70
        '
        'ucSummaryList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvList)
        Me.Name = "ucSummaryList"
        Me.Size = New System.Drawing.Size(640, 480)
        CType(Me.dgvList,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents dgvList As TelreLin.DoubleBufferedDataGridView
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDisplayDetail As TelreLin.DataGridViewScrollableMultiLineColumn
    Friend WithEvents colTantouName As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
