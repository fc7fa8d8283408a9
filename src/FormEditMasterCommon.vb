Imports Dsr.DB

''' <summary>
''' FormMasterCommon のマスター（コードと名称）の追加・修正・削除
''' </summary>
Public Class FormEditMasterCommon

    ''' <summary>
    ''' Set by the caller; the constructor maps it to the table name and column prefix that every
    ''' query below uses.
    ''' </summary>
    Private thisMasterType As MasterType
    ''' <summary>
    ''' Insert, Update or Delete; it decides the window title, whether a row is loaded, and which
    ''' branch tsbSave_Click takes.
    ''' </summary>
    Private thisEditMode As EditMode
    ''' <summary>
    ''' Row ID for Update and Delete; on Insert it is replaced in tsbSave_Click by the newly
    ''' numbered ID.
    ''' </summary>
    Private thisId As Integer

    ''' <summary>テーブル名</summary>
    Private tableName As String = ""
    ''' <summary>列名の頭：{0}_ID, {0}_CODE, {0}_NAME</summary>
    Private columnName As String = ""

    Public Sub New(ByVal master_type As MasterType, ByVal edit_mode As EditMode, ByVal id As Integer)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        thisMasterType = master_type
        thisEditMode = edit_mode
        thisId = id

        ' Each master type maps to a table and to the prefix of its _ID, _CODE and _NAME columns.
        ' ProductGroup uses its own table but the same GROUP prefix as Group. A type not listed
        ' here leaves both strings empty.
        Select Case thisMasterType
            Case MasterType.Group : tableName = "M_GROUP" : columnName = "GROUP"
            Case MasterType.Job : tableName = "M_JOB" : columnName = "JOB"
            Case MasterType.Tantou : tableName = "M_TANTOU" : columnName = "TANTOU"
            Case MasterType.OfficialType : tableName = "M_OFFICIAL_TYPE" : columnName = "OFFICIAL_TYPE"
            Case MasterType.ProductGroup : tableName = "M_PRODUCT_GROUP" : columnName = "GROUP"
            Case MasterType.NounyuLimit : tableName = "M_NOUNYU_LIMIT" : columnName = "NOUNYU_LIMIT"
            Case MasterType.NounyuBasyo : tableName = "M_NOUNYU_BASYO" : columnName = "NOUNYU_BASYO"
            Case MasterType.YuukouLimit : tableName = "M_YUUKOU_LIMIT" : columnName = "YUUKOU_LIMIT"
            Case MasterType.ShiharaiJyouken : tableName = "M_SHIHARAI_JYOUKEN" : columnName = "SHIHARAI_JYOUKEN"
            Case MasterType.JyuchuKakudo : tableName = "M_JYUCHU_KAKUDO" : columnName = "JYUCHU_KAKUDO"
            Case MasterType.BusinessType : tableName = "M_BUSINESS_TYPE" : columnName = "BUSINESS_TYPE"
            Case MasterType.NegotiateType : tableName = "M_NEGOTIATE_TYPE" : columnName = "NEGOTIATE_TYPE"
        End Select

        'ESCキーでの抜け
        EscapeButton = tsbExit

    End Sub

    Private Sub FormEditMasterCommon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '画面タイトルは一覧のマスター名と編集の種類
        Dim modeName As String = "追加"
        If thisEditMode = EditMode.Update Then modeName = "修正"
        If thisEditMode = EditMode.Delete Then modeName = "削除"
        ' The owner's title with 一覧 removed becomes the master name, so an owner titled X一覧 gives
        ' X; with no owner the name is empty. The designer title is the format string: {0}
        ' receives the master name and {1} the mode name.
        Dim masterName As String = If(Owner Is Nothing, "", Owner.Text.Replace("一覧", ""))
        Me.Text = String.Format(Me.Text, masterName, modeName)

        ' Update and Delete both show the stored code and name; if no row has this ID, the boxes
        ' stay blank.
        If thisEditMode <> EditMode.Insert Then
            Dim prm As New Dictionary(Of String, Object)
            prm("@wh_ID") = thisId
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                ' The table and prefix come from the constructor mapping and are placed into the
                ' SQL text; only the ID is passed as a parameter.
                ma.ExecuteReader(String.Format("SELECT * FROM {0} WHERE {1}_ID = @wh_ID", tableName, columnName), prm)
                If ma.Read() Then
                    txtCode.Text = CStr(ma(columnName & "_CODE", ""))
                    txtName.Text = CStr(ma(columnName & "_NAME", ""))
                End If
            End Using
        End If

        '削除は内容を見せて確認するだけ
        If thisEditMode = EditMode.Delete Then
            txtCode.ReadOnly = True
            txtName.ReadOnly = True
            tsbSave.Text = "削除(&D)"
            tsbSave.ToolTipText = "このデータを削除して一覧画面に戻ります。"
        End If

        ' Reset after the boxes are filled, so the loaded values do not count as user edits.
        IsChanged = False

    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click

        ' When CheckWritePermission(True) fails, nothing is written and the dialog stays open.
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        Dim values As New Dictionary(Of String, Object)
        Dim where As New Dictionary(Of String, Object)
        ' Every branch writes LST_UPD_DATE as yyyy/MM/dd HH:mm:ss text. The where dictionary holds
        ' only the ID column, and both Delete and Update use it.
        values("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
        where(columnName & "_ID") = thisId

        If thisEditMode = EditMode.Delete Then
            ' DefaultButton2 makes No the default, so pressing Enter cancels the delete.
            If MsgBox("このデータを削除しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Text) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
            '一覧は有効なものだけを表示する
            values("ENABLED") = 0
            ' The delete is logical: the row stays, and only ENABLED and LST_UPD_DATE change. No
            ' transaction is used for this single update.
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
                ma.UpdateData(tableName, values, where, True, False)
            End Using
        Else
            ' The trimmed values are written back to the boxes, so whitespace-only input counts as
            ' empty and the saved text has no surrounding spaces.
            txtCode.Text = txtCode.Text.Trim
            txtName.Text = txtName.Text.Trim
            If txtCode.Text = "" Then
                MsgBox("コードが入力されていません。", MsgBoxStyle.Information, Text)
                txtCode.Focus()
                Exit Sub
            End If
            If txtName.Text = "" Then
                MsgBox("名称が入力されていません。", MsgBoxStyle.Information, Text)
                txtName.Focus()
                Exit Sub
            End If

            values(columnName & "_CODE") = txtCode.Text
            values(columnName & "_NAME") = txtName.Text

            ' Commit is the last step inside the Using, so an exception while numbering, inserting
            ' or updating skips the commit.
            Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
                ' The new ID is read inside the same transaction as the insert. A highest ID of 7
                ' gives 8; a negative result is clamped to 0 and gives 1.
                If thisEditMode = EditMode.Insert Then
                    '新しいIDは最大値＋１
                    thisId = Math.Max(CInt(ma.ExecuteScalar(String.Format("SELECT MAX({0}_ID) FROM {1}", columnName, tableName), Nothing, 0)), 0) + 1
                    values(columnName & "_ID") = thisId
                    values("ENABLED") = 1
                    ' The add and update timestamps start out identical.
                    values("LST_ADD_DATE") = values("LST_UPD_DATE")
                    ma.InsertData(tableName, values, True, False)
                Else
                    ma.UpdateData(tableName, values, where, True, False)
                End If
                ma.Commit()
            End Using
        End If

        ' Cleared before Close, so data that was just saved is not treated as pending changes.
        IsChanged = False

        System.Media.SystemSounds.Asterisk.Play()

        ' DialogResult OK tells the opener of this dialog that a save or delete went through.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub FormEditMasterCommon_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        ' A save request goes through the same handler as the button, so in Delete mode it also
        ' asks for confirmation.
        tsbSave.PerformClick()
    End Sub

    Private Sub tsbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        ' Closing a dialog returns Cancel.
        Me.Close()
    End Sub

End Class
