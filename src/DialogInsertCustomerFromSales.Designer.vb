<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogInsertCustomerFromSales
    Inherits TelreLin.BaseForm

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
        Me.lblCustomerCode = New System.Windows.Forms.Label()
        Me.txtCustomerCode = New System.Windows.Forms.TextBox()
        Me.lblCustomerType = New System.Windows.Forms.Label()
        Me.rdoCustomerType0 = New System.Windows.Forms.RadioButton()
        Me.rdoCustomerType1 = New System.Windows.Forms.RadioButton()
        Me.lblCustomerName = New System.Windows.Forms.Label()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.lblCustomerKana = New System.Windows.Forms.Label()
        Me.txtCustomerKana = New System.Windows.Forms.TextBox()
        Me.lblTel1 = New System.Windows.Forms.Label()
        Me.txtTel1 = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCustomerCode
        '
        Me.lblCustomerCode.AutoSize = True
        Me.lblCustomerCode.Location = New System.Drawing.Point(12, 17)
        Me.lblCustomerCode.Size = New System.Drawing.Size(60, 12)
        Me.lblCustomerCode.TabIndex = 0
        Me.lblCustomerCode.Text = "顧客番号"
        Me.lblCustomerCode.Name = "lblCustomerCode"
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCustomerCode.Location = New System.Drawing.Point(96, 14)
        Me.txtCustomerCode.MaxLength = 15
        Me.txtCustomerCode.Size = New System.Drawing.Size(120, 19)
        Me.txtCustomerCode.TabIndex = 1
        Me.txtCustomerCode.Name = "txtCustomerCode"
        '
        'lblCustomerType
        '
        Me.lblCustomerType.AutoSize = True
        Me.lblCustomerType.Location = New System.Drawing.Point(12, 42)
        Me.lblCustomerType.Size = New System.Drawing.Size(60, 12)
        Me.lblCustomerType.TabIndex = 2
        Me.lblCustomerType.Text = "顧客種別"
        Me.lblCustomerType.Name = "lblCustomerType"
        '
        'rdoCustomerType0
        '
        Me.rdoCustomerType0.AutoSize = True
        Me.rdoCustomerType0.Location = New System.Drawing.Point(96, 40)
        Me.rdoCustomerType0.Size = New System.Drawing.Size(47, 16)
        Me.rdoCustomerType0.TabIndex = 3
        Me.rdoCustomerType0.TabStop = True
        Me.rdoCustomerType0.Text = "個人"
        Me.rdoCustomerType0.UseVisualStyleBackColor = True
        Me.rdoCustomerType0.Name = "rdoCustomerType0"
        '
        'rdoCustomerType1
        '
        Me.rdoCustomerType1.AutoSize = True
        Me.rdoCustomerType1.Location = New System.Drawing.Point(156, 40)
        Me.rdoCustomerType1.Size = New System.Drawing.Size(47, 16)
        Me.rdoCustomerType1.TabIndex = 4
        Me.rdoCustomerType1.Text = "法人"
        Me.rdoCustomerType1.UseVisualStyleBackColor = True
        Me.rdoCustomerType1.Name = "rdoCustomerType1"
        '
        'lblCustomerName
        '
        Me.lblCustomerName.AutoSize = True
        Me.lblCustomerName.Location = New System.Drawing.Point(12, 67)
        Me.lblCustomerName.Size = New System.Drawing.Size(60, 12)
        Me.lblCustomerName.TabIndex = 5
        Me.lblCustomerName.Text = "顧客名"
        Me.lblCustomerName.Name = "lblCustomerName"
        '
        'txtCustomerName
        '
        Me.txtCustomerName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCustomerName.Location = New System.Drawing.Point(96, 64)
        Me.txtCustomerName.MaxLength = 30
        Me.txtCustomerName.Size = New System.Drawing.Size(260, 19)
        Me.txtCustomerName.TabIndex = 6
        Me.txtCustomerName.Name = "txtCustomerName"
        '
        'lblCustomerKana
        '
        Me.lblCustomerKana.AutoSize = True
        Me.lblCustomerKana.Location = New System.Drawing.Point(12, 92)
        Me.lblCustomerKana.Size = New System.Drawing.Size(60, 12)
        Me.lblCustomerKana.TabIndex = 7
        Me.lblCustomerKana.Text = "顧客名カナ"
        Me.lblCustomerKana.Name = "lblCustomerKana"
        '
        'txtCustomerKana
        '
        Me.txtCustomerKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtCustomerKana.Location = New System.Drawing.Point(96, 89)
        Me.txtCustomerKana.MaxLength = 30
        Me.txtCustomerKana.Size = New System.Drawing.Size(260, 19)
        Me.txtCustomerKana.TabIndex = 8
        Me.txtCustomerKana.Name = "txtCustomerKana"
        '
        'lblTel1
        '
        Me.lblTel1.AutoSize = True
        Me.lblTel1.Location = New System.Drawing.Point(12, 117)
        Me.lblTel1.Size = New System.Drawing.Size(60, 12)
        Me.lblTel1.TabIndex = 9
        Me.lblTel1.Text = "電話番号"
        Me.lblTel1.Name = "lblTel1"
        '
        'txtTel1
        '
        Me.txtTel1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel1.Location = New System.Drawing.Point(96, 114)
        Me.txtTel1.MaxLength = 15
        Me.txtTel1.Size = New System.Drawing.Size(120, 19)
        Me.txtTel1.TabIndex = 10
        Me.txtTel1.Name = "txtTel1"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(200, 147)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(281, 147)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        '
        'DialogInsertCustomerFromSales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(368, 182)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客新規登録"
        Me.Controls.Add(Me.lblCustomerCode)
        Me.Controls.Add(Me.txtCustomerCode)
        Me.Controls.Add(Me.lblCustomerType)
        Me.Controls.Add(Me.rdoCustomerType0)
        Me.Controls.Add(Me.rdoCustomerType1)
        Me.Controls.Add(Me.lblCustomerName)
        Me.Controls.Add(Me.txtCustomerName)
        Me.Controls.Add(Me.lblCustomerKana)
        Me.Controls.Add(Me.txtCustomerKana)
        Me.Controls.Add(Me.lblTel1)
        Me.Controls.Add(Me.txtTel1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "DialogInsertCustomerFromSales"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblCustomerCode As System.Windows.Forms.Label
    Friend WithEvents txtCustomerCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerType As System.Windows.Forms.Label
    Friend WithEvents rdoCustomerType0 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCustomerType1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblCustomerName As System.Windows.Forms.Label
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerKana As System.Windows.Forms.Label
    Friend WithEvents txtCustomerKana As System.Windows.Forms.TextBox
    Friend WithEvents lblTel1 As System.Windows.Forms.Label
    Friend WithEvents txtTel1 As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
