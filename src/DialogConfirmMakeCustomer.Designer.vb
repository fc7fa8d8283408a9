<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogConfirmMakeCustomer
    Inherits BaseForm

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
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnType3 = New System.Windows.Forms.Button
        Me.btnType2 = New System.Windows.Forms.Button
        Me.btnType1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnType3
        '
        Me.btnType3.Location = New System.Drawing.Point(12, 124)
        Me.btnType3.Name = "btnType3"
        Me.btnType3.Size = New System.Drawing.Size(330, 35)
        Me.btnType3.TabIndex = 5
        Me.btnType3.Text = "既存顧客との紐付ける"
        Me.btnType3.UseVisualStyleBackColor = True
        '
        'btnType2
        '
        Me.btnType2.Location = New System.Drawing.Point(12, 83)
        Me.btnType2.Name = "btnType2"
        Me.btnType2.Size = New System.Drawing.Size(330, 35)
        Me.btnType2.TabIndex = 4
        Me.btnType2.Text = "保存する"
        Me.btnType2.UseVisualStyleBackColor = True
        '
        'btnType1
        '
        Me.btnType1.Location = New System.Drawing.Point(12, 165)
        Me.btnType1.Name = "btnType1"
        Me.btnType1.Size = New System.Drawing.Size(330, 35)
        Me.btnType1.TabIndex = 6
        Me.btnType1.Text = "顧客を作成して紐付ける"
        Me.btnType1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(330, 65)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "現在、保存しようとしているデータは顧客データと紐付いていません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このままデータを保存しますか？"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DialogConfirmMakeCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(354, 212)
        Me.Controls.Add(Me.btnType3)
        Me.Controls.Add(Me.btnType2)
        Me.Controls.Add(Me.btnType1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "DialogConfirmMakeCustomer"
        Me.Text = "確認メッセージ"
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents btnType3 As System.Windows.Forms.Button
    Protected WithEvents btnType2 As System.Windows.Forms.Button
    Protected WithEvents btnType1 As System.Windows.Forms.Button
    Protected WithEvents Label1 As System.Windows.Forms.Label
End Class
