Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogNewDataBase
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
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.rdoMethod1 = New System.Windows.Forms.RadioButton
        Me.rdoMethod2 = New System.Windows.Forms.RadioButton
        Me.rdoMethod3 = New System.Windows.Forms.RadioButton
        Me.lblHint = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSelectPath = New System.Windows.Forms.Button
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.ttHint = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtOldPath = New System.Windows.Forms.TextBox
        Me.txtNewPath = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnRun = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.lblHint)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(450, 111)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "処理内容"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.rdoMethod1)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdoMethod2)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdoMethod3)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 15)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(444, 32)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'rdoMethod1
        '
        Me.rdoMethod1.AutoSize = True
        Me.rdoMethod1.Location = New System.Drawing.Point(3, 3)
        Me.rdoMethod1.Name = "rdoMethod1"
        Me.rdoMethod1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.rdoMethod1.Size = New System.Drawing.Size(135, 22)
        Me.rdoMethod1.TabIndex = 0
        Me.rdoMethod1.Text = "空のデータベースを作成"
        Me.ttHint.SetToolTip(Me.rdoMethod1, "新しいデータベースを作成します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "複数人でデータの共有を" & _
                "する場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「設置場所」で共有フォルダ等を選択してください。")
        Me.rdoMethod1.UseVisualStyleBackColor = True
        '
        'rdoMethod2
        '
        Me.rdoMethod2.AutoSize = True
        Me.rdoMethod2.Location = New System.Drawing.Point(144, 3)
        Me.rdoMethod2.Name = "rdoMethod2"
        Me.rdoMethod2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.rdoMethod2.Size = New System.Drawing.Size(150, 22)
        Me.rdoMethod2.TabIndex = 1
        Me.rdoMethod2.Text = "現在のデータベースをコピー"
        Me.ttHint.SetToolTip(Me.rdoMethod2, "現在接続しているデータベースを" & _
                "別の場所にコピーします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "複数人でデータの共" & _
                "有をする場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「設置場所」で共有フォル" & _
                "ダ等を選択してください。")
        Me.rdoMethod2.UseVisualStyleBackColor = True
        '
        'rdoMethod3
        '
        Me.rdoMethod3.AutoSize = True
        Me.rdoMethod3.Checked = True
        Me.rdoMethod3.Location = New System.Drawing.Point(300, 3)
        Me.rdoMethod3.Name = "rdoMethod3"
        Me.rdoMethod3.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.rdoMethod3.Size = New System.Drawing.Size(93, 22)
        Me.rdoMethod3.TabIndex = 2
        Me.rdoMethod3.TabStop = True
        Me.rdoMethod3.Text = "接続先の変更"
        Me.ttHint.SetToolTip(Me.rdoMethod3, "他のデータベースに接続します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "複数台でデータの共" & _
                "有をする場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「設置場所」で共有フォルダ上の" & Global.Microsoft.VisualBasic.ChrW(13) & _
                Global.Microsoft.VisualBasic.ChrW(10) & "データベースファイルを選択してください。")
        Me.rdoMethod3.UseVisualStyleBackColor = True
        '
        'lblHint
        '
        Me.lblHint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblHint.Location = New System.Drawing.Point(12, 50)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.lblHint.Size = New System.Drawing.Size(426, 55)
        Me.lblHint.TabIndex = 2
        Me.lblHint.Text = "他のデータベースに接続します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "複数台でデータの共有をする場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「" & _
            "設置場所」で共有フォルダ上の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "データベースファイルを選択してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.btnSelectPath)
        Me.GroupBox2.Controls.Add(Me.txtPath)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 129)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(450, 73)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "設置場所"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(49, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(274, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "ウィンドウにドラッグアンドドロップでファイルを指定できます。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "パス："
        '
        'btnSelectPath
        '
        Me.btnSelectPath.Location = New System.Drawing.Point(363, 23)
        Me.btnSelectPath.Name = "btnSelectPath"
        Me.btnSelectPath.Size = New System.Drawing.Size(75, 25)
        Me.btnSelectPath.TabIndex = 2
        Me.btnSelectPath.Text = "参照"
        Me.ttHint.SetToolTip(Me.btnSelectPath, "設置場所を選択するダイアログを表示します。")
        Me.btnSelectPath.UseVisualStyleBackColor = True
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(48, 26)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(309, 19)
        Me.txtPath.TabIndex = 1
        Me.ttHint.SetToolTip(Me.txtPath, "データベースの場所を指定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「処理の選択」で選択され" & _
                "た処理を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定されたパスに対して行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & _
                Global.Microsoft.VisualBasic.ChrW(10) & "例：処理「空のデータベースを作成」パス「C:\Share\database.dat」の場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　" & _
                "「C:\Share」フォルダに「database.dat」を作成し、接続します。")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 211)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "現在のデータベース："
        '
        'txtOldPath
        '
        Me.txtOldPath.Location = New System.Drawing.Point(133, 208)
        Me.txtOldPath.Name = "txtOldPath"
        Me.txtOldPath.ReadOnly = True
        Me.txtOldPath.Size = New System.Drawing.Size(329, 19)
        Me.txtOldPath.TabIndex = 3
        '
        'txtNewPath
        '
        Me.txtNewPath.Location = New System.Drawing.Point(133, 245)
        Me.txtNewPath.Name = "txtNewPath"
        Me.txtNewPath.ReadOnly = True
        Me.txtNewPath.Size = New System.Drawing.Size(329, 19)
        Me.txtNewPath.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 248)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "操作後のデータベース："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(289, 230)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "↓"
        '
        'btnRun
        '
        Me.btnRun.Location = New System.Drawing.Point(387, 270)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(75, 50)
        Me.btnRun.TabIndex = 9
        Me.btnRun.Text = "実行"
        Me.btnRun.UseVisualStyleBackColor = True
        '
        'DialogNewDataBase
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(474, 332)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnRun)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtNewPath)
        Me.Controls.Add(Me.txtOldPath)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "DialogNewDataBase"
        Me.Text = "データベース操作"
        Me.GroupBox1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdoMethod1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMethod2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectPath As System.Windows.Forms.Button
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents rdoMethod3 As System.Windows.Forms.RadioButton
    Friend WithEvents ttHint As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOldPath As System.Windows.Forms.TextBox
    Friend WithEvents txtNewPath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
