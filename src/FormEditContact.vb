''' <summary>
''' Edits one contact-history record for a customer: a header row in T_CONTACT_HEAD and its body
''' entries in T_CONTACT_BODY, with the entries listed in a grid and the selected one shown in a
''' detail editor. Load resolves the customer and fills the combo boxes. It then either starts a
''' fresh entry (insert) or reads the header and bodies (update and delete). Each body entry is a
''' Contact object held in contactList and tied to its grid row through the row Tag. Leave events
''' write the editor's values back into the selected Contact, and removing a row from the grid only
''' flags its object as deleted. SaveData writes the header and then walks contactList in one
''' transaction, inserting, updating or deleting each body, and closes the form with OK.
''' </summary>
Public Class FormEditContact

    '編集モード.
    Private thisEditMode As EditMode = EditMode.Insert

    'クラス変数.(常に同じ).
    Private thisCustomerCode As String = ""
    Private thisCustomerName As String = ""
    ''' <summary>
    ''' -1 means no customer is known yet; ChangeCustomer, CheckInputData and the insert path all
    ''' treat a negative value as "no customer".
    ''' </summary>
    Private thisCustomerId As Long = -1
    ''' <summary>
    ''' Stays -1 in insert mode until SaveData gives it the next free CONTACT_ID; body entries with
    ''' a negative ContactId inherit it on save.
    ''' </summary>
    Private thisContactId As Long = -1  '親ID
    ''' <summary>
    ''' When 0 or more, GetData selects the grid row whose Contact has this BodyId instead of the
    ''' last row; only the four-argument constructor sets it.
    ''' </summary>
    Private thisBodyId As Long = -1  '子ID

    ''' <summary>
    ''' Holds every Contact ever added to the grid, including ones whose rows were removed with
    ''' Deleted set, so SaveData can still delete them from the table.
    ''' </summary>
    Private contactList As List(Of Contact)  '対応履歴のバッファリスト
    ''' <summary>
    ''' Person ids are held in angle brackets, as the "&lt;{0}&gt;" format on insert shows; the
    ''' default "&lt;-1&gt;" is the value the insert path checks before falling back to the current
    ''' user.
    ''' </summary>
    Private selectedTantouId As String = "<-1>"  '選択された担当者IDのリスト

    '*********************************************************************
    '編集モード.
    '*********************************************************************
    Public Sub New(ByVal edit_mode As EditMode, _
                   ByVal customer_id As Long, ByVal contact_id As Long)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。.
        Me.thisEditMode = edit_mode  '編集モード.
        ' The ids are stored before Load runs, because ChangeCustomer and GetData read them there.
        Me.thisCustomerId = customer_id
        Me.thisContactId = contact_id
        ' Created here because GetData, makeNewData and the grid helpers all add to it, starting
        ' from Load.
        Me.contactList = New List(Of Contact)
        ' Maps EscapeButton to the same exit button that tsbFunction_Click treats as
        ' cancel-and-close.
        Me.EscapeButton = Me.tsbExit

    End Sub
    '*********************************************************************
    '編集モード(対応内容ID指定).
    '*********************************************************************
    Public Sub New(ByVal edit_mode As EditMode, _
                   ByVal customer_id As Long, ByVal contact_id As Long, ByVal body_id As Long)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。.
        Me.thisEditMode = edit_mode  '編集モード.
        Me.thisCustomerId = customer_id
        Me.thisContactId = contact_id
        ' Only this constructor sets a body id; the other leaves -1, so GetData falls back to
        ' selecting the newest entry.
        Me.thisBodyId = body_id
        Me.contactList = New List(Of Contact)
        Me.EscapeButton = Me.tsbExit

    End Sub
    '*********************************************************************
    'Loadイベント.
    '*********************************************************************
    Private Sub FormEditContact_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Runs first because it may recover thisCustomerId from the contact id, and the folder
        ' combo box below is filled for that customer.
        ChangeCustomer()

        'コンボボックスで使用するリストを取得.
        DataBase.Master.InitContactFolderComboBox(cmbContactFolder, thisCustomerId, "")
        ' The person combo is filled before makeNewData or GetData, because selecting a grid row
        ' sets cmbTantou1.SelectedValue from the entry's id.
        DataBase.Master.InitTantouComboBox(cmbTantou1, "")


        Select Case thisEditMode

            ' A new record starts with one body entry stamped now and written by the current user,
            ' or by nobody for an admin.
            Case EditMode.Insert  '新規.
                'データのクリア.
                makeNewData()

                '担当者名＆担当者IDを設定.
                txtTantouNames.Text = DataBase.Master.GetCustomerTantouName(thisCustomerId, selectedTantouId)
                ' If selectedTantouId still holds the default "<-1>" after the customer lookup and
                ' the user is not an admin, the current user becomes the only person in charge.
                If (Not String.IsNullOrEmpty(selectedTantouId) AndAlso _
                        selectedTantouId.Equals("<-1>") AndAlso _
                        Not Utility.User.Current.IsAdmin) Then
                    selectedTantouId = String.Format("<{0}>", Utility.User.Current.Id)
                    txtTantouNames.Text = Utility.User.Current.Name
                End If

                '概要ALL選択.
                Me.txtTitle.Focus()
                ' Focus must come before SelectAll so the caret lands in the title with its text
                ' highlighted.
                Me.txtTitle.SelectAll()

                '完了状態.
                If (Utility.Ini.Contact.InitialStatus = 1) Then
                    ' Checking the done button raises _rdoStatus_CheckedChanged, which shows the
                    ' finish-date panel and fills today's date and time.
                    Me.rdoStatus1.Checked = True  '済＝1.
                Else
                    Me.rdoStatus0.Checked = True  '未＝0.
                End If


            Case EditMode.Update  '編集.
                ' Reads the header into the controls and the bodies into the grid, selecting one
                ' row.
                GetData()

            Case EditMode.Delete  '削除.
                GetData()
                ' Everything is disabled first, then the form and grid are re-enabled so the user
                ' can still browse entries before confirming the delete.
                ComFunction.DisableControls(Me)
                Me.Enabled = True
                Me.dgv.Enabled = True
                tsbSave.Visible = False
                tsbDelete.Visible = True

        End Select

        ' Ini value 0 means single pane, and any other value means double; FormClosing writes it
        ' back with the same encoding.
        Dim c_single_pane As Boolean = (Utility.Ini.Contact.EditMode = 0)
        Me.tsbSinglePain.Checked = c_single_pane  '非表示
        Me.tsbDoublePain.Checked = Not c_single_pane  '表示

        ' Applies the pane layout that matches the two checked states set just above.
        changeViewMode()
        ' Cleared last so that the values filled into controls during load do not count as user
        ' edits.
        Me.IsChanged = False
    End Sub
    '*********************************************************************
    'Shownイベント.
    '*********************************************************************
    Private Sub FormEditContact_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Counts this window as an open contact-data window once it is on screen.
        Utility.Limitter.CountOpenWindow(WindowTypes.ContactUsData)
    End Sub
    '*********************************************************************
    'フォームクローズ時（それぞれのフォームで処理を継承する場合はオーバーライドする）.
    '*********************************************************************
    Private Sub FormEditContact_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The pane choice is saved on every close, whether or not the record was saved.
        TelreLin.Utility.Ini.Contact.EditMode = If(Me.tsbSinglePain.Checked, 0, 1)
        TelreLin.Utility.Ini.Save()

    End Sub
    '*********************************************************************
    'ボタンイベント(save, delete).
    '*********************************************************************
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsbSave.Click, tsbDelete.Click, tsbExit.Click

        ' Pushes any pending editor values into the selected Contact before saving or deleting;
        ' passing txtDetail as sender skips the time-combo normalising.
        dttSDate_Leave(Me.txtDetail, EventArgs.Empty)
        ' Moving focus between the two boxes raises Leave on whichever editor control had focus,
        ' so its value is also written back.
        Me.txtTitle.Focus()  '更新されてないかもしれないので.
        Me.txtDetail.Focus()  '更新されてないかもしれないので.

        ' Select Case True runs the first branch whose sender comparison is true.
        Select Case True

            Case sender Is tsbSave
                SaveData()

            Case sender Is tsbDelete
                DeleteData()

            Case sender Is tsbExit
                ' Exit closes with Cancel and writes nothing to the database.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Return

        End Select

    End Sub
    '*********************************************************************
    '値のDBからの取得.
    '*********************************************************************
    Private Sub GetData()

        '対応履歴の一覧を保持するリストをクリア.
        contactList.Clear()

        'リストをクリア.
        dgv.Rows.Clear()

        'T_CONTACT_HEAD
        Dim select_sql As String
        ' Header query for the single contact; its row fills the header controls.
        select_sql = "SELECT * FROM T_CONTACT_HEAD WHERE CONTACT_ID = @wh_ID"

        Dim select_body_sql As String
        ' The left outer join adds the writer's TANTOU_NAME, read by the Contact constructor;
        ' entries whose writer has no M_TANTOU row still load, with the name's default.
        select_body_sql = "SELECT * FROM T_CONTACT_BODY TCB LEFT OUTER JOIN M_TANTOU MT ON TCB.WRITER_ID = MT.TANTOU_ID WHERE CONTACT_ID = @wh_ID"

        Dim params As New Dictionary(Of String, Object)()
        ' One dictionary holding the contact id serves both queries.
        params("CONTACT_ID") = thisContactId

        Try
            ' Entries are collected while the reader is open and put into the grid only after the
            ' connection is disposed.
            Dim contact_list As New List(Of Contact)

            Using ma As New Dsr.DB.MDBAssist()

                ma.ExecuteReader(select_sql, params)
                While ma.Read()
                    ' Besides filling the controls, this sets selectedTantouId, which the name
                    ' lookup below depends on.
                    SetDataToControl(ma)
                End While

                '担当者名の取得.
                Dim tantou_names As String() = DataBase.Master.GetTantouNames(ma, selectedTantouId)
                ' All names of the selected people are shown comma-separated, for example "A, B".
                txtTantouNames.Text = String.Join(", ", tantou_names)


                '対応履歴の一覧を取得( by 取得した値).
                ma.ExecuteReader(select_body_sql, params)
                While ma.Read()
                    ' Each row becomes a Contact with ContactId and BodyId set, so SaveData will
                    ' update rather than insert it.
                    Dim ct As New Contact(ma)
                    contact_list.Add(ct)
                End While

            End Using

            '対応履歴をグリッドに表示.
            addRangeContactToDataGridView(contact_list.ToArray)

            '対応履歴が存在する場合は、最後の行を選択
            If (0 < dgv.Rows.Count) Then
                ' Without a body id, the last row is chosen; the grid is sorted by date ascending,
                ' so this is the newest entry. Toggling Selected off then on raises
                ' SelectionChanged even if the row was already selected, so the editor is filled.
                If (thisBodyId < 0) Then
                    dgv.Rows(dgv.Rows.Count - 1).Selected = False
                    dgv.Rows(dgv.Rows.Count - 1).Selected = True
                Else
                    For Each row As DataGridViewRow In dgv.Rows
                        Dim ct As Contact = DirectCast(row.Tag, Contact)
                        ' If no row carries thisBodyId, nothing gets selected and the editor stays
                        ' cleared.
                        If (Not ct Is Nothing AndAlso ct.BodyId = thisBodyId) Then
                            row.Selected = False
                            row.Selected = True
                            Exit For
                        End If
                    Next

                End If
            End If

        Catch ex As Exception
            ' Rethrows the original exception unchanged, so the caller sees the same error and
            ' stack trace.
            Throw
        End Try

    End Sub
    '*********************************************************************
    'コントロールへの値のセット.
    '*********************************************************************
    Private Sub SetDataToControl(ByVal ma As Dsr.DB.MDBAssist)

        Dim title As String         '概要
        Dim official As String      '担当役職
        Dim contact_typeid As Integer
        Dim tantou_id As String
        Dim file_path As String     '添付ファイル
        Dim limit_date As String    '期限
        Dim finish_date As Date?    '完了日時.

        '値の設定.
        title = ma("TITLE", "")         '概要
        ' Each lookup gives its default when the column is missing or null.
        official = ma("OFFICIAL_NAME", "")       '担当役職 
        contact_typeid = ma("CONTACT_FOLDER_ID", -1)
        tantou_id = ma("TANTOU_ID", "<-1>")          '担当者
        file_path = ma("FILE_PATH", "")     '添付ファイル
        limit_date = ma("LIMIT_DATE", "")   '期限日

        'コントロールに表示.
        Me.txtTitle.Text = title
        Me.cmbOfficialName.Text = official
        ' The folder is selected by value; -1 is used when the header has none.
        Me.cmbContactFolder.SelectedValue = contact_typeid
        ' Kept as the raw bracketed id string for GetData's name lookup and for SaveData.
        selectedTantouId = tantou_id

        ' FILE_PATH holds the string that uaAttachment.GetXmlString produced on the last save.
        Me.uaAttachment.SetItems(file_path)

        ' LIMIT_DATE is read as text; anything that is not a date leaves the limit date empty.
        If IsDate(limit_date) Then
            Me.dttLimitDate.Text = CDate(limit_date).ToString("yyyy/MM/dd")
        Else
            Me.dttLimitDate.Text = ""
        End If

        '完了状態.
        Dim status As Integer = ma("STATUS", 0)
        ' Only STATUS 1 counts as done; every other value, including the default 0, shows as not
        ' done.
        Me.rdoStatus1.Checked = (status = 1)
        Me.rdoStatus0.Checked = Not Me.rdoStatus1.Checked

        '完了日時.
        finish_date = ma("FINISH_DATE", Nothing)
        If (finish_date Is Nothing) Then

            Me.dttFinishDate.Text = ""
            Me.cmbFinishHour.Text = ""
            Me.cmbFinishMinute.Text = ""

        Else
            Me.dttFinishDate.Text = finish_date.Value.ToString("yyyy/MM/dd")
            ' Hour and minute are shown without zero padding, for example 9 and 5 for a 09:05
            ' time.
            Me.cmbFinishHour.Text = finish_date.Value.Hour
            Me.cmbFinishMinute.Text = finish_date.Value.Minute

        End If

    End Sub
    '*********************************************************************
    'チェック後データ保存.
    '*********************************************************************
    Private Sub SaveData()

        '権限のチェック.
        If Not DataBase.CheckWritePermission(True) Then
            ' Stops without any message here if the user may not write; the check's argument
            ' presumably controls its own feedback.
            Return
        End If

        '入力値のエラーチェック.
        If Not CheckInputData() Then
            ' CheckInputData shows its own message and moves focus to the faulty control.
            Return
        End If

        '対応履歴ヘッダのSQL値を格納するパラメータ辞書
        Dim contact_h_set_params As New Dictionary(Of String, Object)()

        '登録条件パラメータ
        Dim contact_h_where_prms As New Dictionary(Of String, Object)()

        '現在日時：最終保存日時用.
        Dim now_str As String = Now.ToString("yyyy/MM/dd HH:mm:ss")

        ' All header and body writes use one transaction-mode connection and are committed
        ' together at the end.
        Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Transaction)

            ' T_CONTACT_HEADへの登録
            If thisEditMode = EditMode.Insert Then

                '新規登録の準備.
                Dim max_id As Long = ma.ExecuteScalar("CONTACT_ID", "T_CONTACT_HEAD", "", "CONTACT_ID DESC", 0)
                ' The new id is the highest existing CONTACT_ID plus one, for example 41 becomes
                ' 42; with an empty table the default 0 gives 1.
                thisContactId = max_id + 1

                contact_h_set_params("CONTACT_ID") = thisContactId
                contact_h_set_params("CUSTOMER_ID") = thisCustomerId
                contact_h_set_params("LST_ADD_DATE") = now_str

                ' Only the key, customer and add date are inserted here; the shared update below
                ' fills the other columns, so insert and update use one path.
                ma.InsertData("T_CONTACT_HEAD", contact_h_set_params, True, False)
                contact_h_set_params.Clear()

            End If

            '対応履歴ヘッダ内容の登録.
            contact_h_set_params.Clear()
            contact_h_where_prms.Clear()

            contact_h_set_params("CUSTOMER_ID") = thisCustomerId
            contact_h_set_params("OFFICIAL_NAME") = Me.cmbOfficialName.Text
            contact_h_set_params("TITLE") = Me.txtTitle.Text  '概要
            ' Produces the limit date text, or Nothing when the date box is not a valid date.
            contact_h_set_params("LIMIT_DATE") = If(Me.dttLimitDate.IsDate, CDate(Me.dttLimitDate.Text).ToString("yyyy/MM/dd"), Nothing)  '期限
            ' A Nothing from the line above becomes DBNull, so an empty limit date clears the
            ' column.
            contact_h_set_params("LIMIT_DATE") = If(contact_h_set_params("LIMIT_DATE") IsNot Nothing, contact_h_set_params("LIMIT_DATE"), DBNull.Value)


            contact_h_set_params("TANTOU_ID") = selectedTantouId

            contact_h_set_params("FILE_PATH") = Me.uaAttachment.GetXmlString()  '添付ファイル

            ' -1 is stored when no folder is selected.
            contact_h_set_params("CONTACT_FOLDER_ID") = If(Not Me.cmbContactFolder.SelectedValue Is Nothing, Me.cmbContactFolder.SelectedValue, -1)
            ' Stored as 0 when the not-done button is checked, and as 1 otherwise.
            contact_h_set_params("STATUS") = If(Me.rdoStatus0.Checked, 0, 1)  'Integer 1:ON/0:OFF
            If Me.rdoStatus1.Checked Then
                '完済
                Dim finish As String = Me.dttFinishDate.Text & " " & Me.cmbFinishHour.Text & ":" & Me.cmbFinishMinute.Text & ":00"
                ' CheckInputData has ensured the date is valid, and adjustComboBoxTime has clamped
                ' hour and minute; a "9" and a "5" give a string ending " 9:5:00", which is
                ' reformatted to 09:05:00.
                contact_h_set_params("FINISH_DATE") = CDate(finish).ToString("yyyy/MM/dd HH:mm:ss")
            Else
                '未済
                contact_h_set_params("FINISH_DATE") = DBNull.Value
            End If

            '最終更新日時
            contact_h_set_params("LST_UPD_DATE") = now_str


            ' The header row is matched by the contact id, which in insert mode is the one just
            ' assigned.
            contact_h_where_prms("CONTACT_ID") = thisContactId

            ma.UpdateData("T_CONTACT_HEAD", contact_h_set_params, contact_h_where_prms, True, False)


            '対応履歴ボディの登録.
            '（リストに存在する子IDの一覧をもとに,必要なデータを更新(or挿入 or (論理)削除 )する）
            '******************************************************************************

            'SQL値を格納するパラメータ辞書
            Dim contact_b_set_params As New Dictionary(Of String, Object)()

            '登録条件パラメータ
            Dim contact_b_where_prms As New Dictionary(Of String, Object)()

            ' Walks contactList, not the grid, so entries removed from the grid but flagged as
            ' Deleted are reached too.
            For Each ct As Contact In contactList

                '値のクリア.
                contact_b_set_params.Clear()
                contact_b_where_prms.Clear()

                ' Flagged entries are removed by their contact and body id pair.
                If ct.Deleted Then
                    'フラグに応じて削除.
                    contact_b_where_prms("CONTACT_ID") = ct.ContactId
                    contact_b_where_prms("BODY_ID") = ct.BodyId
                    ma.DeleteData("T_CONTACT_BODY", contact_b_where_prms, True, False)

                Else
                    '新規登録用IDの生成.
                    If ct.ContactId < 0 Then
                        ' New or copied entries take the parent id here, which is essential in
                        ' insert mode, where the id only now exists.
                        ct.ContactId = thisContactId
                    End If

                    If ct.BodyId < 0 Then

                        '新規登録.
                        Dim new_id As Long = ma.ExecuteScalar("BODY_ID", "T_CONTACT_BODY", "CONTACT_ID = " & thisContactId, "BODY_ID DESC", 0)
                        ' The id is written back to the Contact.
                        ct.BodyId = new_id + 1

                        contact_b_set_params("CONTACT_ID") = ct.ContactId
                        contact_b_set_params("BODY_ID") = ct.BodyId
                        contact_b_set_params("SDATE") = ct.SDate.ToString("yyyy/MM/dd HH:mm:ss")
                        contact_b_set_params("DETAIL") = ct.Detail
                        contact_b_set_params("WRITER_ID") = ct.TantouId

                        contact_b_set_params("LST_ADD_DATE") = now_str
                        contact_b_set_params("LST_UPD_DATE") = now_str

                        ma.InsertData("T_CONTACT_BODY", contact_b_set_params, True, False)

                    Else
                        '更新.
                        contact_b_set_params("SDATE") = ct.SDate.ToString("yyyy/MM/dd HH:mm:ss")
                        contact_b_set_params("DETAIL") = ct.Detail
                        contact_b_set_params("WRITER_ID") = ct.TantouId

                        contact_b_set_params("LST_UPD_DATE") = now_str

                        contact_b_where_prms("CONTACT_ID") = ct.ContactId
                        contact_b_where_prms("BODY_ID") = ct.BodyId

                        ma.UpdateData("T_CONTACT_BODY", contact_b_set_params, contact_b_where_prms, True, False)

                    End If
                End If

            Next

            ' Commit happens only after the header and every body entry have been written.
            ma.Commit()
        End Using

        '「変更した」フラグをリセット.
        Me.IsChanged = False
        ' Plays a sound to confirm the save.
        System.Media.SystemSounds.Asterisk.Play()
        '終了.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Closing with OK tells the caller that data changed.
        Me.Close()

    End Sub
    '*********************************************************************
    'データの削除.
    '*********************************************************************
    Private Sub DeleteData()

        '権限のチェック.
        If Not DataBase.CheckWritePermission(True) Then
            Return
        End If

        Dim message As String
        ' The {0} placeholder is replaced by vbLf to break the confirmation onto two lines.
        message = "現在表示中のデータを削除します。{0}よろしいですか？"
        message = String.Format(message, vbLf)
        ' Anything but Yes cancels the delete without touching the database.
        If (MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes) Then
            Return
        End If

        Dim params As New Dictionary(Of String, Object)
        params("CONTACT_ID") = thisContactId

        Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Transaction)

            ' The header and every body row with this contact id are deleted in the same
            ' transaction.
            ma.DeleteData("T_CONTACT_HEAD", params, True, False)
            ma.DeleteData("T_CONTACT_BODY", params, True, False)

            ma.Commit()
        End Using

        '「変更した」フラグをリセット.
        Me.IsChanged = False
        System.Media.SystemSounds.Asterisk.Play()
        '終了.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Closing with OK tells the caller that data changed.
        Me.Close()

    End Sub
    '*********************************************************************
    '入力値のチェック.
    '*********************************************************************
    Private Function CheckInputData() As Boolean

        Dim message As String = ""

        '顧客が選択されてるかどうかのチェック.
        If (thisCustomerId < 0) Then
            message = "顧客が選択されていません。"
            MsgBox(message, MsgBoxStyle.Exclamation, "対応履歴　入力エラー")
            Me.btnSelectCustomer.PerformClick()
            Return False
        End If

        '概要
        Me.txtTitle.Text = Me.txtTitle.Text.Trim()
        If String.IsNullOrEmpty(Me.txtTitle.Text) Then
            message = "概要が入力されていません。"
            MsgBox(message, MsgBoxStyle.Exclamation, "対応履歴　入力エラー")
            Me.txtTitle.Focus()
            Me.txtTitle.SelectAll()
            Return False
        End If

        '対応日時・内容のチェック.
        For Each row As DataGridViewRow In Me.dgv.Rows

            ' Only rows still in the grid are checked; flagged entries are no longer rows and are
            ' skipped.
            Dim ct As Contact = DirectCast(row.Tag, Contact)

            ' dttSDate_Leave stores Utility.MySetting.MinDate when the date cannot be parsed; any
            ' date before 1900 is rejected here.
            If (ct.SDate < #1/1/1900#) Then
                message = "対応日時が不正なデータがあります。"
                MsgBox(message, MsgBoxStyle.Exclamation, "対応履歴　入力エラー")
                ' Toggling the selection raises SelectionChanged so the faulty entry is loaded
                ' into the editor before focus moves there.
                row.Selected = False
                row.Selected = True
                Me.dttSDate.Focus()
                Me.dttSDate.Select()
                Return False
            End If

            ' Every remaining entry needs non-empty text; an entry of only spaces passes, since
            ' the text is not trimmed.
            If String.IsNullOrEmpty(ct.Detail) Then
                message = "内容が入力されていないデータがあります。"
                MsgBox(message, MsgBoxStyle.Exclamation, "対応履歴　入力エラー")
                row.Selected = False
                row.Selected = True
                Me.txtDetail.Focus()
                Me.txtDetail.SelectAll()
                Return False
            End If

        Next

        '完了状態.
        If (Not Me.rdoStatus0.Checked AndAlso Not Me.rdoStatus1.Checked) Then
            message = "完了状態が選択されていません。"
            MsgBox(message, MsgBoxStyle.Exclamation, "対応履歴　入力エラー")
            Me.rdoStatus0.Focus()
            Return False
        End If

        ' Done requires a valid finish date; the time boxes are not checked here.
        If (Me.rdoStatus1.Checked AndAlso Not Me.dttFinishDate.IsDate) Then
            message = "完了日時が不正な値です。"
            MsgBox(message, MsgBoxStyle.Exclamation, "対応履歴　入力エラー")
            Me.dttFinishDate.Focus()
            Return False

        End If

        '正常終了.
        Return True

    End Function
    '*********************************************************************
    '顧客情報の表示.
    '*********************************************************************
    Private Sub ChangeCustomer()

        ' With a contact id but no customer, the customer is read from the header; -1 is the
        ' default when the row is missing.
        If (thisCustomerId < 0) AndAlso (0 < thisContactId) Then
            '顧客IDが不明な場合はIDを取得しなおす.
            Using ma As New Dsr.DB.MDBAssist()
                thisCustomerId = ma.ExecuteScalar("CUSTOMER_ID", "T_CONTACT_HEAD", "CONTACT_ID = " & thisContactId, "", -1)
            End Using
        End If

        ' Only a positive id loads customer data; 0 and negatives leave the title and name as they
        ' were.
        If (0 < thisCustomerId) Then
            Dim sql As String = "SELECT * FROM M_CUSTOMER WHERE CUSTOMER_ID = " & thisCustomerId
            Using ma As New Dsr.DB.MDBAssist()
                ma.ExecuteReader(sql)
                ' If several rows matched, the last one read would win.
                While ma.Read()
                    thisCustomerCode = ma("CUSTOMER_CODE", "")
                    thisCustomerName = ma("CUSTOMER_NAME", "")
                End While
            End Using

            ' The window title shows the customer number and name.
            Me.Text = String.Format("対応履歴　顧客番号：{0}　顧客名：{1}", thisCustomerCode, thisCustomerName)

            Me.txtCustomerName.Text = thisCustomerName

            CustomerData.InitOfficialComboBox(cmbOfficialName, thisCustomerId, "")
            ' Index 1 needs at least two items; with fewer, the combo's selection is left as the
            ' init call set it.
            If (2 <= Me.cmbOfficialName.Items.Count) Then
                Me.cmbOfficialName.SelectedIndex = 1  '意外な感じだが２番目を選択.
            End If

        End If

    End Sub
    '*********************************************************************
    'ミニボタンイベント(new, copy, del).
    '*********************************************************************
    Private Sub tsbMiniFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsbNew.Click, tsbCopy.Click, tsbDel.Click

        ' Focusing the grid first raises Leave on the editor control, so its values are written to
        ' the current entry before the list changes.
        Me.dgv.Focus()

        Select Case True

            Case sender Is tsbNew
                makeNewData()

            Case sender Is tsbCopy
                copySelectedData()

            Case sender Is tsbDel
                deleteSelectedData()

        End Select

    End Sub
    '*********************************************************************
    'DataGridView選択変更時.
    '*********************************************************************
    Private Sub _dgv_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.SelectionChanged

        ' Saved and restored around the refresh, because clearDetail and reflectionData set
        ' control values in code rather than as user edits.
        Dim is_changed As Boolean = Me.IsChanged

        '選択行が変更されたら表示をクリア.
        clearDetail()

        ' With no row selected, copy and delete are disabled and the editor stays cleared.
        If (dgv.SelectedRows.Count <= 0) Then
            tsbCopy.Enabled = False
            tsbDel.Enabled = False
            Return
        End If

        tsbCopy.Enabled = True
        tsbDel.Enabled = True

        '選択された対象のデータ
        Dim ct As Contact = DirectCast(dgv.SelectedRows(0).Tag, Contact)
        reflectionData(ct)
        Me.IsChanged = is_changed

    End Sub
    '*********************************************************************
    'データの追加.
    '*********************************************************************
    Private Sub makeNewData()
        Dim ct As New Contact()

        ct.SDate = Now
        ' An admin's new entry has writer -1 and an empty name, and other users are filled in as
        ' the writer.
        ct.TantouId = If(Utility.User.Current.IsAdmin, -1, Utility.User.Current.Id)
        ct.TantouName = If(Utility.User.Current.IsAdmin, "", Utility.User.Current.Name)

        ' Adding the entry also selects it, which loads it into the editor.
        addContactToDataGridView(ct)

    End Sub
    '*********************************************************************
    'データの追加( by 選択データの複写)
    '*********************************************************************
    Private Sub copySelectedData()
        ' Copy needs exactly one selected row.
        If (Me.dgv.SelectedRows.Count <> 1) Then Return

        '選択された対象のデータ
        Dim selected_data As Contact = DirectCast(Me.dgv.SelectedRows(0).Tag, Contact)
        ' The copy keeps ContactId and BodyId at -1 and Deleted false, so SaveData inserts it as a
        ' new body with the same date, writer and text.
        Dim ct As New Contact()

        ct.SDate = selected_data.SDate
        ct.TantouId = selected_data.TantouId
        ct.TantouName = selected_data.TantouName
        ct.Detail = selected_data.Detail

        addContactToDataGridView(ct)
    End Sub
    '*********************************************************************
    'データの削除(論理削除)
    '*********************************************************************
    Private Sub deleteSelectedData()
        ' Delete needs exactly one selected row.
        If (Me.dgv.SelectedRows.Count <> 1) Then Return

        Dim message As String = ""

        ' The last visible entry cannot be removed, so a saved record always keeps at least one
        ' body.
        If (Me.dgv.Rows.Count = 1) Then
            message = "内容を0件にすることはできません。"
            MsgBox(message, MsgBoxStyle.Information, Me.Text)
            Return
        End If

        message = "選択された内容を削除します。" & vbLf & vbLf & "よろしいですか？"
        If (MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes) Then
            Return
        End If


        '選択された行に一致するContactオブジェクトを取得し, 削除フラグを立てて行を除去.
        Dim selected_row As DataGridViewRow = Me.dgv.SelectedRows(0)
        Dim ct As Contact = DirectCast(selected_row.Tag, Contact)
        ' The object stays in contactList; SaveData deletes it from the table only when the user
        ' saves.
        ct.Deleted = True  '削除する
        ' Removing the row changes the grid selection, which reloads the editor.
        Me.dgv.Rows.Remove(selected_row)

    End Sub
    '*********************************************************************
    'ContactオブジェクトをDataGridViewに追加.
    '*********************************************************************
    Private Sub addContactToDataGridView(ByVal c As Contact)
        ' The grid shows the date to the minute, the first line of the text and the writer name.
        Dim new_row_index As Integer = Me.dgv.Rows.Add(New Object() {c.SDate.ToString("yyyy/MM/dd HH:mm"), c.BodyTitle, c.TantouName})
        Dim new_row As DataGridViewRow = Me.dgv.Rows(new_row_index)
        ' The Tag links the row to its Contact; every handler that reads the selected row relies
        ' on it.
        new_row.Tag = c

        Me.contactList.Add(c)
        ' Sorting can move the new row, but new_row still refers to it.
        Me.dgv.Sort(Me.colSDate, System.ComponentModel.ListSortDirection.Ascending)

        '追加した行を選択状態にする.
        Me.dgv.ClearSelection()
        ' Selecting the new row raises SelectionChanged, which fills the editor from it.
        new_row.Selected = True

    End Sub
    '*********************************************************************
    'ContactオブジェクトをDataGridViewに追加(範囲指定追加)
    '*********************************************************************
    Private Sub addRangeContactToDataGridView(ByVal c_array() As Contact)
        For Each c As Contact In c_array
            Dim new_row_index As Integer = Me.dgv.Rows.Add(New Object() {c.SDate.ToString("yyyy/MM/dd HH:mm"), c.BodyTitle, c.TantouName})
            Dim new_row As DataGridViewRow = Me.dgv.Rows(new_row_index)
            new_row.Tag = c
            Me.contactList.Add(c)
        Next
        ' Sorted once after all rows are added.
        Me.dgv.Sort(Me.colSDate, System.ComponentModel.ListSortDirection.Ascending)
        ' Leaves no selection, so GetData decides which row to select.
        Me.dgv.ClearSelection()

    End Sub
    '*********************************************************************
    'Contactオブジェクトの内容をコントロールに表示.
    '*********************************************************************
    Private Sub reflectionData(ByVal c As Contact)
        ' A row without a Contact leaves the editor cleared.
        If (c Is Nothing) Then Return

        Me.dttSDate.Text = c.SDate.ToString("yyyy/MM/dd")
        ' Hour and minute are unpadded numbers, in the same form that adjustComboBoxTime writes.
        Me.cmbSDateHour.Text = c.SDate.Hour
        Me.cmbSDateMinute.Text = c.SDate.Minute
        ' The person combo is selected by the writer's id.
        Me.cmbTantou1.SelectedValue = c.TantouId
        Me.txtDetail.Text = c.Detail

    End Sub
    '*********************************************************************
    '内容をクリア.
    '*********************************************************************
    Private Sub clearDetail()

        '表示のクリア.
        Me.dttSDate.Text = ""
        Me.cmbSDateHour.Text = ""
        Me.cmbSDateMinute.Text = ""
        ' Tries to select the current user; if that id is not among the combo values,
        ' SelectedValue stays Nothing.
        Me.cmbTantou1.SelectedValue = Utility.User.Current.Id
        ' The two-argument If falls back to -1 when the line above left SelectedValue as Nothing.
        Me.cmbTantou1.SelectedValue = If(Me.cmbTantou1.SelectedValue, -1)
        Me.txtDetail.Text = ""

    End Sub
    '*********************************************************************
    'メニューのイベント.
    '*********************************************************************
    Private Sub _tsbViewModeItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsbSinglePain.Click, tsbDoublePain.Click

        Select Case True

            ' The two menu items act as a pair: the clicked one is checked and the other
            ' unchecked.
            Case (sender Is tsbSinglePain)
                tsbSinglePain.Checked = True
                tsbDoublePain.Checked = False

            Case (sender Is tsbDoublePain)
                tsbSinglePain.Checked = False
                tsbDoublePain.Checked = True

        End Select

        changeViewMode()

    End Sub
    '*********************************************************************
    'メニューによる表示モードの変更.
    '*********************************************************************
    Private Sub changeViewMode()

        ' Re-asserting both states keeps them exclusive, whatever set them before.
        Dim single_pane As Boolean = tsbSinglePain.Checked
        tsbSinglePain.Checked = single_pane
        tsbDoublePain.Checked = Not single_pane

        ' Mono makes the grid's window anew when the border below changes, and the grid then selects
        ' its first row: the entry in the editor is written back first and selected again after.
        dttSDate_Leave(Me.txtDetail, EventArgs.Empty)
        Dim selected_row As DataGridViewRow = If(dgv.SelectedRows.Count > 0, dgv.SelectedRows(0), Nothing)

        ' Single pane collapses the first panel of scBody.
        Me.scBody.Panel1Collapsed = single_pane
        If (single_pane) Then
            Me.scBody.BorderStyle = BorderStyle.None
            ' The header-insert button is only offered in single-pane mode.
            Me.btnInsertHeader.Visible = True

        Else
            Me.scBody.BorderStyle = BorderStyle.FixedSingle
            Me.btnInsertHeader.Visible = False

        End If
        ' Restores the selection remembered before the layout change.
        If selected_row IsNot Nothing Then
            dgv.ClearSelection()
            selected_row.Selected = True
        End If

    End Sub
    '*********************************************************************
    '全件表示ボタンイベント.
    '*********************************************************************
    Private Sub tsbFullView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbFullView.Click

        ' Running index passed to CreateDetailHtml, counting the entries as they are written.
        Dim html_index As Integer = 0
        ' Fixed page head with the styles for the header table and the entry blocks.
        Dim html As String = "" & _
            "<html>" & _
            "<head>" & _
            "<title></title>" & _
            "<style type=""text/css""><!--" & _
            "body th, body td, body p {line-height:1.3;" & _
            "color: #333;" & _
            "font-size: 13px;" & _
            "font-family:""ＭＳ ゴシック"";" & _
            "}" & _
            "body th {" & _
            "padding:5px;" & _
            "border:1px #e3e3e3 solid;" & _
            "border-width:0 0 1px 1px;" & _
            "background:#f5f5f5;" & _
            "font-weight:bold;" & _
            "text-align:center;" & _
            "}" & _
            "body td {" & _
            "padding:5px;" & _
            "border:1px #e3e3e3 solid;" & _
            "border-width:0 0 1px 1px;" & _
            "background:#ffffff;" & _
            "}" & _
            "body table {" & _
            "border:1px #e3e3e3 solid;" & _
            "border-collapse: collapse;" & _
            "border-spacing:0;" & _
            "}" & _
            ".w1 {" & _
            "border:1px solid #666;" & _
            "margin-top:10px;" & _
            "}" & _
            ".d1,.d2 {" & _
            "padding:10px;" & _
            "}" & _
            ".d1 {" & _
            "background:#fff;" & _
            "}" & _
            ".d2 {" & _
            "background:#efe;" & _
            "}" & _
            "--></style>" & _
            "</head>" & _
            "<body>"

        ' Header table filled from the current control values, each HTML-encoded before insertion,
        ' with done or not-done chosen by rdoStatus1.
        html += String.Format("" & _
            "<div>" & _
            "<table>" & _
            "<tr>" & _
            "<th>顧客名</td><td>{0}</td><th>ご担当</td><td>{1}</td>" & _
            "</tr><tr>" & _
            "<th>概要</td><td colspan=""3"">{2}</td>" & _
            "</tr><tr>" & _
            "<th>対応分類</td><td>{3}</td><th>担当者</td><td>{4}</td>" & _
            "</tr><tr>" & _
            "<th>対応期限</td><td>{5}</td><th>完了状態</td><td>{6}</td>" & _
            "</tr>" & _
            "</table>" & _
            "</div>" & _
            "<div class=""w1"">", _
            Utility.Format.ToHtmlEncode(Me.thisCustomerName), _
            Utility.Format.ToHtmlEncode(Me.cmbOfficialName.Text), _
            Utility.Format.ToHtmlEncode(Me.txtTitle.Text), _
            Utility.Format.ToHtmlEncode(Me.cmbContactFolder.Text), _
            Utility.Format.ToHtmlEncode(Me.txtTantouNames.Text), _
            Utility.Format.ToHtmlEncode(Me.dttLimitDate.Text), _
            Utility.Format.ToHtmlEncode(If(Me.rdoStatus1.Checked, "済", "未")) _
        )

        '内容箇所.
        Dim contacts As IOrderedEnumerable(Of Contact) = _
            contactList.Where(Function(c As Contact) _
                                  Not c.Deleted _
                              ).OrderByDescending(Function(c As Contact) _
                                                      c.SDate _
                                                  )

        ' Entries not flagged as deleted, newest first, the reverse of the grid order.
        For Each c As Contact In contacts
            Dim sdate = c.SDate
            Dim writer = c.TantouName
            Dim detail = c.Detail

            html += ComConst.ContactHtml.CreateDetailHtml(html_index, sdate, writer, detail)
            html_index += 1
        Next

        html += "" & _
            "</div>" & _
            "</body>" & _
            "</html>"


        ' The page is rebuilt and shown on every click, including the click that returns to
        ' editing.
        wbFullView.DocumentText = html

        ' A Tag of Nothing or False means the edit view is showing, so this click switches to the
        ' full view; the Tag then stores the new state for the next click.
        Dim single_page_mode As Boolean = (Me.tsbFullView.Tag Is Nothing OrElse _
                                           Me.tsbFullView.Tag = False)

        If (single_page_mode) Then
            ' While the full view is shown, the button text offers the way back to editing.
            Me.tsbFullView.Text = "編集画面へ戻る(&E)"
        Else
            Me.tsbFullView.Text = "全件表示(&F)"
        End If

        ' Only one of the edit panel and the full-view panel is visible at a time.
        Me.pnlEdit.Visible = Not single_page_mode
        Me.pnlFullView.Visible = single_page_mode
        Me.tsbFullView.Tag = single_page_mode

        Me.tsbViewMode.Visible = Not single_page_mode
        ' Save, delete and exit are disabled while the full view is shown.
        Me.tsbSave.Enabled = Not single_page_mode
        Me.tsbDelete.Enabled = Not single_page_mode
        Me.tsbExit.Enabled = Not single_page_mode

    End Sub
    '*********************************************************************
    '対応日時からフォーカスが離れたときの処理.
    '*********************************************************************
    Private Sub dttSDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles dttSDate.Leave, cmbSDateHour.Leave, cmbSDateMinute.Leave, cmbTantou1.Leave, txtDetail.Leave, cmbFinishHour.Leave, cmbFinishMinute.Leave

        ' The four time combos are clamped first, so the date built below uses valid numbers.
        If (sender Is Me.cmbSDateHour) OrElse _
           (sender Is Me.cmbSDateMinute) OrElse _
           (sender Is Me.cmbFinishHour) OrElse _
           (sender Is Me.cmbFinishMinute) Then
            adjustComboBoxTime(DirectCast(sender, ComboBox))
        End If

        ' With no row selected there is no Contact to write to.
        If (dgv.SelectedRows.Count <= 0) Then Return

        Dim selected_row As DataGridViewRow = dgv.SelectedRows(0)
        Dim ct As Contact = DirectCast(selected_row.Tag, Contact)
        Dim sdate As String = ""
        ' Kept so that refreshing the grid cells below does not change the form's changed state.
        Dim is_changed As Boolean = Me.IsChanged

        If dttSDate.IsDate Then
            ' The date is combined with the unpadded hour and minute, giving text that ends like "
            ' 9:5:00"; if the date box is invalid, sdate stays empty.
            sdate = CDate(dttSDate.Text).ToString("yyyy/MM/dd ") & cmbSDateHour.Text & ":" & cmbSDateMinute.Text & ":00"
        End If

        ' An unparsable result stores Utility.MySetting.MinDate, which CheckInputData later
        ' rejects.
        If (IsDate(sdate)) Then
            ' The reformatted text is converted back to a Date by the assignment to the property.
            ct.SDate = CDate(sdate).ToString("yyyy/MM/dd HH:mm:ss")
        Else
            ct.SDate = Utility.MySetting.MinDate
        End If
        ' The text, writer id and writer name are copied from the editor as they stand, without
        ' checks.
        ct.Detail = txtDetail.Text
        ct.TantouId = cmbTantou1.SelectedValue
        ct.TantouName = cmbTantou1.Text

        ' Refreshes the row's three cells; the title cell is the first line of the new text.
        selected_row.Cells(colSDate.Index).Value = ct.SDate.ToString("yyyy/MM/dd HH:mm")
        selected_row.Cells(colBodyTitle.Index).Value = ct.BodyTitle
        selected_row.Cells(colTantouName.Index).Value = ct.TantouName

        ' Restores the changed state saved at the start.
        Me.IsChanged = is_changed

    End Sub
    '*********************************************************************
    '対応時刻に相当するコンボボックスの整形処理(Leave時)
    '*********************************************************************
    Private Sub adjustComboBoxTime(ByVal cmb As ComboBox)

        Dim min_val As Integer = 0
        Dim max_val As Integer = 0
        Dim default_val As Integer = 0

        ' Hour combos are clamped to 0 through 23 and fall back to the current hour; minute combos
        ' are clamped to 0 through 59 and fall back to the current minute.
        If (cmb Is Me.cmbSDateHour OrElse _
            cmb Is Me.cmbFinishHour) Then  '2つの時刻関連コンボボックスのうち、時間用のコンボボックスなら23時に制限
            max_val = 23
            default_val = Now.Hour
        ElseIf (cmb Is Me.cmbSDateMinute OrElse _
                cmb Is Me.cmbFinishMinute) Then  '2つの時刻関連コンボボックスのうち、分用のコンボボックスなら59分に制限
            max_val = 59
            default_val = Now.Minute
        End If

        ' Numeric text is clamped, then rounded by CInt: "75" in a minute box gives 59, "-3" gives
        ' 0, "7.6" gives 8, and non-numeric text gives the current hour or minute.
        Dim val As Integer = If(IsNumeric(cmb.Text), CInt(Math.Max(min_val, Math.Min(max_val, CDbl(cmb.Text)))), default_val)
        cmb.Text = val

    End Sub
    '*********************************************************************
    '担当者選択ボタンイベント.
    '*********************************************************************
    Private Sub btnSelectTantou_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnSelectTantou.Click

        ' The dialog opens with the current ids; anything but OK keeps the existing selection.
        Using dialog As New DialogSelectCustomerTantou(thisCustomerId, selectedTantouId)
            If (dialog.ShowDialog(Me) <> DialogResult.OK) Then
                Return
            End If

            selectedTantouId = dialog.TantouId

        End Using

        ' The names are looked up again for the new id string and shown comma-separated.
        Dim tantou_names As String() = DataBase.Master.GetTantouNames(selectedTantouId)
        txtTantouNames.Text = String.Join(", ", tantou_names)

    End Sub
    '*********************************************************************
    'ヘッダー挿入ボタンイベント.
    '*********************************************************************
    Private Sub btnInsertHeader_Click(sender As Object, e As EventArgs) Handles btnInsertHeader.Click

        Dim header As String = ""
        ' The template comes from the master data; placeholders in braces are replaced below.
        header = DataBase.Master.GetContactHeader()

        'タグから値へ置き換え

        '年 
        header = header.Replace("{Y}", Now.Year)
        '月 
        header = header.Replace("{MO}", Now.Month)
        '日 
        header = header.Replace("{D}", Now.Day)
        '時 
        header = header.Replace("{H}", Now.Hour.ToString("00"))
        '分 
        header = header.Replace("{MI}", Now.Minute.ToString("00"))
        '秒 
        header = header.Replace("{S}", Now.Second.ToString("00"))
        '記録者
        If (Me.cmbTantou1.Text IsNot Nothing) Then
            ' {WRITER} is the writer currently shown in the editor.
            header = header.Replace("{WRITER}", Me.cmbTantou1.Text)
        Else
            header = header.Replace("{WRITER}", "")
        End If
        '対応分類
        If (Me.cmbContactFolder.Text IsNot Nothing) Then
            ' {CONTACT_TYPE} is the folder shown in the header.
            header = header.Replace("{CONTACT_TYPE}", Me.cmbContactFolder.Text)
        Else
            header = header.Replace("{CONTACT_TYPE}", "")
        End If
        '担当者名
        If (Me.cmbOfficialName.Text IsNot Nothing AndAlso Me.cmbOfficialName.Text <> "") Then
            ' {TANTOU} is the customer-side official name.
            header = header.Replace("{TANTOU}", Me.cmbOfficialName.Text)
        Else
            header = header.Replace("{TANTOU}", "")
        End If


        ' The filled header is inserted at the caret position in the detail text.
        Me.txtDetail.Text = Me.txtDetail.Text.Insert(Me.txtDetail.SelectionStart, header)
    End Sub
    '*********************************************************************
    '表示モードのボタンクリック.
    '*********************************************************************
    Private Sub tsbViewMode_ButtonClick(sender As Object, e As EventArgs) Handles tsbViewMode.ButtonClick
        ' A click on the main part of the split button opens the same drop-down as its arrow.
        Me.tsbViewMode.ShowDropDown()
    End Sub
    '*********************************************************************
    'キーボードショートカットからの保存要求.
    '*********************************************************************
    Private Sub FormEditContact_NeedToSave(sender As Object, e As EventArgs) Handles Me.NeedToSave
        ' A keyboard save goes through the save button, so it takes the same write-back and checks
        ' as a click.
        Me.tsbSave.PerformClick()
    End Sub
    '*********************************************************************
    '完了状態のラジオボタンチェンジイベント.
    '*********************************************************************
    Private Sub _rdoStatus_CheckedChanged(sender As Object, e As EventArgs) Handles rdoStatus0.CheckedChanged, rdoStatus1.CheckedChanged
        Dim rdo As RadioButton = DirectCast(sender, RadioButton)

        ' Each switch raises the event on both buttons; the one being unchecked is ignored.
        If Not rdo.Checked Then Return

        Select Case True

            Case Me.rdoStatus0.Checked  '未
                ' Not done hides the finish date.
                Me.pnlFinishDate.Visible = False

            Case Me.rdoStatus1.Checked  '済
                Me.pnlFinishDate.Visible = True
                ' The finish date, hour and minute are only filled with the current values when
                ' they are invalid, so an existing finish time is kept.
                If Not Me.dttFinishDate.IsDate Then
                    Me.dttFinishDate.Text = Now.ToString("yyyy/MM/dd")
                End If
                If Not IsNumeric(Me.cmbFinishHour.Text) Then
                    Me.cmbFinishHour.Text = Now.Hour
                End If
                If Not IsNumeric(Me.cmbFinishMinute.Text) Then
                    Me.cmbFinishMinute.Text = Now.Minute
                End If

        End Select

    End Sub
    '*********************************************************************
    '顧客の選択.
    '*********************************************************************
    Private Sub btnSelectCustomer_Click(sender As Object, e As EventArgs) Handles btnSelectCustomer.Click

        Using dialog As New DialogSelectCustomer()
            If (dialog.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK) Then
                Return
            End If

            '選択された顧客の変更
            thisCustomerId = dialog.SelectedCustomerData.CustomerId
            thisCustomerName = dialog.SelectedCustomerData.CustomerName

        End Using

        ChangeCustomer()

    End Sub
    '*********************************************************************
    '格納情報クラス.
    '*********************************************************************
    Private Class Contact

        ''' <summary>
        ''' A negative ContactId or BodyId means the entry is not in the database yet; SaveData
        ''' assigns both.
        ''' </summary>
        Public Property ContactId As Long = -1
        Public Property BodyId As Long = -1
        ''' <summary>
        ''' New entries start at Utility.MySetting.MinDate until a date is set.
        ''' </summary>
        Public Property SDate As Date = Utility.MySetting.MinDate
        ''' <summary>
        ''' -1 means no writer, which is what makeNewData uses for admins.
        ''' </summary>
        Public Property TantouId As Int32 = -1
        Public Property TantouName As String = ""
        Public ReadOnly Property BodyTitle As String
            Get
                ' The title is the text up to the first carriage return, so "Call" followed by a
                ' CR LF and more lines gives "Call"; text without a CR is returned whole.
                Dim lines As String() = Me.Detail.Split(CChar(vbCr))
                If (lines.Length <= 0) Then Return ""
                Return lines(0)
            End Get
        End Property
        Public Property Detail As String = ""
        ''' <summary>
        ''' Set by deleteSelectedData; SaveData deletes flagged entries, and the full view skips
        ''' them.
        ''' </summary>
        Public Property Deleted As Boolean = False

        '標準コンストラクタ.
        Public Sub New()
        End Sub

        '値を取得するコンストラクタ.
        Public Sub New(ByVal ma As Dsr.DB.MDBAssist)
            ' Reads the body columns and the joined TANTOU_NAME from the reader's current row,
            ' falling back to the same defaults as a new Contact.
            Me.ContactId = ma("CONTACT_ID", -1)
            Me.BodyId = ma("BODY_ID", -1)
            Me.SDate = ma("SDATE", Utility.MySetting.MinDate)
            Me.Detail = ma("DETAIL", "")
            Me.TantouId = ma("WRITER_ID", -1)
            Me.TantouName = ma("TANTOU_NAME", "")

        End Sub

    End Class

End Class
