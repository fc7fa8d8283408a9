' Lets the user pick and order the columns of the customer list, then stores that choice as the
' LIST_ITEM value of M_SYSTEM. On load, the full column set comes from ColumnInfo and the stored
' selection is parsed into lbSelectedItem. lbAllItem is then filled with the columns not yet
' selected. Each add, remove or reset edits lbSelectedItem first and then calls setAllItems to
' rebuild lbAllItem, so the two lists stay complementary by display name. On OK, columns that were
' already stored keep their saved widths and new ones get -1; the dialog closes with OK only after
' the database write succeeds.
Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports Dsr.DB

Public Class DialogSelectColumns

#Region "Form内で利用する変数"
    '項目一覧（全項目）
    Private columnInfos As Dictionary(Of String, ColumnInfo)
    '表示される項目
    Private savedColumnInfos As List(Of ColumnInfo)
#End Region

#Region "フォームKeyEvent"
    Private Sub DialogSelectColumns_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Order matters: getListItems matches stored names against columnInfos, and setAllItems
        ' subtracts whatever getListItems put into lbSelectedItem.
        columnInfos = ColumnInfo.GetCustomerColumnsItemKey
        savedColumnInfos = New List(Of ColumnInfo)

        '表示されている項目を取得
        getListItems()
        '表示される項目以外を取得
        setAllItems()
    End Sub
#End Region

#Region "なにか処理があるイベント"
    Private Sub setAllItems()
        ' The highlighted index is remembered before the rebuild and restored afterwards if it is
        ' still in range, so the highlight stays on whichever row now sits at that position.
        Dim idx As Integer = lbAllItem.SelectedIndex
        lbAllItem.Items.Clear()

        For Each colInfo As ColumnInfo In columnInfos.Values
            lbAllItem.Items.Add(colInfo)
        Next

        Dim tmpInfo As ColumnInfo
        Dim tmpItem As ColumnInfo
        Dim i As Integer
        ' Each selected column removes at most one entry from the rebuilt list, matched by
        ' DisplayName rather than PropertyName.
        For Each tmpInfo In lbSelectedItem.Items
            For i = 0 To lbAllItem.Items.Count - 1
                tmpItem = CType(lbAllItem.Items(i), ColumnInfo)
                If tmpItem.DisplayName = tmpInfo.DisplayName Then
                    lbAllItem.Items.RemoveAt(i)
                    Exit For
                End If
            Next
        Next

        If idx >= 0 And idx < lbAllItem.Items.Count Then
            lbAllItem.SelectedIndex = idx
        End If
    End Sub

    ''' <summary>
    ''' Only OK does any work here; Cancel and any other sender take no action in this handler.
    ''' </summary>
    Private Sub _btnFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnCancel.Click
        Select Case True
            Case sender Is btnOK
                save()
            Case sender Is btnCancel
            Case Else
        End Select
    End Sub

    Private Sub _btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim idx As Integer = lbSelectedItem.SelectedIndex
        Dim toIndex As Integer = idx - 1
        ' With the first row selected, toIndex is -1; with no selection it is -2. Both cases stop
        ' here.
        If toIndex < 0 Then
            Exit Sub
        End If

        ' The move is remove-then-insert: an item at index 2 is removed and reinserted at 1. The
        ' selection follows it, so repeated clicks keep moving the same column.
        Dim item As ColumnInfo = CType(lbSelectedItem.Items(idx), ColumnInfo)
        lbSelectedItem.Items.RemoveAt(idx)
        lbSelectedItem.Items.Insert(toIndex, item)
        lbSelectedItem.SelectedIndex = toIndex
    End Sub

    Private Sub _btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim idx As Integer = lbSelectedItem.SelectedIndex
        Dim ToIdx As Integer = idx + 1
        ' Stops at the last row: with 4 items and idx 3, ToIdx 4 is not below Count.
        If lbSelectedItem.Items.Count <= ToIdx Then
            Exit Sub
        End If

        Dim item As ColumnInfo = CType(lbSelectedItem.Items(idx), ColumnInfo)
        lbSelectedItem.Items.RemoveAt(idx)
        lbSelectedItem.Items.Insert(ToIdx, item)
        lbSelectedItem.SelectedIndex = ToIdx
    End Sub

    Private Sub _btnPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlus.Click
        Dim idx As Integer = lbAllItem.SelectedIndex
        If (idx < 0) Then
            Exit Sub
        End If

        ' The same ColumnInfo instance from columnInfos is added. saveListItem still writes -1 as
        ' its width unless it appears in savedColumnInfos.
        Dim colInfo As ColumnInfo = CType(lbAllItem.SelectedItem, ColumnInfo)
        lbSelectedItem.Items.Add(colInfo)

        setAllItems()
    End Sub

    Private Sub _btnMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinus.Click
        Dim idx As Integer = lbSelectedItem.SelectedIndex
        If idx < 0 Then
            Exit Sub
        End If

        lbSelectedItem.Items.RemoveAt(idx)

        ' Keeps a row selected near the removed one. With 5 items, removing idx 1 leaves 4 and
        ' reselects 1, the next item; removing idx 4 leaves 4 and selects 3, the new last row.
        If lbSelectedItem.Items.Count > 0 Then
            If idx < (lbSelectedItem.Items.Count - 1) Then
                lbSelectedItem.SelectedIndex = idx
            Else
                lbSelectedItem.SelectedIndex = lbSelectedItem.Items.Count - 1
            End If
        End If

        setAllItems()
    End Sub

    Private Sub _btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        lbSelectedItem.Items.Clear()

        ' The default columns by PropertyName, in display order; any name not found in columnInfos
        ' is skipped.
        Dim listItemList As New List(Of String)
        listItemList.Add("CustomerCode")
        listItemList.Add("CustomerName")
        listItemList.Add("CustomerKana")
        listItemList.Add("WorkPlaceName")
        listItemList.Add("TelAll")
        listItemList.Add("Mail")
        listItemList.Add("Gender")
        listItemList.Add("BirthDate")
        listItemList.Add("GroupName")

        Dim colInfo As ColumnInfo
        For Each listItem As String In listItemList
            For Each item As ColumnInfo In columnInfos.Values
                If listItem = item.PropertyName Then
                    ' Reset builds fresh entries with width -1. Even so, saveListItem still writes
                    ' the stored width for any of these columns that was in savedColumnInfos.
                    colInfo = New ColumnInfo(item.PropertyName, item.DisplayName, -1, item.Alignment)
                    lbSelectedItem.Items.Add(colInfo)
                End If
            Next
        Next

        setAllItems()
    End Sub

    Private Sub lbSelectedItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSelectedItem.SelectedIndexChanged
        ' Up is enabled only when the selection is not the first row, Down only when it is not the
        ' last, and Minus whenever any row is selected.
        Dim idx As Integer = lbSelectedItem.SelectedIndex

        If idx < 0 Then
            btnUp.Enabled = False
            btnDown.Enabled = False
            btnMinus.Enabled = False
        Else
            btnMinus.Enabled = True
            '最初かどうか
            If (idx - 1) >= 0 Then
                btnUp.Enabled = True
            Else
                btnUp.Enabled = False
            End If

            '最後かどうか
            If lbSelectedItem.Items.Count > (idx + 1) Then
                btnDown.Enabled = True
            Else
                btnDown.Enabled = False
            End If
        End If
    End Sub

    Private Sub lbAllItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbAllItem.SelectedIndexChanged
        btnPlus.Enabled = 0 <= lbAllItem.SelectedIndex
    End Sub

    ''' <summary>
    ''' Shared owner-draw handler for both lists. It draws DisplayName 5 pixels in and centred
    ''' vertically; for example, a row 20 high with text 14 high starts the text 3 pixels down. The
    ''' handler is skipped for index -1, which the control passes when there is no item to draw.
    ''' </summary>
    Private Sub lbAllItem_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lbAllItem.DrawItem, lbSelectedItem.DrawItem
        If e.Index < 0 Then
            Exit Sub
        End If

        Dim lb As ListBox = CType(sender, ListBox)

        e.DrawBackground()

        Dim item As ColumnInfo = CType(lb.Items(e.Index), ColumnInfo)
        Dim sz As Size = TextRenderer.MeasureText(e.Graphics, item.DisplayName, e.Font)
        Dim x As Integer = e.Bounds.X + 5
        Dim y As Integer = CInt(e.Bounds.Y + (e.Bounds.Height - sz.Height) / 2)

        Using br As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(item.DisplayName, e.Font, br, New Rectangle(x, y, e.Bounds.Width, e.Bounds.Height))
        End Using
        e.DrawFocusRectangle()
    End Sub

#End Region

#Region "UI以外で利用する処理"
    ''' <summary>
    ''' M_SystemのLIST_ITEMから表示されている項目を取得します
    ''' </summary>
    Private Sub getListItems()
        ' Each stored entry is read as "PropertyName,width", for example "CustomerName,120" gives
        ' that column a width of 120. Entries that do not split into exactly two parts are
        ' skipped.
        Dim listItems() As String = ColumnInfo.GetCustomerListColumns
        Dim items() As String
        Dim colInfo As ColumnInfo
        For Each listItem As String In listItems
            '長すぎれば，と思ったが，幅調整は行わないことにした
            items = listItem.Split(CChar(","))
            If items.Length <> 2 Then
                Continue For
            End If
            For Each item As ColumnInfo In columnInfos.Values
                If items(0) <> item.PropertyName Then
                    Continue For
                End If
                colInfo = New ColumnInfo(item.PropertyName, item.DisplayName, CInt(items(1)), item.Alignment)
                savedColumnInfos.Add(colInfo)
            Next
        Next

        ' The list shows the stored order, and savedColumnInfos later supplies the widths at save
        ' time.
        lbSelectedItem.Items.AddRange(savedColumnInfos.ToArray)
    End Sub
#End Region

#Region "保存処理"
    Private Sub save()
        Dim msg As String = ""
        Dim cnt0 As Integer = lbSelectedItem.Items.Count
        ' An empty selection is refused with a message, and the dialog stays open.
        If cnt0 <= 0 Then
            msg = "項目が選択されていません。"
            MsgBox(msg, MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        ' If saving is refused, the dialog stays open and no sound plays.
        If Not saveListItem() Then
            Exit Sub
        End If
        System.Media.SystemSounds.Asterisk.Play()
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Function saveListItem() As Boolean
        If Not DataBase.CheckWritePermission(True) Then
            Return False
        End If

        Dim listItems As New List(Of String)
        Dim isExist As Boolean
        ' Builds one entry per selected column in list order. For example, if "Mail,80" was stored
        ' and Gender was added, the result is "Mail,80" followed by "Gender,-1".
        For Each addColInfo As ColumnInfo In lbSelectedItem.Items
            isExist = False
            For Each colInfo As ColumnInfo In savedColumnInfos
                If colInfo.PropertyName = addColInfo.PropertyName Then
                    listItems.Add(colInfo.PropertyName & "," & colInfo.Width.ToString())
                    isExist = True
                    Exit For
                End If
            Next

            If isExist Then
                Continue For
            End If

            listItems.Add(addColInfo.PropertyName & ",-1")
        Next

        Dim values As New Dictionary(Of String, Object)
        ' All entries become one LF-separated string in the single LIST_ITEM value, the same
        ' format getListItems reads back.
        values.Item("LIST_ITEM") = String.Join(vbLf, listItems.ToArray)

        ' The update runs in a transaction opened by MDBAssist and is committed before the
        ' function returns True.
        Using mdb As New MDBAssist(MDBAssist.OpenMode.Transaction)
            mdb.UpdateData("M_SYSTEM", values, "", True, False)
            mdb.Commit()
        End Using
        Return True
    End Function
#End Region

End Class
