<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogSelectContactPrintType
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
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.gbPrintType = New System.Windows.Forms.GroupBox()
        Me.rdoPortrait = New System.Windows.Forms.RadioButton()
        Me.rdoOld = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbPrintType.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 12)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(330, 36)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "選択中の{0:N0}件の対応履歴を印刷します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "印刷形式を選択してください。"
        '
        'gbPrintType
        '
        Me.gbPrintType.Controls.Add(Me.rdoPortrait)
        Me.gbPrintType.Controls.Add(Me.rdoOld)
        Me.gbPrintType.Location = New System.Drawing.Point(12, 54)
        Me.gbPrintType.Name = "gbPrintType"
        Me.gbPrintType.Size = New System.Drawing.Size(330, 76)
        Me.gbPrintType.TabIndex = 1
        Me.gbPrintType.TabStop = False
        Me.gbPrintType.Text = "印刷形式"
        '
        'rdoPortrait
        '
        Me.rdoPortrait.AutoSize = True
        Me.rdoPortrait.Checked = True
        Me.rdoPortrait.Location = New System.Drawing.Point(16, 22)
        Me.rdoPortrait.Name = "rdoPortrait"
        Me.rdoPortrait.TabIndex = 0
        Me.rdoPortrait.TabStop = True
        Me.rdoPortrait.Text = "縦型（A4縦：1件ごとに内容をすべて印刷）"
        Me.rdoPortrait.UseVisualStyleBackColor = True
        '
        'rdoOld
        '
        Me.rdoOld.AutoSize = True
        Me.rdoOld.Location = New System.Drawing.Point(16, 46)
        Me.rdoOld.Name = "rdoOld"
        Me.rdoOld.TabIndex = 1
        Me.rdoOld.Text = "一覧型（A4横：内容1件を1行とする表）"
        Me.rdoOld.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(166, 142)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 26)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "印刷(&P)"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(257, 142)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 26)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'DialogSelectContactPrintType
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(354, 180)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.gbPrintType)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogSelectContactPrintType"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "対応履歴印刷"
        Me.gbPrintType.ResumeLayout(False)
        Me.gbPrintType.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents gbPrintType As System.Windows.Forms.GroupBox
    Friend WithEvents rdoPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOld As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
