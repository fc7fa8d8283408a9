' Lists the enabled contact folders from M_CONTACT_FOLDER that are either shared (SHARE_TYPE -1)
' or belong to the customer id given to the constructor. Toolbar buttons open an edit dialog to
' insert, update or delete a folder. When that dialog returns OK, the grid is reloaded, the edited
' row is reselected and editResult becomes OK. editResult is applied when the form closes, so the
' caller learns whether any edit was accepted.
Imports Dsr.DB

Public Class FormMasterContactFolder

    '''' <summary>
    '''' 戻り値用
    '''' </summary>
    Private editResult As DialogResult = Windows.Forms.DialogResult.Cancel

    '''' <summary>
    '''' 既に割り当てられているお客様ID
    '''' </summary>
    Private thisCustomerId As Long = -1

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(Optional ByVal target_customer_id As Long = -1)

        InitializeComponent()

        Me.EscapeButton = tsbExit
        ' With the default -1 the WHERE clause reads SHARE_TYPE = -1 OR SHARE_TYPE = -1, so only
        ' shared folders are listed.
        thisCustomerId = target_customer_id

    End Sub

    ''' <summary>
    ''' This overrides the Cancel set by the exit button, so the form returns OK once any editor
    ''' dialog has returned OK.
    ''' </summary>
    Private Sub FormMasterContactFolder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '戻り値
        Me.DialogResult = Me.editResult

    End Sub

    Private Sub FormMasterContactFolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        getList()

    End Sub

    Private Sub getList()

        ' Sorting by SHARE_TYPE groups the folders by owner, and VAL orders the codes numerically,
        ' so code 10 comes after 9.
        Dim sql As String = vbLf & _
                            " SELECT" & vbLf & _
                            "   *" & vbLf & _
                            " FROM" & vbLf & _
                            "   M_CONTACT_FOLDER" & vbLf & _
                            " WHERE" & vbLf & _
                            "   ( SHARE_TYPE = -1" & vbLf & _
                            "     OR SHARE_TYPE = {0} )" & vbLf & _
                            "   AND ENABLED = " & (1).ToString & vbLf & _
                            " ORDER BY" & vbLf & _
                            "   SHARE_TYPE ASC" & vbLf & _
                            "  ,VAL(CONTACT_FOLDER_CODE) ASC" & vbLf & _
                            " " & vbLf & _
                            " "

        ' The {0} placeholder takes the customer id, which is a Long and so is always formatted as
        ' a plain number.
        sql = String.Format(sql, thisCustomerId)

        Me.dgv.Rows.Clear()

        Using mdb1 As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            mdb1.ExecuteReader(sql)
            While mdb1.Read
                Dim lngContactFolderId As Long = CLng(mdb1("CONTACT_FOLDER_ID", -1))
                Dim strContactFolderCode As String = CStr(mdb1("CONTACT_FOLDER_CODE", ""))
                Dim strContactFolderName As String = CStr(mdb1("CONTACT_FOLDER_NAME", ""))
                Dim lngShareType As Long = CLng(mdb1("SHARE_TYPE", -1))
                Dim strShareTypeName As String = ""
                Dim [ctype] As String = "S"
                Dim img As Image
                ' A negative share type marks a shared folder, shown with the S prefix and image
                ' 0; otherwise the prefix is C and image 1, so code 3 appears as C3.
                If lngShareType < 0 Then
                    [ctype] = "S"
                    strShareTypeName = "共通"
                    img = Me.il.Images.Item(0)
                Else
                    [ctype] = "C"
                    strShareTypeName = "個別"
                    img = Me.il.Images.Item(1)
                End If
                ' The id must stay in the first column, because the button handlers read it from
                ' Cells(0).
                Me.dgv.Rows.Add(lngContactFolderId, img, strShareTypeName, [ctype] & strContactFolderCode, strContactFolderName)
            End While
        End Using

        Utility.Format.SetLabelCount(Me.lblCount, Me.dgv.Rows.Count)

    End Sub

    ''' <summary>
    ''' Select Case True runs the first branch whose sender test is true.
    ''' </summary>
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExit.Click, tsbInsert.Click, tsbUpdate.Click, tsbDelete.Click

        Dim frm As Form = Nothing
        Dim selected_id As Long = -1

        Select Case True
            '追加の場合
            Case sender Is tsbInsert
                ' No folder is selected for an insert, so selected_id stays -1 for the reselect
                ' loop below.
                frm = New FormEditMasterContactFolder(EditMode.Insert, thisCustomerId, -1)

                '修正の場合
            Case sender Is tsbUpdate

                '行数チェック
                If Me.dgv.SelectedRows.Count <= 0 Then
                    ' With no row selected, nothing is opened and nothing is reloaded.
                    Return
                End If

                selected_id = CLng(Me.dgv.SelectedRows(0).Cells(0).Value)

                '編集フォームインスタンス
                frm = New FormEditMasterContactFolder(EditMode.Update, thisCustomerId, selected_id)

                '削除の場合
            Case sender Is tsbDelete

                '行数チェック
                If Me.dgv.SelectedRows.Count <= 0 Then
                    Return
                End If

                selected_id = CLng(Me.dgv.SelectedRows(0).Cells(0).Value)

                '編集フォームインスタンス
                frm = New FormEditMasterContactFolder(EditMode.Delete, thisCustomerId, selected_id)

                '×ボタンの場合
            Case sender Is tsbExit
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
                Return                          'ここで抜ける
        End Select

        'フォームの表示がある場合
        If frm IsNot Nothing Then
            ' The Using block disposes the dialog even on the early Return, and a non-OK result
            ' leaves editResult and the grid unchanged.
            Using frm
                If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Return                      'ここで抜ける場合
                End If
            End Using
        End If

        '戻り値の設定
        Me.editResult = System.Windows.Forms.DialogResult.OK

        'データ取得
        getList()

        'データグリッドビュー行
        For Each row As DataGridViewRow In Me.dgv.Rows

            '主キーが一致の場合
            If row.Cells(colContactFolderId.Index).Value = selected_id Then
                row.Selected = True

                Exit For
            End If

        Next

    End Sub

    '' <summary>
    '' ダブルクリック動作。子ウィンドウで修正動作に飛ばす
    '' </summary>
    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick

        'ヘッダをダブルクリックした場合
        If e.RowIndex < 0 Then
            ' A RowIndex of -1 means the header was double-clicked.
            Exit Sub
        End If

        ' This reuses the update path, which acts on the first selected row.
        Me.tsbUpdate.PerformClick()

    End Sub

End Class
