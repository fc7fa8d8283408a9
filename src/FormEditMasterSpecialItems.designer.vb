<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditMasterSpecialItems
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
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEditMasterSpecialItems))
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.txtSpecialText5 = New System.Windows.Forms.TextBox()
        Me.txtSpecialText4 = New System.Windows.Forms.TextBox()
        Me.txtSpecialText3 = New System.Windows.Forms.TextBox()
        Me.txtSpecialText2 = New System.Windows.Forms.TextBox()
        Me.txtSpecialText1 = New System.Windows.Forms.TextBox()
        Me.txtSpecialDay3 = New System.Windows.Forms.TextBox()
        Me.txtSpecialDay2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSpecialDay1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSpecialMemo1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSpecialMemo2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSpecialMemo3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSpecialMaster1 = New System.Windows.Forms.TextBox()
        Me.txtSpecialMaster2 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.tsMenu.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMenu
        '
        Me.tsMenu.AutoSize = False
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbSave})
        Me.tsMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Size = New System.Drawing.Size(294, 32)
        Me.tsMenu.TabIndex = 0
        Me.tsMenu.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(70, 29)
        Me.tsbExit.Text = "戻る(&X)"
        Me.tsbExit.ToolTipText = "画面を閉じて一覧画面に戻ります。"
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(70, 29)
        Me.tsbSave.Text = "保存(&S)"
        Me.tsbSave.ToolTipText = "現在のデータを保存して一覧画面に戻ります。"
        '
        'txtSpecialText5
        '
        Me.txtSpecialText5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText5.Location = New System.Drawing.Point(115, 193)
        Me.txtSpecialText5.MaxLength = 20
        Me.txtSpecialText5.Name = "txtSpecialText5"
        Me.txtSpecialText5.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialText5.TabIndex = 15
        '
        'txtSpecialText4
        '
        Me.txtSpecialText4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText4.Location = New System.Drawing.Point(115, 168)
        Me.txtSpecialText4.MaxLength = 20
        Me.txtSpecialText4.Name = "txtSpecialText4"
        Me.txtSpecialText4.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialText4.TabIndex = 13
        '
        'txtSpecialText3
        '
        Me.txtSpecialText3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText3.Location = New System.Drawing.Point(115, 143)
        Me.txtSpecialText3.MaxLength = 20
        Me.txtSpecialText3.Name = "txtSpecialText3"
        Me.txtSpecialText3.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialText3.TabIndex = 11
        '
        'txtSpecialText2
        '
        Me.txtSpecialText2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText2.Location = New System.Drawing.Point(115, 118)
        Me.txtSpecialText2.MaxLength = 20
        Me.txtSpecialText2.Name = "txtSpecialText2"
        Me.txtSpecialText2.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialText2.TabIndex = 9
        '
        'txtSpecialText1
        '
        Me.txtSpecialText1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText1.Location = New System.Drawing.Point(115, 93)
        Me.txtSpecialText1.MaxLength = 20
        Me.txtSpecialText1.Name = "txtSpecialText1"
        Me.txtSpecialText1.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialText1.TabIndex = 7
        '
        'txtSpecialDay3
        '
        Me.txtSpecialDay3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialDay3.Location = New System.Drawing.Point(115, 68)
        Me.txtSpecialDay3.MaxLength = 20
        Me.txtSpecialDay3.Name = "txtSpecialDay3"
        Me.txtSpecialDay3.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialDay3.TabIndex = 5
        '
        'txtSpecialDay2
        '
        Me.txtSpecialDay2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialDay2.Location = New System.Drawing.Point(115, 43)
        Me.txtSpecialDay2.MaxLength = 20
        Me.txtSpecialDay2.Name = "txtSpecialDay2"
        Me.txtSpecialDay2.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialDay2.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(26, 193)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(83, 19)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "自由入力欄５："
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(26, 168)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 19)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "自由入力欄４："
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(26, 143)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(83, 19)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "自由入力欄３："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(26, 118)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(83, 19)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "自由入力欄２："
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(26, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 19)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "自由入力欄１："
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(26, 68)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 19)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "日付項目３："
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(26, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 19)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "日付項目２："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(26, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 19)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "日付項目１："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpecialDay1
        '
        Me.txtSpecialDay1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialDay1.Location = New System.Drawing.Point(115, 18)
        Me.txtSpecialDay1.MaxLength = 20
        Me.txtSpecialDay1.Name = "txtSpecialDay1"
        Me.txtSpecialDay1.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialDay1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(26, 218)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 19)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "メモ１："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpecialMemo1
        '
        Me.txtSpecialMemo1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialMemo1.Location = New System.Drawing.Point(115, 218)
        Me.txtSpecialMemo1.MaxLength = 20
        Me.txtSpecialMemo1.Name = "txtSpecialMemo1"
        Me.txtSpecialMemo1.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialMemo1.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(26, 243)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 19)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "メモ２："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpecialMemo2
        '
        Me.txtSpecialMemo2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialMemo2.Location = New System.Drawing.Point(115, 243)
        Me.txtSpecialMemo2.MaxLength = 20
        Me.txtSpecialMemo2.Name = "txtSpecialMemo2"
        Me.txtSpecialMemo2.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialMemo2.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(26, 268)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 19)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "メモ３："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpecialMemo3
        '
        Me.txtSpecialMemo3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialMemo3.Location = New System.Drawing.Point(115, 268)
        Me.txtSpecialMemo3.MaxLength = 20
        Me.txtSpecialMemo3.Name = "txtSpecialMemo3"
        Me.txtSpecialMemo3.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialMemo3.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(26, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 19)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "グループ１："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(26, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 19)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "グループ２："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSpecialMaster1
        '
        Me.txtSpecialMaster1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialMaster1.Location = New System.Drawing.Point(115, 23)
        Me.txtSpecialMaster1.MaxLength = 20
        Me.txtSpecialMaster1.Name = "txtSpecialMaster1"
        Me.txtSpecialMaster1.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialMaster1.TabIndex = 1
        '
        'txtSpecialMaster2
        '
        Me.txtSpecialMaster2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialMaster2.Location = New System.Drawing.Point(115, 48)
        Me.txtSpecialMaster2.MaxLength = 20
        Me.txtSpecialMaster2.Name = "txtSpecialMaster2"
        Me.txtSpecialMaster2.Size = New System.Drawing.Size(130, 19)
        Me.txtSpecialMaster2.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtSpecialMaster1)
        Me.GroupBox1.Controls.Add(Me.txtSpecialMaster2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 35)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(270, 80)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本情報"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSpecialMemo3)
        Me.GroupBox2.Controls.Add(Me.txtSpecialDay1)
        Me.GroupBox2.Controls.Add(Me.txtSpecialMemo2)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtSpecialMemo1)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtSpecialText5)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtSpecialText4)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtSpecialText3)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txtSpecialText2)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtSpecialText1)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtSpecialDay2)
        Me.GroupBox2.Controls.Add(Me.txtSpecialDay3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 121)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(270, 297)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "補足情報"
        '
        'FormEditMasterSpecialItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(294, 430)
        Me.Controls.Add(Me.tsMenu)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormEditMasterSpecialItems"
        Me.Text = "顧客情報 名称変更"
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Private WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Private WithEvents txtSpecialText5 As System.Windows.Forms.TextBox
    Private WithEvents txtSpecialText4 As System.Windows.Forms.TextBox
    Private WithEvents txtSpecialText3 As System.Windows.Forms.TextBox
    Private WithEvents txtSpecialText2 As System.Windows.Forms.TextBox
    Private WithEvents txtSpecialText1 As System.Windows.Forms.TextBox
    Private WithEvents txtSpecialDay3 As System.Windows.Forms.TextBox
    Private WithEvents txtSpecialDay2 As System.Windows.Forms.TextBox
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents txtSpecialDay1 As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents txtSpecialMemo1 As System.Windows.Forms.TextBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents txtSpecialMemo2 As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents txtSpecialMemo3 As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents txtSpecialMaster1 As System.Windows.Forms.TextBox
    Private WithEvents txtSpecialMaster2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
