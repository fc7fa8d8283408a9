' Maintains the dated consumption-tax table M_TAX through a grid. Loading fills the grid and marks
' each row unchanged. The edit handlers normalise typed dates and rates and flag changed rows in
' Row.Tag. The delete handler records the earliest removed start date in EditMinDate. saveTax
' combines the flags and EditMinDate into the earliest affected date and warns if existing quotes,
' orders, sales or invoices fall on or after it. It then rewrites all of M_TAX in one transaction
' and copies the rate in force today into M_COMPANY.
Imports Dsr.DB

Public Class FormMasterTax

    ''' <summary>
    ''' Earliest start date of the rows removed with the delete button, as yyyy/MM/dd, or "" if none
    ''' were removed; saveTax folds it into its warning date.
    ''' </summary>
    Private EditMinDate As String = ""

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        EscapeButton = tsbExit
    End Sub

    ''' <summary>
    ''' The combo column is bound before getTaxList adds rows, so each row's integer TAX_ROUND
    ''' already has a matching item.
    ''' </summary>
    Private Sub FormMasterTax_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitTaxRoundToDgvComboBox()
        txtTaxRate.Text = SalesConfig.Tax
        Dim taxRound As String = ""
        ' Any other round type leaves the caption box blank.
        Select Case SalesConfig.TaxRound
            Case SalesConfig.RoundType.Floor
                taxRound = "切り捨て"
            Case SalesConfig.RoundType.Ceiling
                taxRound = "切り上げ"
            Case SalesConfig.RoundType.Round
                taxRound = "四捨五入"
        End Select
        txtTaxRound.Text = taxRound

        ' 消費税一覧を取得する
        getTaxList()
        ' Mono starts editing the current cell (EditOnEnter) before the rows are there, and its empty
        ' editor would be written back into the first row's start date.
        dgv.CancelEdit()
        ' Loading the rows does not count as a user change.
        IsChanged = False
    End Sub

    Private Sub InitTaxRoundToDgvComboBox()
        ' ValueMember and DisplayMember are set before DataSource so the binding reads Id and
        ' Name. The cell value is therefore the integer id, which is why getTaxList stores
        ' CInt(TAX_ROUND).
        Dim tr As DataGridViewComboBoxColumn = colTaxRound
        tr.DataSource = Nothing
        tr.Items.Clear()

        Dim list As New List(Of ComboItem)()
        list.Add(New ComboItem(CInt(SalesConfig.RoundType.Floor), "切り捨て"))
        list.Add(New ComboItem(CInt(SalesConfig.RoundType.Ceiling), "切り上げ"))
        list.Add(New ComboItem(CInt(SalesConfig.RoundType.Round), "四捨五入"))

        tr.ValueMember = "Id"
        tr.DisplayMember = "Name"
        tr.DataSource = list.ToArray()
        ' Mono's own combo cell would show and store the caption instead of the id.
        DataGridViewComboItemCell.Use(tr)
    End Sub

    ''' <summary>
    ''' 現在一覧を再取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getTaxList()

        ' The grid is cleared first so a reload does not duplicate rows; cntRows then equals the
        ' index of each row just appended.
        dgv.Rows.Clear()

        Dim sql As String = _
         vbLf & " SELECT" & vbLf & _
         "   *" & vbLf & _
         " FROM" & vbLf & _
         "   M_TAX" & vbLf & _
         " ORDER BY" & vbLf & _
         "   TAX_DATE ASC" & vbLf & _
         " " & vbLf & _
         " "

        Dim param() As Object = Nothing

        Dim taxDate As String = ""

        Dim cntRows As Integer = 0

        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader(sql)
            While db.Read
                ' ReDim without Preserve gives each row a new six-element array, filled by
                ' position into the grid's columns.
                ReDim param(5)

                param(0) = db.Item("TAX_ID", -1)

                taxDate = db.Item("TAX_DATE", "")
                ' Element 1 keeps the stored date as yyyy/MM/dd and element 2 the display form. An
                ' unparseable or missing date leaves element 1 empty and shows a dashed
                ' placeholder.
                If IsDate(taxDate) Then
                    param(1) = CDate(taxDate).ToString("yyyy/MM/dd")
                    param(2) = CDate(taxDate).ToString("yyyy年MM月dd日")
                Else
                    param(1) = ""
                    param(2) = "----年--月--日"
                End If
                param(3) = db.Item("TAX_VALUE").ToString & "％"
                param(4) = CInt(db.Item("TAX_ROUND", 1))
                ' Only rows starting today or later get the delete caption; older rows become
                ' read-only below, so past rates cannot be edited or removed.
                If IsDate(taxDate) Then
                    If CDate(taxDate) >= Now.Date Then
                        param(5) = "削除"
                    Else
                        param(5) = ""
                    End If
                Else
                    param(5) = ""
                End If

                'データの追加
                dgv.Rows.Add(param)
                ' False marks the row as loaded and unchanged; saveTax only takes dates from rows
                ' whose Tag is True.
                dgv.Rows(cntRows).Tag = False

                If param(5) = "削除" Then
                    dgv.Rows(cntRows).ReadOnly = False
                Else
                    dgv.Rows(cntRows).ReadOnly = True
                End If
                cntRows = cntRows + 1
            End While
        End Using

    End Sub

    ''' <summary>
    ''' ツールバーのボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsbFunction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExit.Click, tsbSave.Click
        Dim IT_OK As Boolean = True

        ' IT_OK is always True, so each branch runs when its reference comparison is True.
        If IT_OK = (sender Is tsbSave) Then
            Call saveTax()
        ElseIf IT_OK = (sender Is tsbExit) Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' 消費税登録
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub saveTax()
        If Me.dgv.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Moving the current cell and calling EndEdit commits any open edit, so the loops below
        ' read the typed value.
        dgv.CurrentCell = dgv(colStartDate.Index, 0)
        dgv.EndEdit()

        ''データベースの書き込みが可能かチェックする
        If (Not DataBase.CheckWritePermission(True)) Then Exit Sub

        ''入力チェック
        dgv.AllowUserToAddRows = False
        If (Not checkInputData()) Then
            dgv.AllowUserToAddRows = True
            Exit Sub
        End If

        Dim minDate As String = ""

        ' For every changed row, both the original date and the new start date are candidates, so
        ' moving a rate from the 10th to the 5th warns from the 5th.
        For Each rw As DataGridViewRow In dgv.Rows
            If rw.Tag = True Then 'データが変更されているレコードのみ対象
                If (Not ComExtend.IsNullOrEmptyOrDBNull(rw.Cells(colTaxDate.Index).Value)) Then
                    Dim taxDate As String = CDate(rw.Cells(colTaxDate.Index).Value).ToString("yyyy/MM/dd")
                    If minDate = "" Then
                        minDate = taxDate
                    Else
                        If CDate(minDate) > CDate(taxDate) Then
                            minDate = taxDate
                        End If
                    End If
                End If

                If (Not ComExtend.IsNullOrEmptyOrDBNull(rw.Cells(colStartDate.Index).Value)) Then
                    Dim startDate As String = CDate(rw.Cells(colStartDate.Index).Value).ToString("yyyy/MM/dd")
                    If minDate = "" Then
                        minDate = startDate
                    Else
                        If CDate(minDate) > CDate(startDate) Then
                            minDate = startDate
                        End If
                    End If
                End If
            End If
        Next

        ' A deletion that is earlier than any edited date lowers minDate. Deletions alone are
        ' enough to set it.
        If minDate <> "" AndAlso EditMinDate <> "" Then
            If CDate(minDate) > CDate(EditMinDate) Then
                minDate = EditMinDate
            End If
        ElseIf EditMinDate <> "" Then
            minDate = EditMinDate
        End If


        If minDate <> "" Then
            Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                Dim flg As Integer = 0
                ' Each query uses an inclusive lower bound at midnight of minDate. Any match in
                ' the four tables sets flg, and the user must answer Yes to continue.
                If db.Exists("T_MITSUMORI", "MITSUMORI_DATE>=#" & CDate(minDate).ToString("yyyy/MM/dd 00:00:00") & "#") Then
                    flg = 1
                End If
                If db.Exists("T_ORDER", "ORDER_DATE>=#" & CDate(minDate).ToString("yyyy/MM/dd 00:00:00") & "#") Then
                    flg = 1
                End If
                If db.Exists("T_SALES", "SALES_DATE>=#" & CDate(minDate).ToString("yyyy/MM/dd 00:00:00") & "#") Then
                    flg = 1
                End If
                If db.Exists("T_SEIKYU", "SEIKYU_DATE>=#" & CDate(minDate).ToString("yyyy/MM/dd 00:00:00") & "#") Then
                    flg = 1
                End If

                If flg <> 0 Then
                    Dim msg As String = "変更された消費税の適用開始日以降のデータが存在します。" & vbCrLf & vbCrLf & "保存処理を続行しますか？" & vbCrLf & vbCrLf & "※" & minDate & " 以降のデータは、消費税額を確認してください。"
                    If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then
                        dgv.AllowUserToAddRows = True
                        Exit Sub
                    End If
                End If
            End Using
        End If

        Dim prm As New Dictionary(Of String, Object)
        Dim pWhere As New Dictionary(Of String, Object)
        ' The delete, the re-inserts and the company update share one transaction and are kept
        ' only by the Commit below.
        Using db As New MDBAssist(MDBAssist.OpenMode.Transaction)
            '' 全削除
            db.DeleteData("M_TAX", pWhere, True, False) '物理削除

            prm.Clear()
            ' IDs are renumbered from 1 in grid order, not by date, and rows with an empty start
            ' date are skipped.
            Dim cntRows As Integer = 1
            For Each dr As DataGridViewRow In dgv.Rows
                If Not ComExtend.IsNullOrEmptyOrDBNull(dr.Cells(colStartDate.Index).Value) Then
                    prm("TAX_ID") = cntRows
                    prm("TAX_DATE") = CDate(dr.Cells(colStartDate.Index).Value).ToString("yyyy/MM/dd HH:mm:ss")
                    ' Both the half-width and the full-width percent sign are stripped so only the
                    ' number is stored.
                    prm("TAX_VALUE") = CStr(dr.Cells(colTaxRate.Index).Value).Replace("%", "").Replace("％", "")
                    prm("TAX_ROUND") = dr.Cells(colTaxRound.Index).Value
                    db.InsertData("M_TAX", prm, True, False)
                    cntRows += 1
                End If
            Next

            ' Fallback values, kept if no M_TAX row has started by today.
            Dim nowtax As Decimal = 5
            Dim taxDigit As Integer = 0
            Dim nowtaxRound As Integer = 1

            ' Newest row whose start date is on or before the end of today, read through the same
            ' transaction that just wrote the rows; this is the rate currently in force.
            Dim sql As String = _
            vbLf & " SELECT TOP 1" & vbLf & _
            "   *" & vbLf & _
            " FROM" & vbLf & _
            "   M_TAX" & vbLf & _
            " WHERE" & vbLf & _
            "   TAX_DATE <= #" & Now.ToString("yyyy/MM/dd 23:59:59") & "#" & vbLf & _
            " ORDER BY" & vbLf & _
            "   TAX_DATE DESC" & vbLf & _
            " " & vbLf & _
            " "
            db.ExecuteReader(sql)
            If db.Read Then
                nowtax = db.Item("TAX_VALUE", 5)
                nowtaxRound = db.Item("TAX_ROUND", 1)
            End If

            prm.Clear()
            prm("TAX") = nowtax
            prm("TAX_DIGIT") = taxDigit
            prm("TAX_ROUND") = nowtaxRound
            ' The empty pWhere puts no condition on the company update.
            db.UpdateData("M_COMPANY", prm, pWhere, True, False)

            db.Commit()
        End Using

        ' Reloading SalesConfig makes the new current rate and rounding visible to the rest of the
        ' program.
        SalesConfig.Load()

        IsChanged = False

        System.Media.SystemSounds.Asterisk.Play()

        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks rows top to bottom and stops at the first problem, showing a message and moving the
    ''' current cell to the bad value. Rows with all three values empty are skipped.
    ''' </summary>
    Private Function checkInputData() As Boolean
        Dim msg As String = ""
        For Each dr As DataGridViewRow In dgv.Rows
            Dim startDate As Object = dr.Cells(colStartDate.Index).Value
            Dim taxRate As Object = dr.Cells(colTaxRate.Index).Value
            Dim taxRound As Object = dr.Cells(colTaxRound.Index).Value

            '未入力チェック
            If ComExtend.IsNullOrEmptyOrDBNull(startDate) AndAlso _
             (Not ComExtend.IsNullOrEmptyOrDBNull(taxRate) OrElse Not ComExtend.IsNullOrEmptyOrDBNull(taxRound)) Then
                msg = "適用開始日が設定されていません。"
                MsgBox(msg, MsgBoxStyle.Information, Text)
                dgv.CurrentCell = dr.Cells(colStartDate.Index)
                Return False
            ElseIf Not ComExtend.IsNullOrEmptyOrDBNull(startDate) Then
                If Not IsDate(startDate) Then
                    msg = "適用開始日に不正な値が入力されています。"
                    MsgBox(msg, MsgBoxStyle.Information, Text)
                    dgv.CurrentCell = dr.Cells(colStartDate.Index)
                    Return False
                End If
            Else
                Continue For
            End If

            '未入力チェック
            If ComExtend.IsNullOrEmptyOrDBNull(taxRate) Then
                msg = "消費税率が設定されていません。"
                MsgBox(msg, MsgBoxStyle.Information, Text)
                dgv.CurrentCell = dr.Cells(colTaxRate.Index)
                Return False
            Else
                ' The rate must be numeric and greater than zero once percent signs are removed.
                taxRate = taxRate.Replace("%", "").Replace("％", "")
                If Not IsNumeric(taxRate) OrElse CDec(taxRate) <= 0 Then
                    msg = "消費税率に不正な値が入力されています。"
                    MsgBox(msg, MsgBoxStyle.Information, Text)
                    dgv.CurrentCell = dr.Cells(colTaxRate.Index)
                    Return False
                End If
            End If

            '未入力チェック
            If ComExtend.IsNullOrEmptyOrDBNull(taxRound) Then
                msg = "丸め設定が設定されていません。"
                MsgBox(msg, MsgBoxStyle.Information, Text)
                dgv.CurrentCell = dr.Cells(colTaxRound.Index)
                Return False
            End If

        Next
        Return True
    End Function

    Private Sub dgv_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEndEdit
        ' 行インデックスの範囲チェック
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' 列インデックスの範囲チェック
        If e.ColumnIndex < 0 Then
            Exit Sub
        End If
        ' Mono ends an edit of a read-only cell too (EditOnEnter), which nobody could have typed into.
        If dgv(e.ColumnIndex, e.RowIndex).ReadOnly Then Exit Sub
        ' Mono ends the edit of the new row before the typed value reaches the cell and adds the row
        ' after: the handler runs again once the row is there.
        If dgv.Rows(e.RowIndex).IsNewRow Then
            ' The lambda checks IsNewRow again, so the rerun only happens if the row was actually
            ' added.
            BeginInvoke(New Action(Sub() If Not dgv.Rows(e.RowIndex).IsNewRow Then dgv_CellEndEdit(sender, e)))
            Exit Sub
        End If

        Dim strDate As String
        Dim strMsg As String
        '-------------------------------------------------------
        ' 適用開始日を変更時
        '-------------------------------------------------------
        If e.ColumnIndex = colStartDate.Index Then

            ' Dates are accepted as any parseable text or as 8 or 6 digits, and are rewritten in
            ' the yyyy年MM月dd日 display form.
            strDate = CStr((dgv(e.ColumnIndex, e.RowIndex).Value))

            ' 適用開始日が空欄の場合対応
            If String.IsNullOrEmpty(strDate) = True Then strDate = ""

            '日付型にできる場合
            If IsDate(strDate) Then
                '日付フォーマットを統一
                dgv(e.ColumnIndex, e.RowIndex).Value = CDate(strDate).ToString("yyyy年MM月dd日")

            Else
                '日付として設定したが、日付型にできない場合
                Select Case strDate.Length
                    ' Inserting at 6 before 4 keeps the first index valid: "yyyyMMdd" becomes
                    ' "yyyyMM/dd" and then "yyyy/MM/dd".
                    Case 8
                        '例）20080101
                        strDate = strDate.Insert(6, "/").Insert(4, "/")
                    ' Six digits are read as yyMMdd in the 2000s: "20" is prefixed and the result
                    ' is split as above.
                    Case 6
                        '例）080101
                        strDate = "20" + strDate
                        strDate = strDate.Insert(6, "/").Insert(4, "/")
                    ' Other lengths clear the cell; strDate still fails IsDate, so the checks
                    ' below are skipped.
                    Case Else
                        dgv(e.ColumnIndex, e.RowIndex).Value = ""

                End Select
                '文字列の見直し後も日付型にできる場合、日付形式を統一
                If IsDate(strDate) Then
                    '日付フォーマットを統一
                    dgv(e.ColumnIndex, e.RowIndex).Value = CDate(strDate).ToString("yyyy年MM月dd日")
                End If

            End If

            '日付が入力されていた場合
            If IsDate(strDate) = True Then

                ' A past date is refused: the value captured in dgv.Tag on CellEnter is restored
                ' and the row is not flagged as changed.
                If CDate(strDate) < Date.Now.Date Then
                    '前日以前が入力された場合警告

                    strMsg = ""
                    strMsg = "適用開始日は、本日以降の日付しか設定できません。"

                    MsgBox(strMsg, MsgBoxStyle.Information, Me.Text)
                    '適用開始日を元に戻す

                    dgv(e.ColumnIndex, e.RowIndex).Value = dgv.Tag
                    dgv.CurrentCell = dgv(e.ColumnIndex, e.RowIndex)
                    Exit Sub

                End If
            End If


            '-------------------------------------------------------
            ' 消費税率を変更時
            '-------------------------------------------------------
        ElseIf e.ColumnIndex = colTaxRate.Index Then
            Dim strMoney As String = CStr(dgv(e.ColumnIndex, e.RowIndex).Value)

            ' 消費税率が空欄の場合対応
            If String.IsNullOrEmpty(strMoney) = True Then strMoney = ""

            strMoney = strMoney.Replace("%", "").Replace("％", "")

            If IsNumeric(strMoney) Then
                ' CInt rounds the rate to a whole number (banker's rounding, so "8.5" becomes 8),
                ' then adds the full-width percent sign: "8%" becomes "8％".
                dgv(e.ColumnIndex, e.RowIndex).Value = CInt(strMoney).ToString("N0") & "％"
            Else
                '数値として設定したが、数値にできない場合
                dgv(e.ColumnIndex, e.RowIndex).Value = ""
            End If
            '-------------------------------------------------------

        End If

        ' Flags the row so saveTax includes its dates when choosing the warning date.
        dgv.Rows(e.RowIndex).Tag = True

    End Sub

    ''' <summary>
    ''' 削除ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

        If e.RowIndex < 0 Then
            Exit Sub
        End If
        If dgv.Rows(e.RowIndex).IsNewRow Then
            Exit Sub
        End If

        ' Rows without the delete caption, which are the ones dated before today, ignore the
        ' click.
        If dgv.Rows(e.RowIndex).Cells(colDeleteButton.Index).Value = "" Then
            Exit Sub
        End If

        If e.ColumnIndex = colDeleteButton.Index Then
            ' The earliest deleted start date is kept. Removing the row is enough to drop it from
            ' the table, because saveTax rewrites M_TAX from the grid.
            If IsDate(dgv.Rows(e.RowIndex).Cells(colStartDate.Index).Value) Then
                Dim tmpDate As String = CDate(dgv.Rows(e.RowIndex).Cells(colStartDate.Index).Value).ToString("yyyy/MM/dd")

                If EditMinDate = "" Then
                    EditMinDate = tmpDate
                ElseIf CDate(EditMinDate) > CDate(tmpDate) Then
                    EditMinDate = tmpDate
                End If
            End If

            dgv.Rows.RemoveAt(e.RowIndex)
        End If

    End Sub

    Private Sub FormMasterTax_NeedToSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedToSave
        tsbSave.PerformClick()
    End Sub
    Private Sub _dgv_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellEnter
        ' Snapshot of the displayed value when a cell is entered; CellLeave compares against it
        ' and CellEndEdit restores it after a refused date.
        dgv.Tag = dgv(e.ColumnIndex, e.RowIndex).GetEditedFormattedValue(e.RowIndex, DataGridViewDataErrorContexts.Display)
    End Sub
    Private Sub _dgv_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellLeave

        ' This local variable hides the form's dgv inside this handler.
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim col As DataGridViewColumn = dgv.Columns(e.ColumnIndex)
        Dim row As DataGridViewRow = dgv.Rows(e.RowIndex)
        Dim cell As DataGridViewCell = dgv(e.ColumnIndex, e.RowIndex)

        'セルの値を取得
        Dim tmp As Object = cell.GetEditedFormattedValue(e.RowIndex, DataGridViewDataErrorContexts.Display)

        '以前取得した値と異なっていればRowオブジェクトのTagプロパティをTrueにする
        'どっちもNULLの場合は、以前と同じと判断する
        If dgv.Tag Is Nothing AndAlso tmp Is Nothing Then
            '以前と同じ
        Else
            ' A change to or from Nothing, or between unequal values, flags the row; the flag is
            ' never cleared here.
            If dgv.Tag Is Nothing OrElse tmp Is Nothing OrElse Not dgv.Tag.Equals(tmp) Then
                row.Tag = True
            End If
        End If

    End Sub

    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' 追加された行の日付列がNULLだった場合
        Dim d As Object = dgv.Rows(e.RowIndex).Cells(colTaxDate.Index).Value
        ' A typed row has no original date, so an empty string is stored; saveTax's empty check
        ' then skips that cell.
        If ComExtend.IsNullOrEmptyOrDBNull(d) Then
            dgv.Rows(e.RowIndex).Cells(colTaxDate.Index).Value = ""   'データ
        End If

    End Sub
End Class
