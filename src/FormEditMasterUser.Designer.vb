<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditMasterUser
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
        Me.lblCode = New System.Windows.Forms.Label()
        Me.ltbCode = New Dsr.Controls.LimitedTextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblKana = New System.Windows.Forms.Label()
        Me.txtKana = New System.Windows.Forms.TextBox()
        Me.lblMail = New System.Windows.Forms.Label()
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.lblLoginId = New System.Windows.Forms.Label()
        Me.txtLoginId = New System.Windows.Forms.TextBox()
        Me.lblLoginPassword = New System.Windows.Forms.Label()
        Me.txtLoginPassword = New System.Windows.Forms.TextBox()
        Me.chkSalesPermission = New System.Windows.Forms.CheckBox()
        Me.chkEnabled = New System.Windows.Forms.CheckBox()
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
        Me.ToolStrip1.Size = New System.Drawing.Size(384, 32)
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
        Me.tsbSave.ToolTipText = "入力した内容を保存します。"
        '
        'tsbDelete
        '
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(70, 29)
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.ToolTipText = "このユーザーを削除します。"
        Me.tsbDelete.Visible = False
        '
        'lblCode
        '
        Me.lblCode.AutoSize = True
        Me.lblCode.Location = New System.Drawing.Point(20, 52)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(35, 12)
        Me.lblCode.TabIndex = 1
        Me.lblCode.Text = "コード"
        '
        'ltbCode
        '
        Me.ltbCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ltbCode.Location = New System.Drawing.Point(130, 49)
        Me.ltbCode.MaxLength = 8
        Me.ltbCode.MaxValue = 99999999.0R
        Me.ltbCode.MinValue = 0.0R
        Me.ltbCode.Name = "ltbCode"
        Me.ltbCode.Size = New System.Drawing.Size(80, 19)
        Me.ltbCode.TabIndex = 2
        Me.ltbCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(20, 80)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(29, 12)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "氏名"
        '
        'txtName
        '
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtName.Location = New System.Drawing.Point(130, 77)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(230, 19)
        Me.txtName.TabIndex = 4
        '
        'lblKana
        '
        Me.lblKana.AutoSize = True
        Me.lblKana.Location = New System.Drawing.Point(20, 108)
        Me.lblKana.Name = "lblKana"
        Me.lblKana.Size = New System.Drawing.Size(41, 12)
        Me.lblKana.TabIndex = 5
        Me.lblKana.Text = "ﾌﾘｶﾞﾅ"
        '
        'txtKana
        '
        Me.txtKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtKana.Location = New System.Drawing.Point(130, 105)
        Me.txtKana.MaxLength = 50
        Me.txtKana.Name = "txtKana"
        Me.txtKana.Size = New System.Drawing.Size(230, 19)
        Me.txtKana.TabIndex = 6
        '
        'lblMail
        '
        Me.lblMail.AutoSize = True
        Me.lblMail.Location = New System.Drawing.Point(20, 136)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Size = New System.Drawing.Size(78, 12)
        Me.lblMail.TabIndex = 7
        Me.lblMail.Text = "メールアドレス"
        '
        'txtMail
        '
        Me.txtMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMail.Location = New System.Drawing.Point(130, 133)
        Me.txtMail.MaxLength = 100
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(230, 19)
        Me.txtMail.TabIndex = 8
        '
        'lblLoginId
        '
        Me.lblLoginId.AutoSize = True
        Me.lblLoginId.Location = New System.Drawing.Point(20, 164)
        Me.lblLoginId.Name = "lblLoginId"
        Me.lblLoginId.Size = New System.Drawing.Size(59, 12)
        Me.lblLoginId.TabIndex = 9
        Me.lblLoginId.Text = "ログインID"
        '
        'txtLoginId
        '
        Me.txtLoginId.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtLoginId.Location = New System.Drawing.Point(130, 161)
        Me.txtLoginId.MaxLength = 20
        Me.txtLoginId.Name = "txtLoginId"
        Me.txtLoginId.Size = New System.Drawing.Size(150, 19)
        Me.txtLoginId.TabIndex = 10
        '
        'lblLoginPassword
        '
        Me.lblLoginPassword.AutoSize = True
        Me.lblLoginPassword.Location = New System.Drawing.Point(20, 192)
        Me.lblLoginPassword.Name = "lblLoginPassword"
        Me.lblLoginPassword.Size = New System.Drawing.Size(99, 12)
        Me.lblLoginPassword.TabIndex = 11
        Me.lblLoginPassword.Text = "ログインパスワード"
        '
        'txtLoginPassword
        '
        Me.txtLoginPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtLoginPassword.Location = New System.Drawing.Point(130, 189)
        Me.txtLoginPassword.MaxLength = 20
        Me.txtLoginPassword.Name = "txtLoginPassword"
        Me.txtLoginPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtLoginPassword.Size = New System.Drawing.Size(150, 19)
        Me.txtLoginPassword.TabIndex = 12
        '
        'chkSalesPermission
        '
        Me.chkSalesPermission.AutoSize = True
        Me.chkSalesPermission.Location = New System.Drawing.Point(130, 219)
        Me.chkSalesPermission.Name = "chkSalesPermission"
        Me.chkSalesPermission.Size = New System.Drawing.Size(96, 16)
        Me.chkSalesPermission.TabIndex = 13
        Me.chkSalesPermission.Text = "購買集計権限"
        Me.chkSalesPermission.UseVisualStyleBackColor = True
        '
        'chkEnabled
        '
        Me.chkEnabled.AutoSize = True
        Me.chkEnabled.Location = New System.Drawing.Point(130, 243)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.Size = New System.Drawing.Size(48, 16)
        Me.chkEnabled.TabIndex = 14
        Me.chkEnabled.Text = "有効"
        Me.chkEnabled.UseVisualStyleBackColor = True
        '
        'FormEditMasterUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(384, 281)
        Me.Controls.Add(Me.chkEnabled)
        Me.Controls.Add(Me.chkSalesPermission)
        Me.Controls.Add(Me.txtLoginPassword)
        Me.Controls.Add(Me.lblLoginPassword)
        Me.Controls.Add(Me.txtLoginId)
        Me.Controls.Add(Me.lblLoginId)
        Me.Controls.Add(Me.txtMail)
        Me.Controls.Add(Me.lblMail)
        Me.Controls.Add(Me.txtKana)
        Me.Controls.Add(Me.lblKana)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.ltbCode)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEditMasterUser"
        Me.OwnerPosition = TelreLin.BaseForm.OwnerPositions.Center
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ユーザーマスター"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents ltbCode As Dsr.Controls.LimitedTextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblKana As System.Windows.Forms.Label
    Friend WithEvents txtKana As System.Windows.Forms.TextBox
    Friend WithEvents lblMail As System.Windows.Forms.Label
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents lblLoginId As System.Windows.Forms.Label
    Friend WithEvents txtLoginId As System.Windows.Forms.TextBox
    Friend WithEvents lblLoginPassword As System.Windows.Forms.Label
    Friend WithEvents txtLoginPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkSalesPermission As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnabled As System.Windows.Forms.CheckBox
End Class
