<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditCustomer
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
        Me.tc = New System.Windows.Forms.TabControl()
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbDataInsert = New System.Windows.Forms.ToolStripButton()
        Me.tsbDataUpdate = New System.Windows.Forms.ToolStripButton()
        Me.tsbDataDelete = New System.Windows.Forms.ToolStripButton()
        Me.tpBasic = New TelreLin.TabPageEx()
        Me.tpExtra = New TelreLin.TabPageEx()
        Me.tpOfficial = New TelreLin.TabPageEx()
        Me.tpContact = New TelreLin.TabPageEx()
        Me.tpSales = New TelreLin.TabPageEx()
        Me.tpEvent = New TelreLin.TabPageEx()
        Me.tpSummary = New TelreLin.TabPageEx()
        Me.lblCustomerCode = New System.Windows.Forms.Label()
        Me.txtCustomerCode = New System.Windows.Forms.TextBox()
        Me.lblCustomerType = New System.Windows.Forms.Label()
        Me.rdoCustomerType0 = New System.Windows.Forms.RadioButton()
        Me.rdoCustomerType1 = New System.Windows.Forms.RadioButton()
        Me.lblCustomerName = New System.Windows.Forms.Label()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.lblCustomerRyaku = New System.Windows.Forms.Label()
        Me.txtCustomerRyaku = New System.Windows.Forms.TextBox()
        Me.lblCustomerKana = New System.Windows.Forms.Label()
        Me.txtCustomerKana = New System.Windows.Forms.TextBox()
        Me.lblCustomerRyaku2 = New System.Windows.Forms.Label()
        Me.txtCustomerRyaku2 = New System.Windows.Forms.TextBox()
        Me.lblGender = New System.Windows.Forms.Label()
        Me.cmbGender = New System.Windows.Forms.ComboBox()
        Me.lblBirthDate = New System.Windows.Forms.Label()
        Me.txtBirthDate = New System.Windows.Forms.TextBox()
        Me.lblTel1 = New System.Windows.Forms.Label()
        Me.txtTel1 = New System.Windows.Forms.TextBox()
        Me.txtTel1Memo = New System.Windows.Forms.TextBox()
        Me.lblRegistDate = New System.Windows.Forms.Label()
        Me.txtRegistDate = New System.Windows.Forms.TextBox()
        Me.lblTel2 = New System.Windows.Forms.Label()
        Me.txtTel2 = New System.Windows.Forms.TextBox()
        Me.txtTel2Memo = New System.Windows.Forms.TextBox()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.cmbGroup = New System.Windows.Forms.ComboBox()
        Me.lblTel3 = New System.Windows.Forms.Label()
        Me.txtTel3 = New System.Windows.Forms.TextBox()
        Me.txtTel3Memo = New System.Windows.Forms.TextBox()
        Me.lblJob = New System.Windows.Forms.Label()
        Me.cmbJob = New System.Windows.Forms.ComboBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.lblMail = New System.Windows.Forms.Label()
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.lblMobileMail = New System.Windows.Forms.Label()
        Me.txtMobileMail = New System.Windows.Forms.TextBox()
        Me.lblZipCode = New System.Windows.Forms.Label()
        Me.txtZipCode = New System.Windows.Forms.TextBox()
        Me.btnSearchAddress1 = New System.Windows.Forms.Button()
        Me.lblPref = New System.Windows.Forms.Label()
        Me.cmbPref = New System.Windows.Forms.ComboBox()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.lblAddress2 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.lblUrl = New System.Windows.Forms.Label()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.lblTantouNames = New System.Windows.Forms.Label()
        Me.txtTantouNames = New System.Windows.Forms.TextBox()
        Me.btnSelectTantou = New System.Windows.Forms.Button()
        Me.gbWorkPlace = New System.Windows.Forms.GroupBox()
        Me.lblWorkPlaceName = New System.Windows.Forms.Label()
        Me.txtWorkPlaceName = New System.Windows.Forms.TextBox()
        Me.lblWorkPlaceKana = New System.Windows.Forms.Label()
        Me.txtWorkPlaceKana = New System.Windows.Forms.TextBox()
        Me.lblWorkPlaceUnit = New System.Windows.Forms.Label()
        Me.txtWorkPlaceUnit = New System.Windows.Forms.TextBox()
        Me.lblWorkPlacePost = New System.Windows.Forms.Label()
        Me.txtWorkPlacePost = New System.Windows.Forms.TextBox()
        Me.lblWorkPlaceTel = New System.Windows.Forms.Label()
        Me.txtWorkPlaceTel = New System.Windows.Forms.TextBox()
        Me.lblWorkPlaceZipCode = New System.Windows.Forms.Label()
        Me.txtWorkPlaceZipCode = New System.Windows.Forms.TextBox()
        Me.btnSearchAddress2 = New System.Windows.Forms.Button()
        Me.lblWorkPlacePref = New System.Windows.Forms.Label()
        Me.cmbWorkPlacePref = New System.Windows.Forms.ComboBox()
        Me.lblWorkPlaceAddress1 = New System.Windows.Forms.Label()
        Me.txtWorkPlaceAddress1 = New System.Windows.Forms.TextBox()
        Me.lblWorkPlaceAddress2 = New System.Windows.Forms.Label()
        Me.txtWorkPlaceAddress2 = New System.Windows.Forms.TextBox()
        Me.gbSpecial = New System.Windows.Forms.GroupBox()
        Me.lblSpecialDay1 = New System.Windows.Forms.Label()
        Me.txtSpecialDay1 = New System.Windows.Forms.TextBox()
        Me.lblSpecialDay2 = New System.Windows.Forms.Label()
        Me.txtSpecialDay2 = New System.Windows.Forms.TextBox()
        Me.lblSpecialDay3 = New System.Windows.Forms.Label()
        Me.txtSpecialDay3 = New System.Windows.Forms.TextBox()
        Me.lblSpecialText1 = New System.Windows.Forms.Label()
        Me.txtSpecialText1 = New System.Windows.Forms.TextBox()
        Me.lblSpecialText2 = New System.Windows.Forms.Label()
        Me.txtSpecialText2 = New System.Windows.Forms.TextBox()
        Me.lblSpecialText3 = New System.Windows.Forms.Label()
        Me.txtSpecialText3 = New System.Windows.Forms.TextBox()
        Me.lblSpecialText4 = New System.Windows.Forms.Label()
        Me.txtSpecialText4 = New System.Windows.Forms.TextBox()
        Me.lblSpecialText5 = New System.Windows.Forms.Label()
        Me.txtSpecialText5 = New System.Windows.Forms.TextBox()
        Me.lblSpecialMemo1 = New System.Windows.Forms.Label()
        Me.txtSpecialMemo1 = New System.Windows.Forms.TextBox()
        Me.lblSpecialMemo2 = New System.Windows.Forms.Label()
        Me.txtSpecialMemo2 = New System.Windows.Forms.TextBox()
        Me.lblSpecialMemo3 = New System.Windows.Forms.Label()
        Me.txtSpecialMemo3 = New System.Windows.Forms.TextBox()
        Me.dgvOfficial = New System.Windows.Forms.DataGridView()
        Me.colOfficialType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colOfficialName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialKana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialPost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialTel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialMail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOfficialMemo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tc.SuspendLayout()
        Me.ts.SuspendLayout()
        Me.tpBasic.SuspendLayout()
        Me.tpExtra.SuspendLayout()
        Me.tpOfficial.SuspendLayout()
        Me.tpContact.SuspendLayout()
        Me.tpSales.SuspendLayout()
        Me.tpEvent.SuspendLayout()
        Me.tpSummary.SuspendLayout()
        Me.gbWorkPlace.SuspendLayout()
        Me.gbSpecial.SuspendLayout()
        CType(Me.dgvOfficial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tc
        '
        Me.tc.Controls.Add(Me.tpBasic)
        Me.tc.Controls.Add(Me.tpExtra)
        Me.tc.Controls.Add(Me.tpOfficial)
        Me.tc.Controls.Add(Me.tpContact)
        Me.tc.Controls.Add(Me.tpSales)
        Me.tc.Controls.Add(Me.tpEvent)
        Me.tc.Controls.Add(Me.tpSummary)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.Location = New System.Drawing.Point(0, 25)
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(784, 575)
        Me.tc.TabIndex = 1
        Me.tc.Name = "tc"
        '
        'ts
        '
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.tsbDelete, Me.tsbSave, Me.tsbDataInsert, Me.tsbDataUpdate, Me.tsbDataDelete})
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Size = New System.Drawing.Size(784, 25)
        Me.ts.TabIndex = 0
        Me.ts.Name = "ts"
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbExit.Text = "戻る(&X)"
        Me.tsbExit.Name = "tsbExit"
        '
        'tsbDelete
        '
        Me.tsbDelete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDelete.Text = "削除(&D)"
        Me.tsbDelete.Name = "tsbDelete"
        '
        'tsbSave
        '
        Me.tsbSave.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSave.Text = "保存(&S)"
        Me.tsbSave.Name = "tsbSave"
        '
        'tsbDataInsert
        '
        Me.tsbDataInsert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDataInsert.Text = "追加(&I)"
        Me.tsbDataInsert.Name = "tsbDataInsert"
        '
        'tsbDataUpdate
        '
        Me.tsbDataUpdate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDataUpdate.Text = "修正(&U)"
        Me.tsbDataUpdate.Name = "tsbDataUpdate"
        '
        'tsbDataDelete
        '
        Me.tsbDataDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDataDelete.Text = "削除(&E)"
        Me.tsbDataDelete.Name = "tsbDataDelete"
        '
        'tpBasic
        '
        Me.tpBasic.Controls.Add(Me.lblCustomerCode)
        Me.tpBasic.Controls.Add(Me.txtCustomerCode)
        Me.tpBasic.Controls.Add(Me.lblCustomerType)
        Me.tpBasic.Controls.Add(Me.rdoCustomerType0)
        Me.tpBasic.Controls.Add(Me.rdoCustomerType1)
        Me.tpBasic.Controls.Add(Me.lblCustomerName)
        Me.tpBasic.Controls.Add(Me.txtCustomerName)
        Me.tpBasic.Controls.Add(Me.lblCustomerRyaku)
        Me.tpBasic.Controls.Add(Me.txtCustomerRyaku)
        Me.tpBasic.Controls.Add(Me.lblCustomerKana)
        Me.tpBasic.Controls.Add(Me.txtCustomerKana)
        Me.tpBasic.Controls.Add(Me.lblCustomerRyaku2)
        Me.tpBasic.Controls.Add(Me.txtCustomerRyaku2)
        Me.tpBasic.Controls.Add(Me.lblGender)
        Me.tpBasic.Controls.Add(Me.cmbGender)
        Me.tpBasic.Controls.Add(Me.lblBirthDate)
        Me.tpBasic.Controls.Add(Me.txtBirthDate)
        Me.tpBasic.Controls.Add(Me.lblTel1)
        Me.tpBasic.Controls.Add(Me.txtTel1)
        Me.tpBasic.Controls.Add(Me.txtTel1Memo)
        Me.tpBasic.Controls.Add(Me.lblRegistDate)
        Me.tpBasic.Controls.Add(Me.txtRegistDate)
        Me.tpBasic.Controls.Add(Me.lblTel2)
        Me.tpBasic.Controls.Add(Me.txtTel2)
        Me.tpBasic.Controls.Add(Me.txtTel2Memo)
        Me.tpBasic.Controls.Add(Me.lblGroup)
        Me.tpBasic.Controls.Add(Me.cmbGroup)
        Me.tpBasic.Controls.Add(Me.lblTel3)
        Me.tpBasic.Controls.Add(Me.txtTel3)
        Me.tpBasic.Controls.Add(Me.txtTel3Memo)
        Me.tpBasic.Controls.Add(Me.lblJob)
        Me.tpBasic.Controls.Add(Me.cmbJob)
        Me.tpBasic.Controls.Add(Me.lblFax)
        Me.tpBasic.Controls.Add(Me.txtFax)
        Me.tpBasic.Controls.Add(Me.lblMail)
        Me.tpBasic.Controls.Add(Me.txtMail)
        Me.tpBasic.Controls.Add(Me.lblMobileMail)
        Me.tpBasic.Controls.Add(Me.txtMobileMail)
        Me.tpBasic.Controls.Add(Me.lblZipCode)
        Me.tpBasic.Controls.Add(Me.txtZipCode)
        Me.tpBasic.Controls.Add(Me.btnSearchAddress1)
        Me.tpBasic.Controls.Add(Me.lblPref)
        Me.tpBasic.Controls.Add(Me.cmbPref)
        Me.tpBasic.Controls.Add(Me.lblAddress1)
        Me.tpBasic.Controls.Add(Me.txtAddress1)
        Me.tpBasic.Controls.Add(Me.lblAddress2)
        Me.tpBasic.Controls.Add(Me.txtAddress2)
        Me.tpBasic.Controls.Add(Me.lblUrl)
        Me.tpBasic.Controls.Add(Me.txtUrl)
        Me.tpBasic.Controls.Add(Me.lblTantouNames)
        Me.tpBasic.Controls.Add(Me.txtTantouNames)
        Me.tpBasic.Controls.Add(Me.btnSelectTantou)
        Me.tpBasic.Location = New System.Drawing.Point(4, 22)
        Me.tpBasic.Padding = New System.Windows.Forms.Padding(3)
        Me.tpBasic.Size = New System.Drawing.Size(776, 549)
        Me.tpBasic.TabIndex = 0
        Me.tpBasic.Text = "基本情報"
        Me.tpBasic.UseVisualStyleBackColor = True
        Me.tpBasic.Name = "tpBasic"
        '
        'tpExtra
        '
        Me.tpExtra.Controls.Add(Me.gbWorkPlace)
        Me.tpExtra.Controls.Add(Me.gbSpecial)
        Me.tpExtra.Location = New System.Drawing.Point(4, 22)
        Me.tpExtra.Padding = New System.Windows.Forms.Padding(3)
        Me.tpExtra.Size = New System.Drawing.Size(776, 549)
        Me.tpExtra.TabIndex = 1
        Me.tpExtra.Text = "補足情報"
        Me.tpExtra.UseVisualStyleBackColor = True
        Me.tpExtra.Name = "tpExtra"
        '
        'tpOfficial
        '
        Me.tpOfficial.Controls.Add(Me.dgvOfficial)
        Me.tpOfficial.Location = New System.Drawing.Point(4, 22)
        Me.tpOfficial.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOfficial.Size = New System.Drawing.Size(776, 549)
        Me.tpOfficial.TabIndex = 2
        Me.tpOfficial.Text = "関係者情報"
        Me.tpOfficial.UseVisualStyleBackColor = True
        Me.tpOfficial.Name = "tpOfficial"
        '
        'tpContact
        '
        Me.tpContact.Location = New System.Drawing.Point(4, 22)
        Me.tpContact.Padding = New System.Windows.Forms.Padding(3)
        Me.tpContact.Size = New System.Drawing.Size(776, 549)
        Me.tpContact.TabIndex = 3
        Me.tpContact.Text = "対応履歴"
        Me.tpContact.UseVisualStyleBackColor = True
        Me.tpContact.Name = "tpContact"
        '
        'tpSales
        '
        Me.tpSales.Location = New System.Drawing.Point(4, 22)
        Me.tpSales.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSales.Size = New System.Drawing.Size(776, 549)
        Me.tpSales.TabIndex = 4
        Me.tpSales.Text = "購買履歴"
        Me.tpSales.UseVisualStyleBackColor = True
        Me.tpSales.Name = "tpSales"
        '
        'tpEvent
        '
        Me.tpEvent.Location = New System.Drawing.Point(4, 22)
        Me.tpEvent.Padding = New System.Windows.Forms.Padding(3)
        Me.tpEvent.Size = New System.Drawing.Size(776, 549)
        Me.tpEvent.TabIndex = 5
        Me.tpEvent.Text = "お知らせ"
        Me.tpEvent.UseVisualStyleBackColor = True
        Me.tpEvent.Name = "tpEvent"
        '
        'tpSummary
        '
        Me.tpSummary.Location = New System.Drawing.Point(4, 22)
        Me.tpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSummary.Size = New System.Drawing.Size(776, 549)
        Me.tpSummary.TabIndex = 6
        Me.tpSummary.Text = "サマリー"
        Me.tpSummary.UseVisualStyleBackColor = True
        Me.tpSummary.Name = "tpSummary"
        '
        'lblCustomerCode
        '
        Me.lblCustomerCode.AutoSize = True
        Me.lblCustomerCode.Location = New System.Drawing.Point(14, 15)
        Me.lblCustomerCode.Size = New System.Drawing.Size(90, 12)
        Me.lblCustomerCode.TabIndex = 0
        Me.lblCustomerCode.Text = "顧客番号"
        Me.lblCustomerCode.Name = "lblCustomerCode"
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCustomerCode.Location = New System.Drawing.Point(110, 12)
        Me.txtCustomerCode.MaxLength = 15
        Me.txtCustomerCode.Size = New System.Drawing.Size(120, 19)
        Me.txtCustomerCode.TabIndex = 1
        Me.txtCustomerCode.Name = "txtCustomerCode"
        '
        'lblCustomerType
        '
        Me.lblCustomerType.AutoSize = True
        Me.lblCustomerType.Location = New System.Drawing.Point(400, 15)
        Me.lblCustomerType.Size = New System.Drawing.Size(90, 12)
        Me.lblCustomerType.TabIndex = 2
        Me.lblCustomerType.Text = "顧客種別"
        Me.lblCustomerType.Name = "lblCustomerType"
        '
        'rdoCustomerType0
        '
        Me.rdoCustomerType0.AutoSize = True
        Me.rdoCustomerType0.Location = New System.Drawing.Point(490, 13)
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
        Me.rdoCustomerType1.Location = New System.Drawing.Point(550, 13)
        Me.rdoCustomerType1.Size = New System.Drawing.Size(47, 16)
        Me.rdoCustomerType1.TabIndex = 4
        Me.rdoCustomerType1.TabStop = True
        Me.rdoCustomerType1.Text = "法人"
        Me.rdoCustomerType1.UseVisualStyleBackColor = True
        Me.rdoCustomerType1.Name = "rdoCustomerType1"
        '
        'lblCustomerName
        '
        Me.lblCustomerName.AutoSize = True
        Me.lblCustomerName.Location = New System.Drawing.Point(14, 40)
        Me.lblCustomerName.Size = New System.Drawing.Size(90, 12)
        Me.lblCustomerName.TabIndex = 5
        Me.lblCustomerName.Text = "顧客名"
        Me.lblCustomerName.Name = "lblCustomerName"
        '
        'txtCustomerName
        '
        Me.txtCustomerName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCustomerName.Location = New System.Drawing.Point(110, 37)
        Me.txtCustomerName.MaxLength = 30
        Me.txtCustomerName.Size = New System.Drawing.Size(260, 19)
        Me.txtCustomerName.TabIndex = 6
        Me.txtCustomerName.Name = "txtCustomerName"
        '
        'lblCustomerRyaku
        '
        Me.lblCustomerRyaku.AutoSize = True
        Me.lblCustomerRyaku.Location = New System.Drawing.Point(400, 40)
        Me.lblCustomerRyaku.Size = New System.Drawing.Size(90, 12)
        Me.lblCustomerRyaku.TabIndex = 7
        Me.lblCustomerRyaku.Text = "敬称"
        Me.lblCustomerRyaku.Name = "lblCustomerRyaku"
        '
        'txtCustomerRyaku
        '
        Me.txtCustomerRyaku.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCustomerRyaku.Location = New System.Drawing.Point(490, 37)
        Me.txtCustomerRyaku.MaxLength = 10
        Me.txtCustomerRyaku.Size = New System.Drawing.Size(80, 19)
        Me.txtCustomerRyaku.TabIndex = 8
        Me.txtCustomerRyaku.Name = "txtCustomerRyaku"
        '
        'lblCustomerKana
        '
        Me.lblCustomerKana.AutoSize = True
        Me.lblCustomerKana.Location = New System.Drawing.Point(14, 65)
        Me.lblCustomerKana.Size = New System.Drawing.Size(90, 12)
        Me.lblCustomerKana.TabIndex = 9
        Me.lblCustomerKana.Text = "顧客名カナ"
        Me.lblCustomerKana.Name = "lblCustomerKana"
        '
        'txtCustomerKana
        '
        Me.txtCustomerKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtCustomerKana.Location = New System.Drawing.Point(110, 62)
        Me.txtCustomerKana.MaxLength = 30
        Me.txtCustomerKana.Size = New System.Drawing.Size(260, 19)
        Me.txtCustomerKana.TabIndex = 10
        Me.txtCustomerKana.Name = "txtCustomerKana"
        '
        'lblCustomerRyaku2
        '
        Me.lblCustomerRyaku2.AutoSize = True
        Me.lblCustomerRyaku2.Location = New System.Drawing.Point(400, 65)
        Me.lblCustomerRyaku2.Size = New System.Drawing.Size(90, 12)
        Me.lblCustomerRyaku2.TabIndex = 11
        Me.lblCustomerRyaku2.Text = "略称"
        Me.lblCustomerRyaku2.Name = "lblCustomerRyaku2"
        '
        'txtCustomerRyaku2
        '
        Me.txtCustomerRyaku2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCustomerRyaku2.Location = New System.Drawing.Point(490, 62)
        Me.txtCustomerRyaku2.MaxLength = 30
        Me.txtCustomerRyaku2.Size = New System.Drawing.Size(160, 19)
        Me.txtCustomerRyaku2.TabIndex = 12
        Me.txtCustomerRyaku2.Name = "txtCustomerRyaku2"
        '
        'lblGender
        '
        Me.lblGender.AutoSize = True
        Me.lblGender.Location = New System.Drawing.Point(14, 90)
        Me.lblGender.Size = New System.Drawing.Size(90, 12)
        Me.lblGender.TabIndex = 13
        Me.lblGender.Text = "性別"
        Me.lblGender.Name = "lblGender"
        '
        'cmbGender
        '
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.FormattingEnabled = True
        Me.cmbGender.Location = New System.Drawing.Point(110, 87)
        Me.cmbGender.Size = New System.Drawing.Size(120, 20)
        Me.cmbGender.TabIndex = 14
        Me.cmbGender.Name = "cmbGender"
        '
        'lblBirthDate
        '
        Me.lblBirthDate.AutoSize = True
        Me.lblBirthDate.Location = New System.Drawing.Point(400, 90)
        Me.lblBirthDate.Size = New System.Drawing.Size(90, 12)
        Me.lblBirthDate.TabIndex = 15
        Me.lblBirthDate.Text = "誕生日"
        Me.lblBirthDate.Name = "lblBirthDate"
        '
        'txtBirthDate
        '
        Me.txtBirthDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBirthDate.Location = New System.Drawing.Point(490, 87)
        Me.txtBirthDate.MaxLength = 12
        Me.txtBirthDate.Size = New System.Drawing.Size(100, 19)
        Me.txtBirthDate.TabIndex = 16
        Me.txtBirthDate.Name = "txtBirthDate"
        '
        'lblTel1
        '
        Me.lblTel1.AutoSize = True
        Me.lblTel1.Location = New System.Drawing.Point(14, 115)
        Me.lblTel1.Size = New System.Drawing.Size(90, 12)
        Me.lblTel1.TabIndex = 17
        Me.lblTel1.Text = "電話番号1"
        Me.lblTel1.Name = "lblTel1"
        '
        'txtTel1
        '
        Me.txtTel1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel1.Location = New System.Drawing.Point(110, 112)
        Me.txtTel1.MaxLength = 15
        Me.txtTel1.Size = New System.Drawing.Size(120, 19)
        Me.txtTel1.TabIndex = 18
        Me.txtTel1.Name = "txtTel1"
        '
        'txtTel1Memo
        '
        Me.txtTel1Memo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTel1Memo.Location = New System.Drawing.Point(236, 112)
        Me.txtTel1Memo.MaxLength = 20
        Me.txtTel1Memo.Size = New System.Drawing.Size(134, 19)
        Me.txtTel1Memo.TabIndex = 19
        Me.txtTel1Memo.Name = "txtTel1Memo"
        '
        'lblRegistDate
        '
        Me.lblRegistDate.AutoSize = True
        Me.lblRegistDate.Location = New System.Drawing.Point(400, 115)
        Me.lblRegistDate.Size = New System.Drawing.Size(90, 12)
        Me.lblRegistDate.TabIndex = 20
        Me.lblRegistDate.Text = "登録日"
        Me.lblRegistDate.Name = "lblRegistDate"
        '
        'txtRegistDate
        '
        Me.txtRegistDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtRegistDate.Location = New System.Drawing.Point(490, 112)
        Me.txtRegistDate.MaxLength = 12
        Me.txtRegistDate.Size = New System.Drawing.Size(100, 19)
        Me.txtRegistDate.TabIndex = 21
        Me.txtRegistDate.Name = "txtRegistDate"
        '
        'lblTel2
        '
        Me.lblTel2.AutoSize = True
        Me.lblTel2.Location = New System.Drawing.Point(14, 140)
        Me.lblTel2.Size = New System.Drawing.Size(90, 12)
        Me.lblTel2.TabIndex = 22
        Me.lblTel2.Text = "電話番号2"
        Me.lblTel2.Name = "lblTel2"
        '
        'txtTel2
        '
        Me.txtTel2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel2.Location = New System.Drawing.Point(110, 137)
        Me.txtTel2.MaxLength = 15
        Me.txtTel2.Size = New System.Drawing.Size(120, 19)
        Me.txtTel2.TabIndex = 23
        Me.txtTel2.Name = "txtTel2"
        '
        'txtTel2Memo
        '
        Me.txtTel2Memo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTel2Memo.Location = New System.Drawing.Point(236, 137)
        Me.txtTel2Memo.MaxLength = 20
        Me.txtTel2Memo.Size = New System.Drawing.Size(134, 19)
        Me.txtTel2Memo.TabIndex = 24
        Me.txtTel2Memo.Name = "txtTel2Memo"
        '
        'lblGroup
        '
        Me.lblGroup.AutoSize = True
        Me.lblGroup.Location = New System.Drawing.Point(400, 140)
        Me.lblGroup.Size = New System.Drawing.Size(90, 12)
        Me.lblGroup.TabIndex = 25
        Me.lblGroup.Text = "グループ１"
        Me.lblGroup.Name = "lblGroup"
        '
        'cmbGroup
        '
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(490, 137)
        Me.cmbGroup.Size = New System.Drawing.Size(160, 20)
        Me.cmbGroup.TabIndex = 26
        Me.cmbGroup.Name = "cmbGroup"
        '
        'lblTel3
        '
        Me.lblTel3.AutoSize = True
        Me.lblTel3.Location = New System.Drawing.Point(14, 165)
        Me.lblTel3.Size = New System.Drawing.Size(90, 12)
        Me.lblTel3.TabIndex = 27
        Me.lblTel3.Text = "電話番号3"
        Me.lblTel3.Name = "lblTel3"
        '
        'txtTel3
        '
        Me.txtTel3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTel3.Location = New System.Drawing.Point(110, 162)
        Me.txtTel3.MaxLength = 15
        Me.txtTel3.Size = New System.Drawing.Size(120, 19)
        Me.txtTel3.TabIndex = 28
        Me.txtTel3.Name = "txtTel3"
        '
        'txtTel3Memo
        '
        Me.txtTel3Memo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTel3Memo.Location = New System.Drawing.Point(236, 162)
        Me.txtTel3Memo.MaxLength = 20
        Me.txtTel3Memo.Size = New System.Drawing.Size(134, 19)
        Me.txtTel3Memo.TabIndex = 29
        Me.txtTel3Memo.Name = "txtTel3Memo"
        '
        'lblJob
        '
        Me.lblJob.AutoSize = True
        Me.lblJob.Location = New System.Drawing.Point(400, 165)
        Me.lblJob.Size = New System.Drawing.Size(90, 12)
        Me.lblJob.TabIndex = 30
        Me.lblJob.Text = "グループ２"
        Me.lblJob.Name = "lblJob"
        '
        'cmbJob
        '
        Me.cmbJob.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJob.FormattingEnabled = True
        Me.cmbJob.Location = New System.Drawing.Point(490, 162)
        Me.cmbJob.Size = New System.Drawing.Size(160, 20)
        Me.cmbJob.TabIndex = 31
        Me.cmbJob.Name = "cmbJob"
        '
        'lblFax
        '
        Me.lblFax.AutoSize = True
        Me.lblFax.Location = New System.Drawing.Point(14, 190)
        Me.lblFax.Size = New System.Drawing.Size(90, 12)
        Me.lblFax.TabIndex = 32
        Me.lblFax.Text = "FAX番号"
        Me.lblFax.Name = "lblFax"
        '
        'txtFax
        '
        Me.txtFax.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFax.Location = New System.Drawing.Point(110, 187)
        Me.txtFax.MaxLength = 15
        Me.txtFax.Size = New System.Drawing.Size(120, 19)
        Me.txtFax.TabIndex = 33
        Me.txtFax.Name = "txtFax"
        '
        'lblMail
        '
        Me.lblMail.AutoSize = True
        Me.lblMail.Location = New System.Drawing.Point(14, 215)
        Me.lblMail.Size = New System.Drawing.Size(90, 12)
        Me.lblMail.TabIndex = 34
        Me.lblMail.Text = "メールアドレス"
        Me.lblMail.Name = "lblMail"
        '
        'txtMail
        '
        Me.txtMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMail.Location = New System.Drawing.Point(110, 212)
        Me.txtMail.MaxLength = 100
        Me.txtMail.Size = New System.Drawing.Size(260, 19)
        Me.txtMail.TabIndex = 35
        Me.txtMail.Name = "txtMail"
        '
        'lblMobileMail
        '
        Me.lblMobileMail.AutoSize = True
        Me.lblMobileMail.Location = New System.Drawing.Point(400, 215)
        Me.lblMobileMail.Size = New System.Drawing.Size(90, 12)
        Me.lblMobileMail.TabIndex = 36
        Me.lblMobileMail.Text = "携帯メール"
        Me.lblMobileMail.Name = "lblMobileMail"
        '
        'txtMobileMail
        '
        Me.txtMobileMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMobileMail.Location = New System.Drawing.Point(490, 212)
        Me.txtMobileMail.MaxLength = 100
        Me.txtMobileMail.Size = New System.Drawing.Size(260, 19)
        Me.txtMobileMail.TabIndex = 37
        Me.txtMobileMail.Name = "txtMobileMail"
        '
        'lblZipCode
        '
        Me.lblZipCode.AutoSize = True
        Me.lblZipCode.Location = New System.Drawing.Point(14, 240)
        Me.lblZipCode.Size = New System.Drawing.Size(90, 12)
        Me.lblZipCode.TabIndex = 38
        Me.lblZipCode.Text = "郵便番号"
        Me.lblZipCode.Name = "lblZipCode"
        '
        'txtZipCode
        '
        Me.txtZipCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtZipCode.Location = New System.Drawing.Point(110, 237)
        Me.txtZipCode.MaxLength = 8
        Me.txtZipCode.Size = New System.Drawing.Size(80, 19)
        Me.txtZipCode.TabIndex = 39
        Me.txtZipCode.Name = "txtZipCode"
        '
        'btnSearchAddress1
        '
        Me.btnSearchAddress1.Location = New System.Drawing.Point(196, 236)
        Me.btnSearchAddress1.Size = New System.Drawing.Size(75, 21)
        Me.btnSearchAddress1.TabIndex = 40
        Me.btnSearchAddress1.Text = "住所検索"
        Me.btnSearchAddress1.UseVisualStyleBackColor = True
        Me.btnSearchAddress1.Name = "btnSearchAddress1"
        '
        'lblPref
        '
        Me.lblPref.AutoSize = True
        Me.lblPref.Location = New System.Drawing.Point(290, 240)
        Me.lblPref.Size = New System.Drawing.Size(60, 12)
        Me.lblPref.TabIndex = 41
        Me.lblPref.Text = "都道府県"
        Me.lblPref.Name = "lblPref"
        '
        'cmbPref
        '
        Me.cmbPref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPref.FormattingEnabled = True
        Me.cmbPref.Location = New System.Drawing.Point(350, 237)
        Me.cmbPref.Size = New System.Drawing.Size(100, 20)
        Me.cmbPref.TabIndex = 42
        Me.cmbPref.Name = "cmbPref"
        '
        'lblAddress1
        '
        Me.lblAddress1.AutoSize = True
        Me.lblAddress1.Location = New System.Drawing.Point(14, 265)
        Me.lblAddress1.Size = New System.Drawing.Size(90, 12)
        Me.lblAddress1.TabIndex = 43
        Me.lblAddress1.Text = "住所１"
        Me.lblAddress1.Name = "lblAddress1"
        '
        'txtAddress1
        '
        Me.txtAddress1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress1.Location = New System.Drawing.Point(110, 262)
        Me.txtAddress1.MaxLength = 100
        Me.txtAddress1.Size = New System.Drawing.Size(640, 19)
        Me.txtAddress1.TabIndex = 44
        Me.txtAddress1.Name = "txtAddress1"
        '
        'lblAddress2
        '
        Me.lblAddress2.AutoSize = True
        Me.lblAddress2.Location = New System.Drawing.Point(14, 290)
        Me.lblAddress2.Size = New System.Drawing.Size(90, 12)
        Me.lblAddress2.TabIndex = 45
        Me.lblAddress2.Text = "住所２"
        Me.lblAddress2.Name = "lblAddress2"
        '
        'txtAddress2
        '
        Me.txtAddress2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress2.Location = New System.Drawing.Point(110, 287)
        Me.txtAddress2.MaxLength = 100
        Me.txtAddress2.Size = New System.Drawing.Size(640, 19)
        Me.txtAddress2.TabIndex = 46
        Me.txtAddress2.Name = "txtAddress2"
        '
        'lblUrl
        '
        Me.lblUrl.AutoSize = True
        Me.lblUrl.Location = New System.Drawing.Point(14, 315)
        Me.lblUrl.Size = New System.Drawing.Size(90, 12)
        Me.lblUrl.TabIndex = 47
        Me.lblUrl.Text = "URL"
        Me.lblUrl.Name = "lblUrl"
        '
        'txtUrl
        '
        Me.txtUrl.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUrl.Location = New System.Drawing.Point(110, 312)
        Me.txtUrl.MaxLength = 100
        Me.txtUrl.Size = New System.Drawing.Size(640, 19)
        Me.txtUrl.TabIndex = 48
        Me.txtUrl.Name = "txtUrl"
        '
        'lblTantouNames
        '
        Me.lblTantouNames.AutoSize = True
        Me.lblTantouNames.Location = New System.Drawing.Point(14, 340)
        Me.lblTantouNames.Size = New System.Drawing.Size(90, 12)
        Me.lblTantouNames.TabIndex = 49
        Me.lblTantouNames.Text = "顧客担当者"
        Me.lblTantouNames.Name = "lblTantouNames"
        '
        'txtTantouNames
        '
        Me.txtTantouNames.Location = New System.Drawing.Point(110, 337)
        Me.txtTantouNames.ReadOnly = True
        Me.txtTantouNames.Size = New System.Drawing.Size(560, 19)
        Me.txtTantouNames.TabIndex = 50
        Me.txtTantouNames.Name = "txtTantouNames"
        '
        'btnSelectTantou
        '
        Me.btnSelectTantou.Location = New System.Drawing.Point(676, 336)
        Me.btnSelectTantou.Size = New System.Drawing.Size(75, 21)
        Me.btnSelectTantou.TabIndex = 51
        Me.btnSelectTantou.Text = "選択"
        Me.btnSelectTantou.UseVisualStyleBackColor = True
        Me.btnSelectTantou.Name = "btnSelectTantou"
        '
        'gbWorkPlace
        '
        Me.gbWorkPlace.Controls.Add(Me.lblWorkPlaceName)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceName)
        Me.gbWorkPlace.Controls.Add(Me.lblWorkPlaceKana)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceKana)
        Me.gbWorkPlace.Controls.Add(Me.lblWorkPlaceUnit)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceUnit)
        Me.gbWorkPlace.Controls.Add(Me.lblWorkPlacePost)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlacePost)
        Me.gbWorkPlace.Controls.Add(Me.lblWorkPlaceTel)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceTel)
        Me.gbWorkPlace.Controls.Add(Me.lblWorkPlaceZipCode)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceZipCode)
        Me.gbWorkPlace.Controls.Add(Me.btnSearchAddress2)
        Me.gbWorkPlace.Controls.Add(Me.lblWorkPlacePref)
        Me.gbWorkPlace.Controls.Add(Me.cmbWorkPlacePref)
        Me.gbWorkPlace.Controls.Add(Me.lblWorkPlaceAddress1)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceAddress1)
        Me.gbWorkPlace.Controls.Add(Me.lblWorkPlaceAddress2)
        Me.gbWorkPlace.Controls.Add(Me.txtWorkPlaceAddress2)
        Me.gbWorkPlace.Location = New System.Drawing.Point(8, 6)
        Me.gbWorkPlace.Size = New System.Drawing.Size(760, 176)
        Me.gbWorkPlace.TabIndex = 0
        Me.gbWorkPlace.TabStop = False
        Me.gbWorkPlace.Text = "勤務先"
        Me.gbWorkPlace.Name = "gbWorkPlace"
        '
        'lblWorkPlaceName
        '
        Me.lblWorkPlaceName.AutoSize = True
        Me.lblWorkPlaceName.Location = New System.Drawing.Point(12, 23)
        Me.lblWorkPlaceName.Size = New System.Drawing.Size(90, 12)
        Me.lblWorkPlaceName.TabIndex = 52
        Me.lblWorkPlaceName.Text = "名称"
        Me.lblWorkPlaceName.Name = "lblWorkPlaceName"
        '
        'txtWorkPlaceName
        '
        Me.txtWorkPlaceName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWorkPlaceName.Location = New System.Drawing.Point(100, 20)
        Me.txtWorkPlaceName.MaxLength = 30
        Me.txtWorkPlaceName.Size = New System.Drawing.Size(260, 19)
        Me.txtWorkPlaceName.TabIndex = 53
        Me.txtWorkPlaceName.Name = "txtWorkPlaceName"
        '
        'lblWorkPlaceKana
        '
        Me.lblWorkPlaceKana.AutoSize = True
        Me.lblWorkPlaceKana.Location = New System.Drawing.Point(380, 23)
        Me.lblWorkPlaceKana.Size = New System.Drawing.Size(90, 12)
        Me.lblWorkPlaceKana.TabIndex = 54
        Me.lblWorkPlaceKana.Text = "カナ"
        Me.lblWorkPlaceKana.Name = "lblWorkPlaceKana"
        '
        'txtWorkPlaceKana
        '
        Me.txtWorkPlaceKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtWorkPlaceKana.Location = New System.Drawing.Point(470, 20)
        Me.txtWorkPlaceKana.MaxLength = 30
        Me.txtWorkPlaceKana.Size = New System.Drawing.Size(260, 19)
        Me.txtWorkPlaceKana.TabIndex = 55
        Me.txtWorkPlaceKana.Name = "txtWorkPlaceKana"
        '
        'lblWorkPlaceUnit
        '
        Me.lblWorkPlaceUnit.AutoSize = True
        Me.lblWorkPlaceUnit.Location = New System.Drawing.Point(12, 48)
        Me.lblWorkPlaceUnit.Size = New System.Drawing.Size(90, 12)
        Me.lblWorkPlaceUnit.TabIndex = 56
        Me.lblWorkPlaceUnit.Text = "部署"
        Me.lblWorkPlaceUnit.Name = "lblWorkPlaceUnit"
        '
        'txtWorkPlaceUnit
        '
        Me.txtWorkPlaceUnit.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWorkPlaceUnit.Location = New System.Drawing.Point(100, 45)
        Me.txtWorkPlaceUnit.MaxLength = 100
        Me.txtWorkPlaceUnit.Size = New System.Drawing.Size(260, 19)
        Me.txtWorkPlaceUnit.TabIndex = 57
        Me.txtWorkPlaceUnit.Name = "txtWorkPlaceUnit"
        '
        'lblWorkPlacePost
        '
        Me.lblWorkPlacePost.AutoSize = True
        Me.lblWorkPlacePost.Location = New System.Drawing.Point(380, 48)
        Me.lblWorkPlacePost.Size = New System.Drawing.Size(90, 12)
        Me.lblWorkPlacePost.TabIndex = 58
        Me.lblWorkPlacePost.Text = "役職"
        Me.lblWorkPlacePost.Name = "lblWorkPlacePost"
        '
        'txtWorkPlacePost
        '
        Me.txtWorkPlacePost.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWorkPlacePost.Location = New System.Drawing.Point(470, 45)
        Me.txtWorkPlacePost.MaxLength = 60
        Me.txtWorkPlacePost.Size = New System.Drawing.Size(260, 19)
        Me.txtWorkPlacePost.TabIndex = 59
        Me.txtWorkPlacePost.Name = "txtWorkPlacePost"
        '
        'lblWorkPlaceTel
        '
        Me.lblWorkPlaceTel.AutoSize = True
        Me.lblWorkPlaceTel.Location = New System.Drawing.Point(12, 73)
        Me.lblWorkPlaceTel.Size = New System.Drawing.Size(90, 12)
        Me.lblWorkPlaceTel.TabIndex = 60
        Me.lblWorkPlaceTel.Text = "電話番号"
        Me.lblWorkPlaceTel.Name = "lblWorkPlaceTel"
        '
        'txtWorkPlaceTel
        '
        Me.txtWorkPlaceTel.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtWorkPlaceTel.Location = New System.Drawing.Point(100, 70)
        Me.txtWorkPlaceTel.MaxLength = 15
        Me.txtWorkPlaceTel.Size = New System.Drawing.Size(120, 19)
        Me.txtWorkPlaceTel.TabIndex = 61
        Me.txtWorkPlaceTel.Name = "txtWorkPlaceTel"
        '
        'lblWorkPlaceZipCode
        '
        Me.lblWorkPlaceZipCode.AutoSize = True
        Me.lblWorkPlaceZipCode.Location = New System.Drawing.Point(12, 98)
        Me.lblWorkPlaceZipCode.Size = New System.Drawing.Size(90, 12)
        Me.lblWorkPlaceZipCode.TabIndex = 62
        Me.lblWorkPlaceZipCode.Text = "郵便番号"
        Me.lblWorkPlaceZipCode.Name = "lblWorkPlaceZipCode"
        '
        'txtWorkPlaceZipCode
        '
        Me.txtWorkPlaceZipCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtWorkPlaceZipCode.Location = New System.Drawing.Point(100, 95)
        Me.txtWorkPlaceZipCode.MaxLength = 8
        Me.txtWorkPlaceZipCode.Size = New System.Drawing.Size(80, 19)
        Me.txtWorkPlaceZipCode.TabIndex = 63
        Me.txtWorkPlaceZipCode.Name = "txtWorkPlaceZipCode"
        '
        'btnSearchAddress2
        '
        Me.btnSearchAddress2.Location = New System.Drawing.Point(186, 94)
        Me.btnSearchAddress2.Size = New System.Drawing.Size(75, 21)
        Me.btnSearchAddress2.TabIndex = 64
        Me.btnSearchAddress2.Text = "住所検索"
        Me.btnSearchAddress2.UseVisualStyleBackColor = True
        Me.btnSearchAddress2.Name = "btnSearchAddress2"
        '
        'lblWorkPlacePref
        '
        Me.lblWorkPlacePref.AutoSize = True
        Me.lblWorkPlacePref.Location = New System.Drawing.Point(280, 98)
        Me.lblWorkPlacePref.Size = New System.Drawing.Size(60, 12)
        Me.lblWorkPlacePref.TabIndex = 65
        Me.lblWorkPlacePref.Text = "都道府県"
        Me.lblWorkPlacePref.Name = "lblWorkPlacePref"
        '
        'cmbWorkPlacePref
        '
        Me.cmbWorkPlacePref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWorkPlacePref.FormattingEnabled = True
        Me.cmbWorkPlacePref.Location = New System.Drawing.Point(340, 95)
        Me.cmbWorkPlacePref.Size = New System.Drawing.Size(100, 20)
        Me.cmbWorkPlacePref.TabIndex = 66
        Me.cmbWorkPlacePref.Name = "cmbWorkPlacePref"
        '
        'lblWorkPlaceAddress1
        '
        Me.lblWorkPlaceAddress1.AutoSize = True
        Me.lblWorkPlaceAddress1.Location = New System.Drawing.Point(12, 123)
        Me.lblWorkPlaceAddress1.Size = New System.Drawing.Size(90, 12)
        Me.lblWorkPlaceAddress1.TabIndex = 67
        Me.lblWorkPlaceAddress1.Text = "住所１"
        Me.lblWorkPlaceAddress1.Name = "lblWorkPlaceAddress1"
        '
        'txtWorkPlaceAddress1
        '
        Me.txtWorkPlaceAddress1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWorkPlaceAddress1.Location = New System.Drawing.Point(100, 120)
        Me.txtWorkPlaceAddress1.MaxLength = 100
        Me.txtWorkPlaceAddress1.Size = New System.Drawing.Size(640, 19)
        Me.txtWorkPlaceAddress1.TabIndex = 68
        Me.txtWorkPlaceAddress1.Name = "txtWorkPlaceAddress1"
        '
        'lblWorkPlaceAddress2
        '
        Me.lblWorkPlaceAddress2.AutoSize = True
        Me.lblWorkPlaceAddress2.Location = New System.Drawing.Point(12, 148)
        Me.lblWorkPlaceAddress2.Size = New System.Drawing.Size(90, 12)
        Me.lblWorkPlaceAddress2.TabIndex = 69
        Me.lblWorkPlaceAddress2.Text = "住所２"
        Me.lblWorkPlaceAddress2.Name = "lblWorkPlaceAddress2"
        '
        'txtWorkPlaceAddress2
        '
        Me.txtWorkPlaceAddress2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtWorkPlaceAddress2.Location = New System.Drawing.Point(100, 145)
        Me.txtWorkPlaceAddress2.MaxLength = 100
        Me.txtWorkPlaceAddress2.Size = New System.Drawing.Size(640, 19)
        Me.txtWorkPlaceAddress2.TabIndex = 70
        Me.txtWorkPlaceAddress2.Name = "txtWorkPlaceAddress2"
        '
        'gbSpecial
        '
        Me.gbSpecial.Controls.Add(Me.lblSpecialDay1)
        Me.gbSpecial.Controls.Add(Me.txtSpecialDay1)
        Me.gbSpecial.Controls.Add(Me.lblSpecialDay2)
        Me.gbSpecial.Controls.Add(Me.txtSpecialDay2)
        Me.gbSpecial.Controls.Add(Me.lblSpecialDay3)
        Me.gbSpecial.Controls.Add(Me.txtSpecialDay3)
        Me.gbSpecial.Controls.Add(Me.lblSpecialText1)
        Me.gbSpecial.Controls.Add(Me.txtSpecialText1)
        Me.gbSpecial.Controls.Add(Me.lblSpecialText2)
        Me.gbSpecial.Controls.Add(Me.txtSpecialText2)
        Me.gbSpecial.Controls.Add(Me.lblSpecialText3)
        Me.gbSpecial.Controls.Add(Me.txtSpecialText3)
        Me.gbSpecial.Controls.Add(Me.lblSpecialText4)
        Me.gbSpecial.Controls.Add(Me.txtSpecialText4)
        Me.gbSpecial.Controls.Add(Me.lblSpecialText5)
        Me.gbSpecial.Controls.Add(Me.txtSpecialText5)
        Me.gbSpecial.Controls.Add(Me.lblSpecialMemo1)
        Me.gbSpecial.Controls.Add(Me.txtSpecialMemo1)
        Me.gbSpecial.Controls.Add(Me.lblSpecialMemo2)
        Me.gbSpecial.Controls.Add(Me.txtSpecialMemo2)
        Me.gbSpecial.Controls.Add(Me.lblSpecialMemo3)
        Me.gbSpecial.Controls.Add(Me.txtSpecialMemo3)
        Me.gbSpecial.Location = New System.Drawing.Point(8, 188)
        Me.gbSpecial.Size = New System.Drawing.Size(760, 350)
        Me.gbSpecial.TabIndex = 1
        Me.gbSpecial.TabStop = False
        Me.gbSpecial.Text = "自由項目"
        Me.gbSpecial.Name = "gbSpecial"
        '
        'lblSpecialDay1
        '
        Me.lblSpecialDay1.AutoSize = True
        Me.lblSpecialDay1.Location = New System.Drawing.Point(12, 23)
        Me.lblSpecialDay1.Size = New System.Drawing.Size(110, 12)
        Me.lblSpecialDay1.TabIndex = 71
        Me.lblSpecialDay1.Text = "日付項目1"
        Me.lblSpecialDay1.Name = "lblSpecialDay1"
        '
        'txtSpecialDay1
        '
        Me.txtSpecialDay1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSpecialDay1.Location = New System.Drawing.Point(126, 20)
        Me.txtSpecialDay1.MaxLength = 12
        Me.txtSpecialDay1.Size = New System.Drawing.Size(100, 19)
        Me.txtSpecialDay1.TabIndex = 72
        Me.txtSpecialDay1.Name = "txtSpecialDay1"
        '
        'lblSpecialDay2
        '
        Me.lblSpecialDay2.AutoSize = True
        Me.lblSpecialDay2.Location = New System.Drawing.Point(12, 48)
        Me.lblSpecialDay2.Size = New System.Drawing.Size(110, 12)
        Me.lblSpecialDay2.TabIndex = 73
        Me.lblSpecialDay2.Text = "日付項目2"
        Me.lblSpecialDay2.Name = "lblSpecialDay2"
        '
        'txtSpecialDay2
        '
        Me.txtSpecialDay2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSpecialDay2.Location = New System.Drawing.Point(126, 45)
        Me.txtSpecialDay2.MaxLength = 12
        Me.txtSpecialDay2.Size = New System.Drawing.Size(100, 19)
        Me.txtSpecialDay2.TabIndex = 74
        Me.txtSpecialDay2.Name = "txtSpecialDay2"
        '
        'lblSpecialDay3
        '
        Me.lblSpecialDay3.AutoSize = True
        Me.lblSpecialDay3.Location = New System.Drawing.Point(12, 73)
        Me.lblSpecialDay3.Size = New System.Drawing.Size(110, 12)
        Me.lblSpecialDay3.TabIndex = 75
        Me.lblSpecialDay3.Text = "日付項目3"
        Me.lblSpecialDay3.Name = "lblSpecialDay3"
        '
        'txtSpecialDay3
        '
        Me.txtSpecialDay3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSpecialDay3.Location = New System.Drawing.Point(126, 70)
        Me.txtSpecialDay3.MaxLength = 12
        Me.txtSpecialDay3.Size = New System.Drawing.Size(100, 19)
        Me.txtSpecialDay3.TabIndex = 76
        Me.txtSpecialDay3.Name = "txtSpecialDay3"
        '
        'lblSpecialText1
        '
        Me.lblSpecialText1.AutoSize = True
        Me.lblSpecialText1.Location = New System.Drawing.Point(250, 23)
        Me.lblSpecialText1.Size = New System.Drawing.Size(110, 12)
        Me.lblSpecialText1.TabIndex = 77
        Me.lblSpecialText1.Text = "自由入力欄1"
        Me.lblSpecialText1.Name = "lblSpecialText1"
        '
        'txtSpecialText1
        '
        Me.txtSpecialText1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText1.Location = New System.Drawing.Point(366, 20)
        Me.txtSpecialText1.MaxLength = 50
        Me.txtSpecialText1.Size = New System.Drawing.Size(380, 19)
        Me.txtSpecialText1.TabIndex = 78
        Me.txtSpecialText1.Name = "txtSpecialText1"
        '
        'lblSpecialText2
        '
        Me.lblSpecialText2.AutoSize = True
        Me.lblSpecialText2.Location = New System.Drawing.Point(250, 48)
        Me.lblSpecialText2.Size = New System.Drawing.Size(110, 12)
        Me.lblSpecialText2.TabIndex = 79
        Me.lblSpecialText2.Text = "自由入力欄2"
        Me.lblSpecialText2.Name = "lblSpecialText2"
        '
        'txtSpecialText2
        '
        Me.txtSpecialText2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText2.Location = New System.Drawing.Point(366, 45)
        Me.txtSpecialText2.MaxLength = 50
        Me.txtSpecialText2.Size = New System.Drawing.Size(380, 19)
        Me.txtSpecialText2.TabIndex = 80
        Me.txtSpecialText2.Name = "txtSpecialText2"
        '
        'lblSpecialText3
        '
        Me.lblSpecialText3.AutoSize = True
        Me.lblSpecialText3.Location = New System.Drawing.Point(250, 73)
        Me.lblSpecialText3.Size = New System.Drawing.Size(110, 12)
        Me.lblSpecialText3.TabIndex = 81
        Me.lblSpecialText3.Text = "自由入力欄3"
        Me.lblSpecialText3.Name = "lblSpecialText3"
        '
        'txtSpecialText3
        '
        Me.txtSpecialText3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText3.Location = New System.Drawing.Point(366, 70)
        Me.txtSpecialText3.MaxLength = 50
        Me.txtSpecialText3.Size = New System.Drawing.Size(380, 19)
        Me.txtSpecialText3.TabIndex = 82
        Me.txtSpecialText3.Name = "txtSpecialText3"
        '
        'lblSpecialText4
        '
        Me.lblSpecialText4.AutoSize = True
        Me.lblSpecialText4.Location = New System.Drawing.Point(250, 98)
        Me.lblSpecialText4.Size = New System.Drawing.Size(110, 12)
        Me.lblSpecialText4.TabIndex = 83
        Me.lblSpecialText4.Text = "自由入力欄4"
        Me.lblSpecialText4.Name = "lblSpecialText4"
        '
        'txtSpecialText4
        '
        Me.txtSpecialText4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText4.Location = New System.Drawing.Point(366, 95)
        Me.txtSpecialText4.MaxLength = 50
        Me.txtSpecialText4.Size = New System.Drawing.Size(380, 19)
        Me.txtSpecialText4.TabIndex = 84
        Me.txtSpecialText4.Name = "txtSpecialText4"
        '
        'lblSpecialText5
        '
        Me.lblSpecialText5.AutoSize = True
        Me.lblSpecialText5.Location = New System.Drawing.Point(250, 123)
        Me.lblSpecialText5.Size = New System.Drawing.Size(110, 12)
        Me.lblSpecialText5.TabIndex = 85
        Me.lblSpecialText5.Text = "自由入力欄5"
        Me.lblSpecialText5.Name = "lblSpecialText5"
        '
        'txtSpecialText5
        '
        Me.txtSpecialText5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialText5.Location = New System.Drawing.Point(366, 120)
        Me.txtSpecialText5.MaxLength = 50
        Me.txtSpecialText5.Size = New System.Drawing.Size(380, 19)
        Me.txtSpecialText5.TabIndex = 86
        Me.txtSpecialText5.Name = "txtSpecialText5"
        '
        'lblSpecialMemo1
        '
        Me.lblSpecialMemo1.AutoSize = True
        Me.lblSpecialMemo1.Location = New System.Drawing.Point(12, 151)
        Me.lblSpecialMemo1.Size = New System.Drawing.Size(110, 12)
        Me.lblSpecialMemo1.TabIndex = 87
        Me.lblSpecialMemo1.Text = "メモ1"
        Me.lblSpecialMemo1.Name = "lblSpecialMemo1"
        '
        'txtSpecialMemo1
        '
        Me.txtSpecialMemo1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialMemo1.Location = New System.Drawing.Point(126, 148)
        Me.txtSpecialMemo1.Multiline = True
        Me.txtSpecialMemo1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSpecialMemo1.Size = New System.Drawing.Size(620, 60)
        Me.txtSpecialMemo1.TabIndex = 88
        Me.txtSpecialMemo1.Name = "txtSpecialMemo1"
        '
        'lblSpecialMemo2
        '
        Me.lblSpecialMemo2.AutoSize = True
        Me.lblSpecialMemo2.Location = New System.Drawing.Point(12, 217)
        Me.lblSpecialMemo2.Size = New System.Drawing.Size(110, 12)
        Me.lblSpecialMemo2.TabIndex = 89
        Me.lblSpecialMemo2.Text = "メモ2"
        Me.lblSpecialMemo2.Name = "lblSpecialMemo2"
        '
        'txtSpecialMemo2
        '
        Me.txtSpecialMemo2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialMemo2.Location = New System.Drawing.Point(126, 214)
        Me.txtSpecialMemo2.Multiline = True
        Me.txtSpecialMemo2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSpecialMemo2.Size = New System.Drawing.Size(620, 60)
        Me.txtSpecialMemo2.TabIndex = 90
        Me.txtSpecialMemo2.Name = "txtSpecialMemo2"
        '
        'lblSpecialMemo3
        '
        Me.lblSpecialMemo3.AutoSize = True
        Me.lblSpecialMemo3.Location = New System.Drawing.Point(12, 283)
        Me.lblSpecialMemo3.Size = New System.Drawing.Size(110, 12)
        Me.lblSpecialMemo3.TabIndex = 91
        Me.lblSpecialMemo3.Text = "メモ3"
        Me.lblSpecialMemo3.Name = "lblSpecialMemo3"
        '
        'txtSpecialMemo3
        '
        Me.txtSpecialMemo3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSpecialMemo3.Location = New System.Drawing.Point(126, 280)
        Me.txtSpecialMemo3.Multiline = True
        Me.txtSpecialMemo3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSpecialMemo3.Size = New System.Drawing.Size(620, 60)
        Me.txtSpecialMemo3.TabIndex = 92
        Me.txtSpecialMemo3.Name = "txtSpecialMemo3"
        '
        'dgvOfficial
        '
        Me.dgvOfficial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOfficialType, Me.colOfficialName, Me.colOfficialKana, Me.colOfficialPost, Me.colOfficialTel, Me.colOfficialMail, Me.colOfficialMemo})
        Me.dgvOfficial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOfficial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOfficial.Location = New System.Drawing.Point(3, 3)
        Me.dgvOfficial.Size = New System.Drawing.Size(770, 543)
        Me.dgvOfficial.TabIndex = 0
        Me.dgvOfficial.RowTemplate.Height = 21
        Me.dgvOfficial.Name = "dgvOfficial"
        '
        'colOfficialType
        '
        Me.colOfficialType.HeaderText = "区分"
        Me.colOfficialType.Width = 100
        Me.colOfficialType.Name = "colOfficialType"
        '
        'colOfficialName
        '
        Me.colOfficialName.HeaderText = "氏名"
        Me.colOfficialName.MaxInputLength = 30
        Me.colOfficialName.Width = 140
        Me.colOfficialName.Name = "colOfficialName"
        '
        'colOfficialKana
        '
        Me.colOfficialKana.HeaderText = "フリガナ"
        Me.colOfficialKana.MaxInputLength = 30
        Me.colOfficialKana.Width = 120
        Me.colOfficialKana.Name = "colOfficialKana"
        '
        'colOfficialPost
        '
        Me.colOfficialPost.HeaderText = "部署・役職"
        Me.colOfficialPost.MaxInputLength = 60
        Me.colOfficialPost.Width = 120
        Me.colOfficialPost.Name = "colOfficialPost"
        '
        'colOfficialTel
        '
        Me.colOfficialTel.HeaderText = "電話番号"
        Me.colOfficialTel.MaxInputLength = 15
        Me.colOfficialTel.Width = 100
        Me.colOfficialTel.Name = "colOfficialTel"
        '
        'colOfficialMail
        '
        Me.colOfficialMail.HeaderText = "メールアドレス"
        Me.colOfficialMail.MaxInputLength = 100
        Me.colOfficialMail.Width = 150
        Me.colOfficialMail.Name = "colOfficialMail"
        '
        'colOfficialMemo
        '
        Me.colOfficialMemo.HeaderText = "備考"
        Me.colOfficialMemo.MaxInputLength = 200
        Me.colOfficialMemo.Width = 200
        Me.colOfficialMemo.Name = "colOfficialMemo"
        '
        'FormEditCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CheckChanged = True
        Me.ClientSize = New System.Drawing.Size(784, 600)
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客情報－{0}－"
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.ts)
        Me.Name = "FormEditCustomer"
        CType(Me.dgvOfficial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSpecial.ResumeLayout(False)
        Me.gbSpecial.PerformLayout()
        Me.gbWorkPlace.ResumeLayout(False)
        Me.gbWorkPlace.PerformLayout()
        Me.tpSummary.ResumeLayout(False)
        Me.tpSummary.PerformLayout()
        Me.tpEvent.ResumeLayout(False)
        Me.tpEvent.PerformLayout()
        Me.tpSales.ResumeLayout(False)
        Me.tpSales.PerformLayout()
        Me.tpContact.ResumeLayout(False)
        Me.tpContact.PerformLayout()
        Me.tpOfficial.ResumeLayout(False)
        Me.tpOfficial.PerformLayout()
        Me.tpExtra.ResumeLayout(False)
        Me.tpExtra.PerformLayout()
        Me.tpBasic.ResumeLayout(False)
        Me.tpBasic.PerformLayout()
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.tc.ResumeLayout(False)
        Me.tc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDataInsert As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDataUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDataDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tpBasic As TelreLin.TabPageEx
    Friend WithEvents tpExtra As TelreLin.TabPageEx
    Friend WithEvents tpOfficial As TelreLin.TabPageEx
    Friend WithEvents tpContact As TelreLin.TabPageEx
    Friend WithEvents tpSales As TelreLin.TabPageEx
    Friend WithEvents tpEvent As TelreLin.TabPageEx
    Friend WithEvents tpSummary As TelreLin.TabPageEx
    Friend WithEvents lblCustomerCode As System.Windows.Forms.Label
    Friend WithEvents txtCustomerCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerType As System.Windows.Forms.Label
    Friend WithEvents rdoCustomerType0 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCustomerType1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblCustomerName As System.Windows.Forms.Label
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerRyaku As System.Windows.Forms.Label
    Friend WithEvents txtCustomerRyaku As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerKana As System.Windows.Forms.Label
    Friend WithEvents txtCustomerKana As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerRyaku2 As System.Windows.Forms.Label
    Friend WithEvents txtCustomerRyaku2 As System.Windows.Forms.TextBox
    Friend WithEvents lblGender As System.Windows.Forms.Label
    Friend WithEvents cmbGender As System.Windows.Forms.ComboBox
    Friend WithEvents lblBirthDate As System.Windows.Forms.Label
    Friend WithEvents txtBirthDate As System.Windows.Forms.TextBox
    Friend WithEvents lblTel1 As System.Windows.Forms.Label
    Friend WithEvents txtTel1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTel1Memo As System.Windows.Forms.TextBox
    Friend WithEvents lblRegistDate As System.Windows.Forms.Label
    Friend WithEvents txtRegistDate As System.Windows.Forms.TextBox
    Friend WithEvents lblTel2 As System.Windows.Forms.Label
    Friend WithEvents txtTel2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTel2Memo As System.Windows.Forms.TextBox
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents lblTel3 As System.Windows.Forms.Label
    Friend WithEvents txtTel3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTel3Memo As System.Windows.Forms.TextBox
    Friend WithEvents lblJob As System.Windows.Forms.Label
    Friend WithEvents cmbJob As System.Windows.Forms.ComboBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents lblMail As System.Windows.Forms.Label
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents lblMobileMail As System.Windows.Forms.Label
    Friend WithEvents txtMobileMail As System.Windows.Forms.TextBox
    Friend WithEvents lblZipCode As System.Windows.Forms.Label
    Friend WithEvents txtZipCode As System.Windows.Forms.TextBox
    Friend WithEvents btnSearchAddress1 As System.Windows.Forms.Button
    Friend WithEvents lblPref As System.Windows.Forms.Label
    Friend WithEvents cmbPref As System.Windows.Forms.ComboBox
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents lblUrl As System.Windows.Forms.Label
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents lblTantouNames As System.Windows.Forms.Label
    Friend WithEvents txtTantouNames As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectTantou As System.Windows.Forms.Button
    Friend WithEvents gbWorkPlace As System.Windows.Forms.GroupBox
    Friend WithEvents lblWorkPlaceName As System.Windows.Forms.Label
    Friend WithEvents txtWorkPlaceName As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkPlaceKana As System.Windows.Forms.Label
    Friend WithEvents txtWorkPlaceKana As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkPlaceUnit As System.Windows.Forms.Label
    Friend WithEvents txtWorkPlaceUnit As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkPlacePost As System.Windows.Forms.Label
    Friend WithEvents txtWorkPlacePost As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkPlaceTel As System.Windows.Forms.Label
    Friend WithEvents txtWorkPlaceTel As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkPlaceZipCode As System.Windows.Forms.Label
    Friend WithEvents txtWorkPlaceZipCode As System.Windows.Forms.TextBox
    Friend WithEvents btnSearchAddress2 As System.Windows.Forms.Button
    Friend WithEvents lblWorkPlacePref As System.Windows.Forms.Label
    Friend WithEvents cmbWorkPlacePref As System.Windows.Forms.ComboBox
    Friend WithEvents lblWorkPlaceAddress1 As System.Windows.Forms.Label
    Friend WithEvents txtWorkPlaceAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkPlaceAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtWorkPlaceAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents gbSpecial As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpecialDay1 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialDay1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialDay2 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialDay2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialDay3 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialDay3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialText1 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialText1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialText2 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialText2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialText3 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialText3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialText4 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialText4 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialText5 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialText5 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialMemo1 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialMemo1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialMemo2 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialMemo2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialMemo3 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialMemo3 As System.Windows.Forms.TextBox
    Friend WithEvents dgvOfficial As System.Windows.Forms.DataGridView
    Friend WithEvents colOfficialType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colOfficialName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialKana As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialPost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialTel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialMail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOfficialMemo As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
