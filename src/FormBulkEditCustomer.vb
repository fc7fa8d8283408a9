' Lets the user edit or delete a batch of customers using two grids with the same columns. The
' one-row entry grid, dgvBulk, holds values that can be applied to every customer. The list grid,
' dgvList, is bound to the customers passed in. Cell enter and leave handlers mark changed cells
' in red and set their Tag to True, and the apply button copies only those marked entry cells.
' Saving validates customer codes within the list and against M_CUSTOMER, then saves each customer
' in one transaction. In Delete mode, every customer is removed with a progress bar and a cancel
' button. Width, scroll, address and apply handling all pair cells by column index, so both grids
' must keep the same column order.
Imports Dsr.DB

''' <summary>
''' 顧客一括編集画面クラス
''' </summary>
''' <remarks>顧客情報の一括編集（新規登録・更新・削除）を実行する</remarks>
Public Class FormBulkEditCustomer
    '編集MODE（DELETEの時は入力を求めない）
    Private thisEditMode As EditMode = EditMode.Insert
    'DataBindするデータソース
    Private sblCustomer As SortBindingList(Of CustomerData) = Nothing
    ''' <summary>
    ''' Customers supplied by the caller. The list grid shows them through sblCustomer, but save and
    ''' delete iterate this list directly.
    ''' </summary>
    Private _customerList As List(Of CustomerData) = Nothing

    ''' <summary>
    ''' Result reported when the user leaves through tsbExit. It starts as Cancel and becomes OK
    ''' once a save has succeeded.
    ''' </summary>
    Private editResult As DialogResult = DialogResult.Cancel

    ''' <summary>
    ''' Set by a cancel click during a bulk delete and cleared again in deleteData's Finally block.
    ''' </summary>
    Private cancelFlag As Boolean = False

    ''' <summary>
    ''' Returns the list instance given to the constructor, which is the list that save and delete
    ''' walk.
    ''' </summary>
    Public ReadOnly Property CustomerList() As List(Of CustomerData)
        Get
            Return _customerList
        End Get
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal edit_mode As EditMode, ByVal cd_list As List(Of CustomerData))

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me._customerList = cd_list
        ' The mode is read only in Load and in the assignee button branch. Delete reshapes the
        ' form; Insert and Update keep the designed layout.
        Me.thisEditMode = edit_mode
        Me.EscapeButton = Me.tsbExit
    End Sub

    ''' <summary>
    ''' 画面クローズイベント
    ''' </summary>
    Private Sub FormBulkEditCustomer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    ''' <summary>
    ''' 画面ロードイベント
    ''' </summary>
    Private Sub FormBulkEditCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Master系コンボボックスデータ読込
        SpecialItem.Reload()
        '顧客一括入力欄の生成
        makeColumns(dgvBulk, True)
        '顧客情報一覧欄の生成
        makeColumns(dgvList, False)

        ' The entry grid is unbound and has exactly one row. Later code reaches it through
        ' Rows(0), and the apply and clear buttons iterate only that row's cells.
        dgvBulk.RowCount = 1
        ' Turned off so the list grid shows only the columns built by makeColumns, each bound to a
        ' CustomerData property through its DataPropertyName.
        dgvList.AutoGenerateColumns = False

        ' A new BindingSource is shared by the navigator and dgvList, so the navigator's position
        ' and the grid's current row follow the same item.
        bn.BindingSource = New BindingSource

        ' On a first load the field is still Nothing, so this branch matters only if Load runs
        ' again. It empties the old list before dropping it, and the following test then always
        ' creates a fresh one.
        If Not sblCustomer Is Nothing Then
            sblCustomer.Clear()
            sblCustomer = Nothing
        End If
        If sblCustomer Is Nothing Then
            sblCustomer = New SortBindingList(Of CustomerData)
        End If

        '一覧表示データ生成
        sblCustomer.AddRange(Me.CustomerList.ToArray())
        ' The grid sees the customers through the sorting binding list, filled from an array of
        ' CustomerList's items. CustomerList itself is what the save and delete loops later walk.
        bn.BindingSource.DataSource = sblCustomer

        '顧客情報一覧にデータセット
        dgvList.DataSource = bn.BindingSource

        '顧客コードで並べ変え
        dgvList.Sort(dgvList.Columns(dgvList.Name & "_CustomerCode"), System.ComponentModel.ListSortDirection.Ascending)

        '編集モード毎の初期化
        Select Case thisEditMode
            ' Insert and Update need no extra setup and keep the entry grid and the save, clear
            ' and apply buttons.
            Case EditMode.Insert
            Case EditMode.Update
            ' Delete mode becomes a confirmation view: the list is read-only, the first panel of
            ' sc is collapsed, and save, clear and apply are hidden. Only delete and exit remain,
            ' and tsbFunction_Click routes the delete button to deleteData.
            Case EditMode.Delete
                '顧客一括削除時の初期設定
                Me.Text = "顧客情報－一括削除－"
                lblList.Text = "≪一括削除対象顧客一覧≫"
                dgvList.ReadOnly = True
                sc.Panel1Collapsed = True
                Me.tsbSave.Visible = False
                Me.tsbDelete.Visible = True
                Me.tsbClear.Visible = False
                Me.tsbSet.Visible = False
        End Select

        '顧客担当名一括取得
        Me.getTantouName()
    End Sub

    ''' <summary>
    ''' 画面表示イベント
    ''' </summary>
    Private Sub FormBulkEditCustomer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    End Sub

    ''' <summary>
    ''' 画面カラム生成メソッド
    ''' </summary>
    Private Sub makeColumns(ByVal dgv As DataGridView, ByVal is_bulk As Boolean)
        ' Called once for each grid with the same sequence of columns, so index N means the same
        ' field in dgvBulk and dgvList. The width, scroll, address and apply code pairs cells by
        ' that index. Several header texts come from SpecialItem, which is why Load reloads it
        ' before calling here. Clearing first allows rebuilding a grid that already has columns.
        dgv.Columns.Clear()

        Dim col As DataGridViewColumn
        ' Columns are gathered here so their names can all be prefixed with the grid name in one
        ' pass before AddRange. Lookups elsewhere therefore use names such as
        ' dgvList_CustomerCode.
        Dim cols As New List(Of DataGridViewColumn)

        Dim textColumn As DataGridViewTextBoxColumn
        Dim comboColumn As DataGridViewComboBoxColumn
        Dim dateColumn As DataGridViewDateTimePickerColumn
        Dim addressButtonColumn As DataGridViewButtonColumn
        Dim selectButtonColumn As DataGridViewButtonColumn
        Dim comboItems() As ComboItem

        textColumn = Nothing
        comboColumn = Nothing
        dateColumn = Nothing
        addressButtonColumn = Nothing
        selectButtonColumn = Nothing
        comboItems = Nothing

        'ID（非表示）
        textColumn = New DataGridViewTextBoxColumn
        ' Hidden bound ID at index 0, which checkInputData reads to build the exclusion list of
        ' its code query. Each column's Tag holds the ImeMode that _dgv_CellEnter applies to the
        ' grid.
        textColumn.Visible = False
        textColumn.HeaderText = "ID"
        textColumn.Name = "CustomerId"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.Frozen = True
        cols.Add(textColumn)

        '顧客番号
        textColumn = New DataGridViewTextBoxColumn
        ' Code, name and kana belong to a single customer, so in the entry row they are read-only
        ' and grey, with the same grey when selected. In the list they stay editable. The code
        ' sits at index 1 and the name at index 2, which the save and apply paths select by
        ' number.
        textColumn.ReadOnly = is_bulk
        textColumn.HeaderText = "顧客番号"
        textColumn.Name = "CustomerCode"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.Frozen = True
        ' Limits typing to 15 characters. checkInputData's pattern checks only for digits, so this
        ' limit is what enforces the 15-digit length in its message.
        textColumn.MaxInputLength = 15
        textColumn.Width = 80
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        If is_bulk Then
            textColumn.DefaultCellStyle.BackColor = Color.LightGray
            textColumn.DefaultCellStyle.SelectionBackColor = Color.LightGray
        End If
        cols.Add(textColumn)

        '顧客名
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = is_bulk
        textColumn.HeaderText = "顧客名"
        textColumn.Name = "CustomerName"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.Frozen = True
        textColumn.MaxInputLength = 30
        textColumn.Width = 150
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        If is_bulk Then
            textColumn.DefaultCellStyle.BackColor = Color.LightGray
            textColumn.DefaultCellStyle.SelectionBackColor = Color.LightGray
        End If
        cols.Add(textColumn)

        '顧客名カナ
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = is_bulk
        textColumn.HeaderText = "顧客名カナ"
        textColumn.Name = "CustomerKana"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.KatakanaHalf
        textColumn.Frozen = True
        textColumn.MaxInputLength = 30
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        If is_bulk Then
            textColumn.DefaultCellStyle.BackColor = Color.LightGray
            textColumn.DefaultCellStyle.SelectionBackColor = Color.LightGray
        End If
        cols.Add(textColumn)

        '顧客区分
        comboColumn = New DataGridViewComboBoxColumn
        comboColumn.ReadOnly = False
        comboColumn.HeaderText = "顧客種別"
        comboColumn.Name = "CustomerTypeId"
        comboColumn.DataPropertyName = comboColumn.Name
        comboColumn.Tag = ImeMode.Disable
        ' The -1 entry with empty text is the blank choice. clearInputData writes -1 into combo
        ' cells holding Nothing so they resolve to this item.
        comboColumn.DataSource = New ComboItem() {New ComboItem(-1, ""), _
                                                  New ComboItem(0, "個人"), _
                                                  New ComboItem(1, "法人")}
        comboColumn.ValueMember = "Id"
        comboColumn.DisplayMember = "Name"
        comboColumn.Width = 80
        comboColumn.DropDownWidth = 80
        comboColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(comboColumn)

        '略称
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "略称"
        textColumn.Name = "CustomerRyaku2"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 30
        textColumn.Width = 80
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '敬称
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "敬称"
        textColumn.Name = "CustomerRyaku"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 10
        textColumn.Width = 80
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '性別
        comboColumn = New DataGridViewComboBoxColumn
        comboColumn.ReadOnly = False
        comboColumn.HeaderText = "性別"
        comboColumn.Name = "GenderId"
        comboColumn.DataPropertyName = comboColumn.Name
        comboColumn.Tag = ImeMode.Disable
        ' Ids 1 to 3 take their display text from Gender.GetGenderStr, again with -1 as the blank
        ' entry.
        comboColumn.DataSource = New ComboItem() {New ComboItem(-1, ""), _
                                                  New ComboItem(1, Gender.GetGenderStr(1)), _
                                                  New ComboItem(2, Gender.GetGenderStr(2)), _
                                                  New ComboItem(3, Gender.GetGenderStr(3))}
        comboColumn.ValueMember = "Id"
        comboColumn.DisplayMember = "Name"
        comboColumn.Width = 80
        comboColumn.DropDownWidth = 150
        comboColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(comboColumn)

        '誕生日
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "誕生日"
        textColumn.Name = "BirthDate"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 12
        textColumn.Width = 80
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        '電話番号１
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "電話番号1"
        textColumn.Name = "Tel1"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 15
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        '電話番号１メモ
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "電話番号1" & vbCrLf & "メモ"
        textColumn.Name = "Tel1Memo"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 20
        textColumn.Width = 80
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '電話番号２
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "電話番号2"
        textColumn.Name = "Tel2"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 15
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        '電話番号２メモ
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "電話番号2" & vbCrLf & "メモ"
        textColumn.Name = "Tel2Memo"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 20
        textColumn.Width = 80
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '電話番号３
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "電話番号3"
        textColumn.Name = "Tel3"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 15
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        '電話番号３メモ
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "電話番号3" & vbCrLf & "メモ"
        textColumn.Name = "Tel3Memo"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 20
        textColumn.Width = 80
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        'FAX番号
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "FAX番号"
        textColumn.Name = "Fax"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 15
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        'メールアドレス
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "メールアドレス"
        textColumn.Name = "Mail"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 100
        textColumn.Width = 150
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '携帯メールアドレス
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "携帯メールアドレス"
        textColumn.Name = "MobileMail"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 100
        textColumn.Width = 150
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '（顧客）グループ
        comboItems = DataBase.Master.GetGroupComboItems("")
        comboColumn = New DataGridViewComboBoxColumn
        comboColumn.ReadOnly = False
        comboColumn.HeaderText = SpecialItem.Master1
        comboColumn.Name = "GroupId"
        comboColumn.DataPropertyName = comboColumn.Name
        comboColumn.Tag = ImeMode.Disable
        comboColumn.DataSource = comboItems
        comboColumn.ValueMember = "Id"
        comboColumn.DisplayMember = "Name"
        comboColumn.Width = 80
        comboColumn.DropDownWidth = 150
        comboColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(comboColumn)

        '（顧客）業種
        comboItems = DataBase.Master.GetJobComboItems("")
        comboColumn = New DataGridViewComboBoxColumn
        comboColumn.ReadOnly = False
        comboColumn.HeaderText = SpecialItem.Master2
        comboColumn.Name = "JobId"
        comboColumn.DataPropertyName = comboColumn.Name
        comboColumn.Tag = ImeMode.Disable
        comboColumn.DataSource = comboItems
        comboColumn.ValueMember = "Id"
        comboColumn.DisplayMember = "Name"
        comboColumn.Width = 80
        comboColumn.DropDownWidth = 150
        comboColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(comboColumn)

        '郵便番号
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "郵便番号"
        textColumn.Name = "ZipCode"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        ' Zip code, search button, prefecture and address 1 must stay adjacent in this order.
        ' _dgv_CellContentClick finds the zip at the button's index minus 1, the prefecture at
        ' plus 1 and the address at plus 2.
        textColumn.MaxInputLength = 8
        textColumn.Width = 80
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        '顧客・住所検索ボタン
        addressButtonColumn = New DataGridViewButtonColumn
        addressButtonColumn.ReadOnly = False
        addressButtonColumn.HeaderText = "住所検索"
        addressButtonColumn.Text = "検索"
        addressButtonColumn.UseColumnTextForButtonValue = True
        addressButtonColumn.Name = "SelectAddress1"
        addressButtonColumn.Tag = ImeMode.Disable
        addressButtonColumn.Width = 80
        cols.Add(addressButtonColumn)

        '顧客・都道府県
        comboItems = Prefectural.GetPrefComboItems("")
        comboColumn = New DataGridViewComboBoxColumn
        comboColumn.ReadOnly = False
        comboColumn.HeaderText = "都道府県"
        comboColumn.Name = "PrefId"
        comboColumn.DataPropertyName = comboColumn.Name
        comboColumn.Tag = ImeMode.Disable
        comboColumn.DataSource = comboItems
        comboColumn.ValueMember = "Id"
        comboColumn.DisplayMember = "Name"
        comboColumn.Width = 80
        comboColumn.DropDownWidth = 80
        comboColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(comboColumn)

        '顧客住所１
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "住所１"
        textColumn.Name = "Address1"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 100
        textColumn.Width = 150
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '住所２
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "住所２"
        textColumn.Name = "Address2"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 100
        textColumn.Width = 150
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        'URL
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "URL"
        textColumn.Name = "Url"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 100
        textColumn.Width = 150
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '登録日
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "登録日"
        textColumn.Name = "RegistDate"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 12
        textColumn.Width = 80
        ' The format only changes how a date value is displayed; the bound property keeps its own
        ' type.
        textColumn.DefaultCellStyle.Format = "yyyy/MM/dd"
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        '勤務先名称
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "勤務先" & vbCrLf & "名称"
        textColumn.Name = "WorkPlaceName"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 30
        textColumn.Width = 150
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '勤務先名称カナ
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "勤務先" & vbCrLf & "カナ"
        textColumn.Name = "WorkPlaceKana"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.KatakanaHalf
        textColumn.MaxInputLength = 30
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '勤務先部署
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "部署"
        textColumn.Name = "WorkPlaceUnit"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 100
        textColumn.Width = 150
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '勤務先役職
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "役職"
        textColumn.Name = "WorkPlacePost"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 60
        textColumn.Width = 150
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '勤務先電話番号
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "勤務先" & vbCrLf & "電話番号"
        textColumn.Name = "WorkPlaceTel"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 15
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        '勤務先郵便番号
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "勤務先" & vbCrLf & "郵便番号"
        ' The workplace zip, second search button, prefecture and address 1 repeat the home
        ' address adjacency, so the same index offsets serve both buttons.
        textColumn.Name = "WorkPlaceZipCode"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 8
        textColumn.Width = 80
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        '勤務先・住所検索ボタン
        addressButtonColumn = New DataGridViewButtonColumn
        addressButtonColumn.ReadOnly = False
        addressButtonColumn.HeaderText = "勤務先" & vbCrLf & "住所検索"
        addressButtonColumn.Text = "検索"
        addressButtonColumn.UseColumnTextForButtonValue = True
        addressButtonColumn.Name = "SelectAddress2"
        addressButtonColumn.Tag = ImeMode.Disable
        addressButtonColumn.Width = 80
        cols.Add(addressButtonColumn)

        '勤務先・住所1都道府県
        comboItems = Prefectural.GetPrefComboItems("")
        comboColumn = New DataGridViewComboBoxColumn
        comboColumn.ReadOnly = False
        comboColumn.HeaderText = "勤務先" & vbCrLf & "都道府県"
        comboColumn.Name = "WorkPlacePrefId"
        comboColumn.DataPropertyName = comboColumn.Name
        comboColumn.Tag = ImeMode.Disable
        comboColumn.DataSource = comboItems
        comboColumn.ValueMember = "Id"
        comboColumn.DisplayMember = "Name"
        comboColumn.Width = 80
        comboColumn.DropDownWidth = 80
        comboColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(comboColumn)

        '勤務先住所１
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "勤務先" & vbCrLf & "住所1"
        textColumn.Name = "WorkPlaceAddress1"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 100
        textColumn.Width = 150
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '勤務先住所２
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = "勤務先" & vbCrLf & "住所2"
        textColumn.Name = "WorkPlaceAddress2"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 100
        textColumn.Width = 150
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '特殊日付１
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        ' The captions of the three date fields and five text fields below come from SpecialItem,
        ' which Load reloads before building the columns.
        textColumn.HeaderText = SpecialItem.Day1
        textColumn.Name = "SpecialDay1"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 12
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        '特殊日付２
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = SpecialItem.Day2
        textColumn.Name = "SpecialDay2"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 12
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        '特殊日付3
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = SpecialItem.Day3
        textColumn.Name = "SpecialDay3"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.MaxInputLength = 12
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        cols.Add(textColumn)

        '特殊文字１
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = SpecialItem.Text1
        textColumn.Name = "SpecialText1"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 50
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '特殊文字２
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = SpecialItem.Text2
        textColumn.Name = "SpecialText2"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 50
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '特殊文字３
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = SpecialItem.Text3
        textColumn.Name = "SpecialText3"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 50
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '特殊文字４
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = SpecialItem.Text4
        textColumn.Name = "SpecialText4"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 50
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '特殊文字５
        textColumn = New DataGridViewTextBoxColumn
        textColumn.ReadOnly = False
        textColumn.HeaderText = SpecialItem.Text5
        textColumn.Name = "SpecialText5"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Hiragana
        textColumn.MaxInputLength = 50
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '顧客担当者名（ここからは顧客・担当設定データ）
        textColumn = New DataGridViewTextBoxColumn
        ' Read-only and bound to TantouNames. getTantouName overwrites it with names looked up
        ' from the assignee IDs.
        textColumn.ReadOnly = True
        textColumn.HeaderText = "顧客担当者"
        textColumn.Name = "TantouNames"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.Width = 100
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        '担当者選択ボタン
        selectButtonColumn = New DataGridViewButtonColumn
        selectButtonColumn.ReadOnly = False
        selectButtonColumn.HeaderText = "担当者選択"
        selectButtonColumn.Text = "選択"
        selectButtonColumn.UseColumnTextForButtonValue = True
        selectButtonColumn.Name = "SelectTantou"
        selectButtonColumn.Tag = ImeMode.Disable
        selectButtonColumn.Width = 80
        cols.Add(selectButtonColumn)

        '顧客担当者ID（非表示）
        textColumn = New DataGridViewTextBoxColumn
        ' Hidden, bound assignee ID. The select button writes here and sets this cell's Tag to
        ' True, which makes tsbSet copy it from the entry row to the list.
        textColumn.Visible = False
        textColumn.HeaderText = "顧客担当者"
        textColumn.Name = "TantouId"
        textColumn.DataPropertyName = textColumn.Name
        textColumn.Tag = ImeMode.Disable
        textColumn.Width = 80
        textColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        cols.Add(textColumn)

        ' The grid-name prefix keeps column names distinct between the two grids, and header-click
        ' sorting is switched off for every column.
        For Each col In cols
            col.Name = dgv.Name & "_" & col.Name
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Columns are added in list order, so each name and index matches between the two grids.
        dgv.Columns.AddRange(cols.ToArray)
        ' Mono's combo cells show the raw Id and keep the caption when one is chosen; these show the item's
        ' name and keep its Id.
        For Each comboCol As DataGridViewComboBoxColumn In cols.OfType(Of DataGridViewComboBoxColumn)()
            DataGridViewComboItemCell.Use(comboCol)
        Next
    End Sub

    ''' <summary>
    ''' ツールバーOKクリック
    ''' </summary>
    ''' <remarks>登録を実行</remarks>
    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsbDelete.Click, tsbExit.Click
        ' One handler serves save, delete and exit. Select Case True runs the first branch whose
        ' sender test matches the clicked button.
        Dim message As String = ""

        Select Case True
            Case sender Is tsbSave
                ' When write permission is refused, the click ends before any validation or
                ' saving.
                If Not DataBase.CheckWritePermission(True) Then
                    Exit Sub
                End If

                ' Selects the first row's name cell (index 2) and then its code cell (index 1)
                ' before validating. Rows(0) requires the list to contain at least one row.
                dgvList.Rows(0).Cells(2).Selected = True
                dgvList.Rows(0).Cells(1).Selected = True

                ' Validation shows its own message and opens the offending cell for editing, so
                ' False here simply ends the click.
                If checkInputData() = False Then
                    Exit Sub
                End If

                message = "現在表示中の顧客データをすべて保存します。" & vbLf & _
                          "この操作は取り消すことができません。" & vbLf & vbLf & _
                          "実行してもよろしいですか？"

                If MsgBox(message, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "顧客一括保存") = MsgBoxResult.Yes Then
                    ' Blank cells are normalised and every red change mark is removed before
                    ' writing, so after saving the list no longer shows which cells were edited.
                    clearInputData()
                    ' All customers are saved on one transactional connection and committed once
                    ' after the loop. An exception from any Save leaves the loop before Commit and
                    ' propagates out of this handler, because nothing here catches it.
                    Using mdb As New MDBAssist(MDBAssist.OpenMode.ReadWrite Or MDBAssist.OpenMode.Transaction)
                        Dim data As CustomerData

                        ' Walks CustomerList, the list given to the constructor, rather than the
                        ' grid rows.
                        For Each data In Me.CustomerList
                            data.Save(mdb)
                        Next

                        mdb.Commit()
                    End Using
                    ' Clears the entry row through the clear button's own handler, resetting its
                    ' values, styles and change marks.
                    tsbClear.PerformClick()

                    ' Kept so that closing through tsbExit reports OK once a save has succeeded,
                    ' even if the user goes on editing afterwards.
                    editResult = Windows.Forms.DialogResult.OK

                    message = "顧客データを保存しました。"
                    System.Media.SystemSounds.Asterisk.Play()
                    MsgBox(message, MsgBoxStyle.Information, Me.Text)
                Else
                    Exit Sub
                End If

            Case sender Is tsbDelete
                ' tsbExit is disabled only while deleteData runs. Its state therefore tells
                ' whether this click starts a deletion or, with the button relabelled as cancel,
                ' requests one. The cancel click can be handled only because deleteData calls
                ' Application.DoEvents between deletions.
                If tsbExit.Enabled Then
                    deleteData()
                Else
                    cancelDeleteData()
                End If

            Case sender Is tsbExit
                ' Cancel unless a save has succeeded since the form opened.
                DialogResult = editResult
                Close()

        End Select
    End Sub

    ''' <summary>
    ''' 入力データチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>入力データの整合性をチェックする</remarks>
    Private Function checkInputData() As Boolean
        dgvList.Rows(0).Cells(2).Selected = True
        dgvList.Rows(0).Cells(1).Selected = True

        ' Stops at the first problem in grid order: it shows a message, selects the cell, opens it
        ' for editing and returns False. Each row is checked in this order: code present, code
        ' digits only, code unique within the list, code unused by customers outside the list,
        ' name present. Example: two rows both coded 10 fail the uniqueness step on the first of
        ' them, and the other row's cell is selected.
        Dim message As String = ""
        Dim codeColumnString As String = _
                dgvList.Name & "_CustomerCode"
        Dim nameColumnString As String = _
                dgvList.Name & "_CustomerName"
        ' Digits only, of any length. The empty string also matches, but it has already been
        ' rejected by the previous check.
        Dim regexCodeString As String = "^[0-9]*$"
        ' {0} receives the IDs of all listed rows, so the query finds only other customers with
        ' the same code. Clashes inside the list are caught by the row comparison instead.
        Dim query_CODE As String = _
                "SELECT * FROM M_CUSTOMER " & _
                "WHERE CUSTOMER_ID NOT IN ({0}) AND CUSTOMER_CODE = @wh_CODE"
        Dim params As New Dictionary(Of String, Object)
        Dim ids As New List(Of String)

        For Each row As DataGridViewRow In dgvList.Rows
            Dim strId As String = row.Cells(dgvList.Name & "_CustomerId").Value
            Dim idValue As Long
            ' Only IDs that parse as Long are added, and they are re-rendered with ToString, so
            ' only digits enter the SQL text. Rows without a numeric ID are left out. Example: IDs
            ' 3 and 17 give NOT IN (3,17).
            If Long.TryParse(strId, idValue) Then
                ids.Add(idValue.ToString())
            End If
        Next
        query_CODE = String.Format(query_CODE, _
                                   String.Join(",", ids.ToArray))

        ' A single read-only connection serves every row's code lookup.
        Using mdb As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            For Each row As DataGridViewRow In dgvList.Rows
                Dim strCode As String = row.Cells(codeColumnString).Value
                Dim strName As String = row.Cells(nameColumnString).Value

                If String.IsNullOrEmpty(strCode) Then
                    message = "顧客番号が入力されていないデータがあります。"
                    MsgBox(message, _
                           MsgBoxStyle.Information, _
                           Me.Text)

                    row.Cells(codeColumnString).Selected = True
                    dgvList.BeginEdit(True)
                    Return False
                End If

                If Not System.Text.RegularExpressions.Regex.IsMatch(strCode, regexCodeString) Then
                    message = "不正な顧客番号です。" & vbLf & _
                              "顧客番号は数値で15桁まで入力できます。"
                    MsgBox(message, _
                           MsgBoxStyle.Information, _
                           Me.Text)

                    row.Cells(codeColumnString).Selected = True
                    dgvList.BeginEdit(True)
                    Return False
                End If

                '一括編集領域以外で指定された顧客番号が重複していないかチェック
                For Each rowInList As DataGridViewRow In dgvList.Rows
                    ' Compares each row with every other row, so n rows take about n squared
                    ' comparisons. A Nothing code in the other row never equals the current one.
                    If row.Index <> rowInList.Index Then
                        Dim comparisonCode As String = rowInList.Cells(codeColumnString).Value
                        If strCode.Equals(comparisonCode) Then
                            message = "顧客番号が重複しているデータがあります。"
                            MsgBox(message, _
                                   MsgBoxStyle.Information, _
                                   Me.Text)

                            rowInList.Cells(codeColumnString).Selected = True
                            dgvList.BeginEdit(True)
                            Return False
                        End If
                    End If
                Next

                '他の顧客に使われている顧客コードが入力されていないかチェック
                params.Clear()
                params("@wh_CODE") = strCode
                ' Any non-Nothing scalar is treated as another customer already using the code.
                ' The code travels as the @wh_CODE parameter rather than being formatted into the
                ' text.
                Dim cntObj As Object = mdb.ExecuteScalar(query_CODE, params, Nothing)
                If Not cntObj Is Nothing Then
                    message = "入力された顧客番号は他の顧客に使用されています。"
                    MsgBox(message, _
                           MsgBoxStyle.Information, _
                           Me.Text)

                    row.Cells(codeColumnString).Selected = True
                    dgvList.BeginEdit(True)
                    Return False
                End If

                ' The name is checked last, so a row with both a bad code and no name reports the
                ' code.
                If String.IsNullOrEmpty(strName) Then
                    message = "顧客名が入力されていないデータがあります。"
                    MsgBox(message, _
                           MsgBoxStyle.Information, _
                           Me.Text)

                    row.Cells(nameColumnString).Selected = True
                    dgvList.BeginEdit(True)
                    Return False
                End If
            Next
        End Using

        Return True
    End Function

    ''' <summary>
    ''' データー一括クリア
    ''' </summary>
    ''' <remarks>事前入力データを空にする</remarks>
    Private Sub clearInputData()
        ' Covers every cell of every list row. Nothing becomes an empty string in text cells and
        ' -1, the blank combo item, in combo cells. Other cell kinds and non-empty values keep
        ' their value. Every cell's Style and Tag are reset, which removes the red change
        ' highlight.
        Dim row As DataGridViewRow
        Dim cell As DataGridViewCell

        For Each row In dgvList.Rows
            For Each cell In row.Cells
                If cell.Value Is Nothing Then
                    If TypeOf cell Is DataGridViewTextBoxCell Then
                        cell.Value = ""
                    ElseIf TypeOf cell Is DataGridViewComboBoxCell Then
                        cell.Value = -1
                    End If
                End If
                cell.Style = Nothing
                cell.Tag = Nothing
            Next
        Next
    End Sub

    ''' <summary>
    ''' 一括削除処理
    ''' </summary>
    Private Sub deleteData()
        ' The permission check and the confirmation come before any change to the toolbar, so
        ' refusing either leaves the form as it was.
        If Not DataBase.CheckWritePermission(True) Then
            Exit Sub
        End If

        Dim message As String = ""

        message = "現在表示中の顧客を全て削除します。" & vbLf & _
                  "この動作は取り消すことができません。" & vbLf & vbLf & _
                  "実行してもよろしいですか？"

        If MsgBox(message, MsgBoxStyle.Exclamation Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "顧客一括削除") = MsgBoxResult.No Then
            Exit Sub
        End If

        Try
            Dim cnt As Integer = 0
            ' The bar's maximum is the list grid's row count, while the loop walks CustomerList;
            ' both hold the customers loaded in Load.
            Dim total As Integer = dgvList.Rows.Count
            tslProgress.Text = String.Format("削除中 {0:N0}件 / {1:N0}件中：", cnt, total)
            tspbProgress.Value = 0
            tspbProgress.Maximum = total
            tslProgress.Visible = True
            tspbProgress.Visible = True
            ' Relabels delete as cancel and disables exit. tsbFunction_Click reads the disabled
            ' exit button as a running deletion and sends the next delete click to
            ' cancelDeleteData.
            tsbDelete.Text = "キャンセル(&S)"
            tsbExit.Enabled = False
            ' Lets the relabelled buttons and the progress bar paint before the first database
            ' call.
            Application.DoEvents()

            ' All deletions share one transaction, which is committed only after the loop has
            ' finished.
            Using mdb As New MDBAssist(MDBAssist.OpenMode.ReadWrite Or MDBAssist.OpenMode.Transaction)
                For Each data As CustomerData In Me.CustomerList
                    ' The flag is set by a cancel click handled during DoEvents. Checking it
                    ' before each delete stops at a customer boundary and leaves before Commit.
                    ' The Finally block still restores the toolbar and clears the flag.
                    If cancelFlag Then
                        MsgBox("キャンセルされました。", _
                               MsgBoxStyle.Information, Me.Text)
                        Exit Sub
                    End If

                    data.Delete(mdb)
                    cnt = cnt + 1
                    tspbProgress.Value = cnt
                    tslProgress.Text = String.Format("削除中 {0:N0}件 / {1:N0}件中：", cnt, total)
                    ' Processes pending paint and click messages, so the counter updates and a
                    ' cancel click can set cancelFlag before the next pass.
                    Application.DoEvents()
                Next

                mdb.Commit()
            End Using

            MsgBox("削除されました。", MsgBoxStyle.Information, Me.Text)
            ' The dialog result is Cancel even after a completed deletion.
            DialogResult = Windows.Forms.DialogResult.Cancel
            Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        Finally
            ' Restores the delete caption and both buttons whether the run finished, was cancelled
            ' or failed. It also resets cancelFlag so the next run starts uncancelled.
            tsbDelete.Text = "削除(&D)"
            cancelFlag = False
            tslProgress.Visible = False
            tspbProgress.Visible = False
            tsbDelete.Enabled = True
            tsbExit.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' 一括削除処理キャンセル
    ''' </summary>
    Private Sub cancelDeleteData()
        ' Only sets the flag. deleteData notices it at its next loop pass, so a delete already in
        ' progress completes.
        cancelFlag = True
    End Sub

    ''' <summary>
    ''' dgvセルフォーカス取得イベント
    ''' （入力項目属性毎にIMEコントロール）
    ''' </summary>
    Private Sub _dgv_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBulk.CellEnter, dgvList.CellEnter
        Dim dgv As DataGridView = CType(sender, DataGridView)

        ' Every column from makeColumns keeps an ImeMode in its Tag, so the IME follows the field.
        ' It is disabled for codes, numbers and dates, hiragana for names and addresses, and
        ' half-width katakana for the kana fields.
        dgv.ImeMode = CType(dgv.Columns(e.ColumnIndex).Tag, ImeMode)
        ' The grid's Tag keeps the displayed value at entry. _dgv_CellLeave compares the value on
        ' exit against it to decide whether the cell changed.
        dgv.Tag = dgv(e.ColumnIndex, e.RowIndex).GetEditedFormattedValue(e.RowIndex, DataGridViewDataErrorContexts.Display)
    End Sub

    ''' <summary>
    ''' dgvフォーカス喪失イベント
    ''' </summary>
    Private Sub _dgv_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBulk.CellLeave, dgvList.CellLeave
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim col As DataGridViewColumn = dgv.Columns(e.ColumnIndex)
        Dim cell As DataGridViewCell = dgv(e.ColumnIndex, e.RowIndex)
        ' The edited formatted value is read, so text still in the editor counts and not only
        ' committed values.
        Dim cellValue As Object = cell.GetEditedFormattedValue(e.RowIndex, DataGridViewDataErrorContexts.Display)

        'フォーカス遷移前後の状態に関わらず値の入力がない時はスタイルを変更しない
        If dgv.Tag Is Nothing AndAlso cellValue Is Nothing Then
            Exit Sub
        End If

        '前後状態が一致しない時にスタイルを変更する
        If Not dgv.Tag Is Nothing Then
            If cellValue Is Nothing Then
            ElseIf dgv.Tag.Equals(cellValue) Then
                Exit Sub
            End If
        End If

        cell.Style.ForeColor = Color.White
        cell.Style.BackColor = Color.Firebrick
        ' Tag True is the change mark. tsbSet copies only entry-row cells carrying it; the clear
        ' button and clearInputData remove it.
        cell.Tag = True
    End Sub

    ''' <summary>
    ''' dgvセルクリックイベント
    ''' </summary>
    Private Sub _dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBulk.CellContentClick, dgvList.CellContentClick
        ' Clicks on the header row arrive with row index -1 and are ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim row As DataGridViewRow = dgv.Rows(e.RowIndex)
        Dim col As DataGridViewColumn = dgv.Columns(e.ColumnIndex)

        ' Both address buttons are recognised by name. The zip, prefecture and address cells are
        ' taken by position around the button, following the layout built in makeColumns.
        If col.Name.Contains("SelectAddress") Then
            Dim zipcode As String = row.Cells(col.Index - 1).Value
            Dim prefNumber As Integer = -1
            Dim address As String = ""
            Dim indexZip, indexPref, indexAddress As Integer
            indexZip = col.Index - 1
            indexPref = col.Index + 1
            indexAddress = col.Index + 2

            Using dlg As New DialogSearchAddress(zipcode)
                ' Any result other than OK leaves the row unchanged.
                If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

                zipcode = dlg.SelectedZipcode
                prefNumber = dlg.SelectedPrefNumber
                address = dlg.SelectedAddress
            End Using

            ' The chosen values replace the three cells and are marked like a user edit, so in the
            ' entry row tsbSet will apply them.
            row.Cells(indexZip).Value = zipcode
            row.Cells(indexPref).Value = prefNumber
            row.Cells(indexAddress).Value = address

            row.Cells(indexZip).Style.ForeColor = Color.White
            row.Cells(indexPref).Style.ForeColor = Color.White
            row.Cells(indexAddress).Style.ForeColor = Color.White

            row.Cells(indexZip).Style.BackColor = Color.Firebrick
            row.Cells(indexPref).Style.BackColor = Color.Firebrick
            row.Cells(indexAddress).Style.BackColor = Color.Firebrick

            row.Cells(indexZip).Tag = True
            row.Cells(indexPref).Tag = True
            row.Cells(indexAddress).Tag = True

        Else
            ' Despite its name, this holds the select-button column name of whichever grid was
            ' clicked, so the assignee button works in both grids.
            Dim dgvBulkColumnName As String = dgv.Name & "_SelectTantou"
            Dim dgvListColumnName As String = dgv.Name & "_TantouNames"
            Dim dgvListIdColumnName As String = dgv.Name & "_TantouId"
            Dim tantouId As String
            Dim tantouIdCell As DataGridViewCell
            Dim tantouNameCell As DataGridViewCell

            ' In Delete mode the assignee button does nothing; the address branch above is not
            ' affected by this check.
            If thisEditMode = EditMode.Delete Then
                Exit Sub
            End If

            ' Content clicks in any other column end here.
            If Not col.Name.Equals(dgvBulkColumnName) Then
                Exit Sub
            End If

            tantouIdCell = row.Cells(dgvListIdColumnName)
            tantouNameCell = row.Cells(dgvListColumnName)
            tantouId = tantouIdCell.Value

            Using dlg As New DialogSelectCustomerTantou(-1, tantouId)
                If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

                tantouId = dlg.TantouId
            End Using

            '表示用のデータ生成
            tantouIdCell.Value = tantouId
            ' The hidden ID cell carries the change mark, so tsbSet copies the ID itself; the
            ' names cell only displays it.
            tantouIdCell.Tag = True

            '再索引
            getTantouName()

            ' getTantouName has rewritten the names of every row in both grids from their IDs.
            ' Only this row's names cell is marked afterwards.
            tantouNameCell.Style.ForeColor = Color.White
            tantouNameCell.Style.BackColor = Color.Firebrick
            tantouNameCell.Tag = True
        End If
    End Sub

    ''' <summary>
    ''' dgvスクロールイベント
    ''' </summary>
    Private Sub _dgv_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgvBulk.Scroll, dgvList.Scroll
        Dim dgvSource As DataGridView = Nothing
        Dim dgvDest As DataGridView = Nothing

        Select Case True
            Case sender Is dgvBulk
                dgvSource = dgvBulk
                dgvDest = dgvList
            Case sender Is dgvList
                dgvSource = dgvList
                dgvDest = dgvBulk
        End Select

        ' Keeps the two grids aligned horizontally, which works because their columns and widths
        ' match. DoEvents repaints the other grid at once.
        dgvDest.HorizontalScrollingOffset = dgvSource.HorizontalScrollingOffset
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' dgvデータエラーイベント
    ''' </summary>
    ''' <remarks>エラーイベントをキャンセル「データエラーはセルのイベントハンドラで処理」する</remarks>
    Private Sub dgvList_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvList.DataError
        Dim col As DataGridViewColumn = dgvList.Columns(e.ColumnIndex)

        ' A bit test on the flags value. Errors are silenced only when the context includes
        ' Display, such as a combo value missing from its items while drawing. Other contexts
        ' still raise. Example: Formatting Or Display passes the test.
        If 0 < (CInt(e.Context) And CInt(DataGridViewDataErrorContexts.Display)) Then
            e.ThrowException = False
        End If
    End Sub

    ''' <summary>
    ''' dgv表示用顧客担当者名生成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getTantouName()
        Dim idTable As New Dictionary(Of Integer, String)
        Dim names() As String = Nothing

        '一括適用欄の顧客担当者名欄には担当者IDから検索した名前をセット
        Using mdb As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' The unbound entry row reads its ID from the cell. GetTantouNames returns an array
            ' that is joined with " , " for display, so two names become "A , B".
            For Each row As DataGridViewRow In dgvBulk.Rows
                Dim strId As String = row.Cells(dgvBulk.Name & "_TantouId").Value
                names = DataBase.Master.GetTantouNames(mdb, strId)
                Dim strName As String = String.Join(" , ", names)

                row.Cells(dgvBulk.Name & "_TantouNames").Value = strName
            Next

            '一覧表の顧客担当者名欄には担当者IDから検索した名前をセット
            For Each row As DataGridViewRow In dgvList.Rows
                ' List rows read the ID from their bound CustomerData item rather than from the
                ' cell. Both loops share the one read-only connection.
                Dim buf As CustomerData = CType(row.DataBoundItem, CustomerData)
                names = DataBase.Master.GetTantouNames(mdb, buf.TantouId)
                row.Cells(dgvList.Name & "_TantouNames").Value = String.Join(" , ", names)
            Next
        End Using

    End Sub

    ''' <summary>
    ''' 一括入力欄入力Copyボタン押下イベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub tsbFunction1_Click(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles tsbClear.Click, tsbSet.Click
        Dim message As String = ""

        ' Handles apply and clear for the one-row entry grid.
        Select Case True
            Case sender Is tsbSet
                ' Selects the entry row's read-only code cell before its values are read.
                dgvBulk.Rows(0).Cells(1).Selected = True

                message = "≪一括設定欄≫に入力された内容を" & vbLf & _
                          "≪編集対象顧客一覧≫に適用します。" & vbLf & vbLf & _
                          "よろしいですか？"

                If MsgBox(message, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then
                    Exit Sub
                End If

                ' Applies only cells whose Tag is True, set by _dgv_CellLeave or by the search and
                ' select buttons; Nothing and False are skipped. Each one is copied by column
                ' index to every list row, both value and style, so the red mark appears in the
                ' list too. Example: a group chosen in the entry row is written to every row's
                ' group column.
                For Each cell As DataGridViewCell In dgvBulk.Rows(0).Cells
                    If Not cell.Tag Is Nothing Then
                        If Not CType(cell.Tag, Boolean) Then
                            Continue For
                        End If

                        For Each r As DataGridViewRow In dgvList.Rows
                            r.Cells(cell.ColumnIndex).Value = cell.Value
                            r.Cells(cell.ColumnIndex).Style = cell.Style
                        Next
                    End If
                Next

            Case sender Is tsbClear
                dgvBulk.Rows(0).Cells(1).Selected = True

                ' Empties the values, resets the styles and sets Tag to False, so a later apply
                ' copies nothing until cells are edited again.
                For Each cell As DataGridViewCell In dgvBulk.Rows(0).Cells
                    cell.Value = Nothing
                    cell.Style = Nothing
                    cell.Tag = False
                Next

        End Select

    End Sub

    ''' <summary>
    ''' 列幅変更イベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub dgvBulk_ColumnWidthChanged(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvList.ColumnWidthChanged, dgvBulk.ColumnWidthChanged
        Dim dgvSource As DataGridView
        Dim dgvDest As DataGridView
        If sender Is dgvBulk Then
            dgvSource = dgvBulk
            dgvDest = dgvList
        Else
            dgvSource = dgvList
            dgvDest = dgvBulk
        End If
        ' Widths are mirrored by index, relying on the identical column order from makeColumns.
        ' This keeps both grids' layouts equal, which the scroll mirroring also depends on.
        dgvDest.Columns(e.Column.Index).Width = dgvSource.Columns(e.Column.Index).Width
    End Sub
End Class
