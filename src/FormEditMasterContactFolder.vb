Imports Dsr.DB

''' <summary>
''' 対応履歴フォルダの追加・修正・削除。お客様ID -1 は共通のフォルダ、それ以外はそのお客様のフォルダ。
''' </summary>
Public Class FormEditMasterContactFolder

    Private thisEditMode As EditMode
    ''' <summary>
    ''' Written to SHARE_TYPE only when a folder is inserted; Update and Delete never touch that
    ''' column.
    ''' </summary>
    Private thisCustomerId As Long
    ''' <summary>
    ''' The folder row to load, update or disable; on Insert it is replaced by the newly numbered
    ''' ID.
    ''' </summary>
    Private thisFolderId As Long

    Public Sub New(ByVal edit_mode As EditMode, ByVal customer_id As Long, ByVal folder_id As Long)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        thisEditMode = edit_mode
        thisCustomerId = customer_id
        thisFolderId = folder_id

        'ESCキーでの抜け
        EscapeButton = tsbExit

    End Sub

    Private Sub FormEditMasterContactFolder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim modeName As String = "追加"
        If thisEditMode = EditMode.Update Then modeName = "修正"
        If thisEditMode = EditMode.Delete Then modeName = "削除"
        ' Only {0} is filled, with the mode name; unlike the common master form, no master name
        ' comes from the owner.
        Me.Text = String.Format(Me.Text, modeName)

        If thisEditMode <> EditMode.Insert Then
            Dim prm As New Dictionary(Of String, Object)
            prm("@wh_CONTACT_FOLDER_ID") = thisFolderId
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                ' If no folder has this ID, the code and name boxes remain empty.
                ma.ExecuteReader("SELECT * FROM M_CONTACT_FOLDER WHERE CONTACT_FOLDER_ID = @wh_CONTACT_FOLDER_ID", prm)
                If ma.Read() Then
                    txtCode.Text = CStr(ma("CONTACT_FOLDER_CODE", ""))
                    txtName.Text = CStr(ma("CONTACT_FOLDER_NAME", ""))
                End If
            End Using
        End If

        '削除は内容を見せて確認するだけ
        If thisEditMode = EditMode.Delete Then
            txtCode.ReadOnly = True
            txtName.ReadOnly = True
            tsbSave.Text = "削除(&D)"
            tsbSave.ToolTipText = "このフォルダを削除して一覧画面に戻ります。"
        End If

        ' Reset after loading, so the filled boxes are not taken as user edits.
        IsChanged = False

    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click

        ' A failed permission check leaves the dialog open with nothing written.
        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        Dim values As New Dictionary(Of String, Object)
        Dim where As New Dictionary(Of String, Object)
        values("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")
        ' Delete and Update both address the row by CONTACT_FOLDER_ID alone.
        where("CONTACT_FOLDER_ID") = thisFolderId

        If thisEditMode = EditMode.Delete Then
            ' DefaultButton2 makes No the default answer.
            If MsgBox("このフォルダを削除しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Text) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
            '一覧は有効なものだけを表示する
            values("ENABLED") = 0
            ' Delete uses a ReadWrite connection without a transaction and only sets ENABLED to 0,
            ' so the folder row and its ID remain.
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
                ma.UpdateData("M_CONTACT_FOLDER", values, where, True, False)
            End Using
        Else
            ' Trimming first makes whitespace-only input fail the empty checks below.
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

            values("CONTACT_FOLDER_CODE") = txtCode.Text
            values("CONTACT_FOLDER_NAME") = txtName.Text

            ' The ID lookup and the insert or update share one transaction, committed at the end.
            Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
                If thisEditMode = EditMode.Insert Then
                    '新しいIDは最大値＋１、共通(-1)かお客様のフォルダか
                    thisFolderId = CLng(ma.ExecuteScalar("SELECT MAX(CONTACT_FOLDER_ID) FROM M_CONTACT_FOLDER", Nothing, 0)) + 1
                    ' No clamp here: with 0 passed as the fallback, the first ID is 1, and a
                    ' highest ID of 12 gives 13. SHARE_TYPE takes the customer ID passed to the
                    ' constructor, so -1 marks a shared folder.
                    values("CONTACT_FOLDER_ID") = thisFolderId
                    values("SHARE_TYPE") = thisCustomerId
                    values("ENABLED") = 1
                    values("LST_ADD_DATE") = values("LST_UPD_DATE")
                    ma.InsertData("M_CONTACT_FOLDER", values, True, False)
                Else
                    ma.UpdateData("M_CONTACT_FOLDER", values, where, True, False)
                End If
                ma.Commit()
            End Using
        End If

        ' The same closing sequence for save and delete: clear the change flag, play the sound,
        ' and return OK.
        IsChanged = False

        System.Media.SystemSounds.Asterisk.Play()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub FormEditMasterContactFolder_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        ' A save request runs the button's handler, so in Delete mode it goes through the
        ' confirmation prompt.
        tsbSave.PerformClick()
    End Sub

    Private Sub tsbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        ' Closing a dialog returns Cancel.
        Me.Close()
    End Sub

End Class
