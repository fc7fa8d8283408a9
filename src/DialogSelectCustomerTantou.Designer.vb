<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogSelectCustomerTantou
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
        Me.lblTantou = New System.Windows.Forms.Label()
        Me.clbTantou = New System.Windows.Forms.CheckedListBox()
        Me.btnCustomerTantou = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTantou
        '
        Me.lblTantou.AutoSize = True
        Me.lblTantou.Location = New System.Drawing.Point(12, 9)
        Me.lblTantou.Size = New System.Drawing.Size(60, 12)
        Me.lblTantou.TabIndex = 0
        Me.lblTantou.Text = "担当者を選択してください。"
        Me.lblTantou.Name = "lblTantou"
        '
        'clbTantou
        '
        Me.clbTantou.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbTantou.CheckOnClick = True
        Me.clbTantou.FormattingEnabled = True
        Me.clbTantou.IntegralHeight = False
        Me.clbTantou.Location = New System.Drawing.Point(12, 27)
        Me.clbTantou.Size = New System.Drawing.Size(260, 300)
        Me.clbTantou.TabIndex = 1
        Me.clbTantou.Name = "clbTantou"
        '
        'btnCustomerTantou
        '
        Me.btnCustomerTantou.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCustomerTantou.Location = New System.Drawing.Point(12, 333)
        Me.btnCustomerTantou.Size = New System.Drawing.Size(120, 23)
        Me.btnCustomerTantou.TabIndex = 2
        Me.btnCustomerTantou.Text = "顧客担当者を選択"
        Me.btnCustomerTantou.UseVisualStyleBackColor = True
        Me.btnCustomerTantou.Name = "btnCustomerTantou"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(116, 366)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(197, 366)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        '
        'DialogSelectCustomerTantou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(284, 401)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "担当者選択"
        Me.Controls.Add(Me.lblTantou)
        Me.Controls.Add(Me.clbTantou)
        Me.Controls.Add(Me.btnCustomerTantou)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "DialogSelectCustomerTantou"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTantou As System.Windows.Forms.Label
    Friend WithEvents clbTantou As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnCustomerTantou As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
