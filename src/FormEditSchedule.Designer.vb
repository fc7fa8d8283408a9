<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditSchedule
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.dttStartDate = New Dsr.Controls.DateTimeTextBox()
        Me.cmbStartHour = New System.Windows.Forms.ComboBox()
        Me.lblStartColon = New System.Windows.Forms.Label()
        Me.cmbStartMinute = New System.Windows.Forms.ComboBox()
        Me.chkAllDay = New System.Windows.Forms.CheckBox()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.dttEndDate = New Dsr.Controls.DateTimeTextBox()
        Me.cmbEndHour = New System.Windows.Forms.ComboBox()
        Me.lblEndColon = New System.Windows.Forms.Label()
        Me.cmbEndMinute = New System.Windows.Forms.ComboBox()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.btnSelectCustomer = New System.Windows.Forms.Button()
        Me.btnClearCustomer = New System.Windows.Forms.Button()
        Me.lblTantou = New System.Windows.Forms.Label()
        Me.clbTantou = New System.Windows.Forms.CheckedListBox()
        Me.chkShare = New System.Windows.Forms.CheckBox()
        Me.lblShareNote = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.rdoStatus0 = New System.Windows.Forms.RadioButton()
        Me.rdoStatus1 = New System.Windows.Forms.RadioButton()
        Me.lblDetail = New System.Windows.Forms.Label()
        Me.txtDetail = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbSave, Me.tsbDelete})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(514, 32)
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
        'tsbSave
        '
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(70, 29)
        Me.tsbSave.Text = "保存(&S)"
        Me.tsbSave.ToolTipText = "入力したスケジュールを保存します。"
        '
        'tsbDelete
        '
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 29)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.ToolTipText = "このスケジュールを削除します。"
        Me.tsbDelete.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(20, 48)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(41, 12)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "タイトル"
        '
        'txtTitle
        '
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTitle.Location = New System.Drawing.Point(90, 45)
        Me.txtTitle.MaxLength = 100
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(400, 19)
        Me.txtTitle.TabIndex = 2
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(20, 76)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(29, 12)
        Me.lblStart.TabIndex = 3
        Me.lblStart.Text = "開始"
        '
        'dttStartDate
        '
        Me.dttStartDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttStartDate.Location = New System.Drawing.Point(90, 73)
        Me.dttStartDate.MaskedFormat = "yyyy/MM/dd"
        Me.dttStartDate.Name = "dttStartDate"
        Me.dttStartDate.Size = New System.Drawing.Size(90, 19)
        Me.dttStartDate.TabIndex = 4
        '
        'cmbStartHour
        '
        Me.cmbStartHour.FormattingEnabled = True
        Me.cmbStartHour.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cmbStartHour.Location = New System.Drawing.Point(185, 73)
        Me.cmbStartHour.Name = "cmbStartHour"
        Me.cmbStartHour.Size = New System.Drawing.Size(40, 20)
        Me.cmbStartHour.TabIndex = 5
        '
        'lblStartColon
        '
        Me.lblStartColon.AutoSize = True
        Me.lblStartColon.Location = New System.Drawing.Point(227, 77)
        Me.lblStartColon.Name = "lblStartColon"
        Me.lblStartColon.Size = New System.Drawing.Size(7, 12)
        Me.lblStartColon.TabIndex = 6
        Me.lblStartColon.Text = ":"
        '
        'cmbStartMinute
        '
        Me.cmbStartMinute.FormattingEnabled = True
        Me.cmbStartMinute.Items.AddRange(New Object() {"0", "5", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.cmbStartMinute.Location = New System.Drawing.Point(236, 73)
        Me.cmbStartMinute.Name = "cmbStartMinute"
        Me.cmbStartMinute.Size = New System.Drawing.Size(40, 20)
        Me.cmbStartMinute.TabIndex = 7
        '
        'chkAllDay
        '
        Me.chkAllDay.AutoSize = True
        Me.chkAllDay.Location = New System.Drawing.Point(295, 75)
        Me.chkAllDay.Name = "chkAllDay"
        Me.chkAllDay.Size = New System.Drawing.Size(48, 16)
        Me.chkAllDay.TabIndex = 8
        Me.chkAllDay.Text = "終日"
        Me.chkAllDay.UseVisualStyleBackColor = True
        '
        'lblEnd
        '
        Me.lblEnd.AutoSize = True
        Me.lblEnd.Location = New System.Drawing.Point(20, 104)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(29, 12)
        Me.lblEnd.TabIndex = 9
        Me.lblEnd.Text = "終了"
        '
        'dttEndDate
        '
        Me.dttEndDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dttEndDate.Location = New System.Drawing.Point(90, 101)
        Me.dttEndDate.MaskedFormat = "yyyy/MM/dd"
        Me.dttEndDate.Name = "dttEndDate"
        Me.dttEndDate.Size = New System.Drawing.Size(90, 19)
        Me.dttEndDate.TabIndex = 10
        '
        'cmbEndHour
        '
        Me.cmbEndHour.FormattingEnabled = True
        Me.cmbEndHour.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cmbEndHour.Location = New System.Drawing.Point(185, 101)
        Me.cmbEndHour.Name = "cmbEndHour"
        Me.cmbEndHour.Size = New System.Drawing.Size(40, 20)
        Me.cmbEndHour.TabIndex = 11
        '
        'lblEndColon
        '
        Me.lblEndColon.AutoSize = True
        Me.lblEndColon.Location = New System.Drawing.Point(227, 105)
        Me.lblEndColon.Name = "lblEndColon"
        Me.lblEndColon.Size = New System.Drawing.Size(7, 12)
        Me.lblEndColon.TabIndex = 12
        Me.lblEndColon.Text = ":"
        '
        'cmbEndMinute
        '
        Me.cmbEndMinute.FormattingEnabled = True
        Me.cmbEndMinute.Items.AddRange(New Object() {"0", "5", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55"})
        Me.cmbEndMinute.Location = New System.Drawing.Point(236, 101)
        Me.cmbEndMinute.Name = "cmbEndMinute"
        Me.cmbEndMinute.Size = New System.Drawing.Size(40, 20)
        Me.cmbEndMinute.TabIndex = 13
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Location = New System.Drawing.Point(20, 132)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(29, 12)
        Me.lblCustomer.TabIndex = 14
        Me.lblCustomer.Text = "顧客"
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Location = New System.Drawing.Point(90, 129)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.ReadOnly = True
        Me.txtCustomerName.Size = New System.Drawing.Size(290, 19)
        Me.txtCustomerName.TabIndex = 15
        Me.txtCustomerName.TabStop = False
        '
        'btnSelectCustomer
        '
        Me.btnSelectCustomer.Location = New System.Drawing.Point(385, 128)
        Me.btnSelectCustomer.Name = "btnSelectCustomer"
        Me.btnSelectCustomer.Size = New System.Drawing.Size(50, 21)
        Me.btnSelectCustomer.TabIndex = 16
        Me.btnSelectCustomer.Text = "選択"
        Me.btnSelectCustomer.UseVisualStyleBackColor = True
        '
        'btnClearCustomer
        '
        Me.btnClearCustomer.Location = New System.Drawing.Point(440, 128)
        Me.btnClearCustomer.Name = "btnClearCustomer"
        Me.btnClearCustomer.Size = New System.Drawing.Size(50, 21)
        Me.btnClearCustomer.TabIndex = 17
        Me.btnClearCustomer.Text = "クリア"
        Me.btnClearCustomer.UseVisualStyleBackColor = True
        '
        'lblTantou
        '
        Me.lblTantou.AutoSize = True
        Me.lblTantou.Location = New System.Drawing.Point(20, 160)
        Me.lblTantou.Name = "lblTantou"
        Me.lblTantou.Size = New System.Drawing.Size(41, 12)
        Me.lblTantou.TabIndex = 18
        Me.lblTantou.Text = "担当者"
        '
        'clbTantou
        '
        Me.clbTantou.CheckOnClick = True
        Me.clbTantou.FormattingEnabled = True
        Me.clbTantou.Location = New System.Drawing.Point(90, 157)
        Me.clbTantou.Name = "clbTantou"
        Me.clbTantou.Size = New System.Drawing.Size(200, 88)
        Me.clbTantou.TabIndex = 19
        '
        'chkShare
        '
        Me.chkShare.AutoSize = True
        Me.chkShare.Location = New System.Drawing.Point(310, 159)
        Me.chkShare.Name = "chkShare"
        Me.chkShare.Size = New System.Drawing.Size(72, 16)
        Me.chkShare.TabIndex = 20
        Me.chkShare.Text = "共有する"
        Me.chkShare.UseVisualStyleBackColor = True
        '
        'lblShareNote
        '
        Me.lblShareNote.AutoSize = True
        Me.lblShareNote.Location = New System.Drawing.Point(310, 179)
        Me.lblShareNote.Name = "lblShareNote"
        Me.lblShareNote.Size = New System.Drawing.Size(180, 12)
        Me.lblShareNote.TabIndex = 21
        Me.lblShareNote.Text = "（顧客サマリー・日報にも表示します）"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(310, 207)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(29, 12)
        Me.lblStatus.TabIndex = 22
        Me.lblStatus.Text = "状態"
        '
        'rdoStatus0
        '
        Me.rdoStatus0.AutoSize = True
        Me.rdoStatus0.Location = New System.Drawing.Point(350, 205)
        Me.rdoStatus0.Name = "rdoStatus0"
        Me.rdoStatus0.Size = New System.Drawing.Size(35, 16)
        Me.rdoStatus0.TabIndex = 23
        Me.rdoStatus0.Text = "未"
        Me.rdoStatus0.UseVisualStyleBackColor = True
        '
        'rdoStatus1
        '
        Me.rdoStatus1.AutoSize = True
        Me.rdoStatus1.Location = New System.Drawing.Point(395, 205)
        Me.rdoStatus1.Name = "rdoStatus1"
        Me.rdoStatus1.Size = New System.Drawing.Size(35, 16)
        Me.rdoStatus1.TabIndex = 24
        Me.rdoStatus1.Text = "済"
        Me.rdoStatus1.UseVisualStyleBackColor = True
        '
        'lblDetail
        '
        Me.lblDetail.AutoSize = True
        Me.lblDetail.Location = New System.Drawing.Point(20, 256)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Size = New System.Drawing.Size(29, 12)
        Me.lblDetail.TabIndex = 25
        Me.lblDetail.Text = "詳細"
        '
        'txtDetail
        '
        Me.txtDetail.AcceptsReturn = True
        Me.txtDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetail.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDetail.Location = New System.Drawing.Point(90, 253)
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetail.Size = New System.Drawing.Size(400, 170)
        Me.txtDetail.TabIndex = 26
        '
        'FormEditSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(514, 441)
        Me.Controls.Add(Me.txtDetail)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.rdoStatus1)
        Me.Controls.Add(Me.rdoStatus0)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblShareNote)
        Me.Controls.Add(Me.chkShare)
        Me.Controls.Add(Me.clbTantou)
        Me.Controls.Add(Me.lblTantou)
        Me.Controls.Add(Me.btnClearCustomer)
        Me.Controls.Add(Me.btnSelectCustomer)
        Me.Controls.Add(Me.txtCustomerName)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.cmbEndMinute)
        Me.Controls.Add(Me.lblEndColon)
        Me.Controls.Add(Me.cmbEndHour)
        Me.Controls.Add(Me.dttEndDate)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.chkAllDay)
        Me.Controls.Add(Me.cmbStartMinute)
        Me.Controls.Add(Me.lblStartColon)
        Me.Controls.Add(Me.cmbStartHour)
        Me.Controls.Add(Me.dttStartDate)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(530, 400)
        Me.Name = "FormEditSchedule"
        Me.OwnerPosition = TelreLin.BaseForm.OwnerPositions.Center
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "スケジュール"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents dttStartDate As Dsr.Controls.DateTimeTextBox
    Friend WithEvents cmbStartHour As System.Windows.Forms.ComboBox
    Friend WithEvents lblStartColon As System.Windows.Forms.Label
    Friend WithEvents cmbStartMinute As System.Windows.Forms.ComboBox
    Friend WithEvents chkAllDay As System.Windows.Forms.CheckBox
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents dttEndDate As Dsr.Controls.DateTimeTextBox
    Friend WithEvents cmbEndHour As System.Windows.Forms.ComboBox
    Friend WithEvents lblEndColon As System.Windows.Forms.Label
    Friend WithEvents cmbEndMinute As System.Windows.Forms.ComboBox
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectCustomer As System.Windows.Forms.Button
    Friend WithEvents btnClearCustomer As System.Windows.Forms.Button
    Friend WithEvents lblTantou As System.Windows.Forms.Label
    Friend WithEvents clbTantou As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkShare As System.Windows.Forms.CheckBox
    Friend WithEvents lblShareNote As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents rdoStatus0 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoStatus1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblDetail As System.Windows.Forms.Label
    Friend WithEvents txtDetail As System.Windows.Forms.TextBox
End Class
