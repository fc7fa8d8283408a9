' Keeps the M_HOLIDAY table of public holidays and shows it in a grid. Holidays come from a server
' download, from manual entry, or are removed by deletion. Each write sets IsChanged, which the
' exit button turns into DialogResult.OK, and then reloads the grid through getHolidayList. Saved
' rows are marked HOLIDAY_TYPE 1 and downloaded rows 0, so a later download never overwrites a
' holiday entered on screen.
Option Explicit On

Imports System.Media
Imports Dsr.DB
Imports TelreLin.Utility

Public Class FormMasterHoliday

#Region "メンバー"

    Private Const WINDOW_TEXT As String = "公休日設定"

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        MyBase.New()
        Me.InitializeComponent()

        Me.EscapeButton = Me.tsbExit

    End Sub

#End Region

#Region "イベントフック"

    ''' <summary>
    ''' ロード
    ''' </summary>
    Private Sub FormMasterHoliday_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles MyBase.Load

        getHolidayList()

    End Sub

#End Region

    ''' <summary>
    ''' 公休日取得
    ''' </summary>
    Private Sub getHolidayList()

        ' Clearing first matters because every save, delete and download calls this again; without
        ' it rows would be duplicated.
        Me.dgv.Rows.Clear()
        Me.dgv.ClearSelection()

        Dim SQL As String = _
            "SELECT * FROM M_HOLIDAY ORDER BY HOLIDAY_DATE ASC"

        Using db As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader(SQL)
            Do While db.Read()

                ' HOLIDAY_DATE holds a yyyyMMdd string, as built in btnSave_Click. Column 0 keeps
                ' this raw key because deleteHoliday reads it back as the delete key.
                Dim lngHolidayDate As String = db("HOLIDAY_DATE", 0)
                Dim strHolidayName As String = db("HOLIDAY_NAME", "")
                Dim dttHolidayDate As String = Format.ToShortDateString(lngHolidayDate)

                ' Stored values that do not convert to a date are left out of the grid. The row
                ' count label then counts only rows that are shown.
                If IsDate(dttHolidayDate) Then
                    Me.dgv.Rows.Add( _
                        lngHolidayDate, _
                        CDate(dttHolidayDate).ToString("yyyy年MM月dd日"), _
                        strHolidayName _
                        )

                End If

            Loop
        End Using

        Format.SetLabelCount(Me.lblCount, Me.dgv.Rows.Count)

        ' Rows are sorted by date ascending, so this scrolls to the latest holiday. The selection
        ' is then cleared so that SelectionChanged leaves the input fields blank.
        If 0 < Me.dgv.Rows.Count Then Me.dgv.FirstDisplayedScrollingRowIndex = Me.dgv.Rows.Count - 1
        Me.dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' ツールストリップ
    ''' </summary>
    Private Sub tsbFunction_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles tsbExit.Click, tsbDelete.Click, tsbDownload.Click

        ' Each Case compares the sender by identity, so one handler serves all three toolbar
        ' buttons.
        Select Case True

            Case sender Is Me.tsbDownload
                downloadHoliday()

            Case sender Is Me.tsbDelete
                deleteHoliday()

            Case sender Is Me.tsbExit
                ' IsChanged is set by any save, delete or download, and the caller can use OK to
                ' decide whether to reload.
                If IsChanged Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK

                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If

                Me.Close()
                Exit Sub

        End Select

    End Sub

    Private Sub downloadHoliday()

        ' Permission is checked before the prompt, so a user who cannot write is never asked to
        ' confirm.
        If Not DataBase.CheckWritePermission(True) Then
            Exit Sub
        End If

        Dim holidayText As String = ""

        Dim values As New Dictionary(Of String, String)
        Dim M As String

        M = "公休日のデータをサーバーからダウンロードします。" & vbLf & _
                "　・ダウンロードを行うためにはインターネットに" & vbLf & _
                "　　接続している必要があります。" & vbLf & _
                "　・ダウンロードには時間がかかる場合があります。" & vbLf & _
                "　・画面上で編集されたデータは変更されません。" & vbLf & vbLf & _
                "続行してよろしいですか？"

        If MsgBox(M, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, WINDOW_TEXT) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' If the request throws, holidayText stays empty. The empty check below then also shows
        ' the "no data" message after the failure message.
        Try

            Me.Text = WINDOW_TEXT & " ダウンロード中です..."

            values("P_CODE") = MySetting.ProductCode

            holidayText = Communications.SubmitPostData( _
                "http://www.vendor-updates.example/PRODUCTS/CustomerManager/upd/holiday_list.php", _
                values, _
                "" _
                )

        Catch ex As Exception

            M = "公休日データをダウンロードできませんでした。" & vbLf & _
                "時間を置いて再試行してください。"
            MsgBox(M, MsgBoxStyle.Information, WINDOW_TEXT)

        Finally
            Me.Text = WINDOW_TEXT

        End Try

        If holidayText = "" Then
            M = "更新可能なデータがありませんでした。"
            MsgBox(M, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim newHolidays As New List(Of Dictionary(Of String, Object))

        Dim words() As String
        ' Each line is expected as "yyyyMMdd,name". It is split on LF and CR is stripped, so both
        ' CRLF and LF responses parse. "20240101,name" is accepted, while "2024/1/1,name" fails
        ' the numeric test and is skipped. Extra fields are ignored.
        For Each line As String In holidayText.Split(New Char() {Chr(10)})

            line = line.Replace(Chr(13), "")

            If Not line.Contains(",") Then
                Continue For
            End If

            words = line.Split(","c)

            If words.Length >= 2 Then
                If IsNumeric(words(0)) Then
                    ' Only the length and numeric form are checked here. An 8-digit value that is
                    ' not a real date is still written, and later hidden by getHolidayList.
                    If words(0).Length = 8 Then

                        Dim d As New Dictionary(Of String, Object)

                        d("HOLIDAY_DATE") = words(0)
                        d("HOLIDAY_NAME") = words(1)
                        ' Type 0 marks rows that came from the download; manual saves use 1.
                        d("HOLIDAY_TYPE") = 0
                        d("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")

                        newHolidays.Add(d)

                    End If
                End If
            End If

        Next

        Dim CHECK_SQL As String = "SELECT * FROM M_HOLIDAY WHERE HOLIDAY_DATE = @wh_HOLIDAY_DATE"
        Dim values2 As New Dictionary(Of String, Object)
        ' All upserts share one transaction, and Commit is called only when at least one line
        ' parsed.
        Using db As New MDBAssist(MDBAssist.OpenMode.Transaction)

            For Each dict As Dictionary(Of String, Object) In newHolidays
                values2.Clear()
                values2("@wh_HOLIDAY_DATE") = dict("HOLIDAY_DATE")

                db.ExecuteReader(CHECK_SQL, values2)
                If db.Read Then

                    ' Rows entered on screen (type 1) are skipped, which keeps the promise in the
                    ' prompt that data edited on screen is not changed.
                    If db("HOLIDAY_TYPE", 0) = 1 Then

                        Continue For

                    Else

                        ' values2 is reused as the WHERE dictionary, keyed by column name rather
                        ' than by parameter name.
                        With values2
                            .Clear()
                            .Item("HOLIDAY_DATE") = dict("HOLIDAY_DATE")
                        End With

                        db.UpdateData("M_HOLIDAY", dict, values2, True, False)

                    End If

                Else
                    ' The creation stamp is set only for new rows and equals the update stamp.
                    dict("LST_ADD_DATE") = dict("LST_UPD_DATE")
                    db.InsertData("M_HOLIDAY", dict, True, False)

                End If
            Next

            If 0 < newHolidays.Count Then db.Commit()
        End Using
        ' This is set even when nothing parsed, so exiting after any finished download returns OK.
        IsChanged = True

        M = "公休日のダウンロードが完了しました。"
        MsgBox(M, MsgBoxStyle.Information, Me.Text)

        Me.getHolidayList()

    End Sub

    Private Sub deleteHoliday()

        If Not DataBase.CheckWritePermission(True) Then
            Exit Sub
        End If

        If Not (0 < Me.dgv.SelectedRows.Count) Then
            MsgBox("公休日データが選択されていません。", MsgBoxStyle.Information, WINDOW_TEXT)
            Exit Sub
        End If

        ' The count is formatted with thousands separators and reused in the title-bar message
        ' after deletion.
        Dim strCount As String = Me.dgv.SelectedRows.Count.ToString("#,0")

        If MsgBox( _
            "現在選択されている" & strCount & "件のデータを削除しますか？", _
            MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
            WINDOW_TEXT _
            ) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Dim where As New Dictionary(Of String, Object)
        Dim sRow As DataGridViewRow
        Dim strSerNum As String

        Using db As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ' Each selected row is deleted by its raw yyyyMMdd key from column 0. The single where
            ' entry is overwritten on each pass.
            For Each sRow In Me.dgv.SelectedRows

                strSerNum = sRow.Cells.Item(0).Value

                where("HOLIDAY_DATE") = strSerNum
                db.DeleteData("M_HOLIDAY", where, True, False)

            Next
            db.Commit()
        End Using
        IsChanged = True

        ' The result goes to the title bar instead of a message box; getHolidayList does not reset
        ' the title.
        Me.Text = WINDOW_TEXT & strCount & "件のデータを削除しました。"

        Me.getHolidayList()

    End Sub

    ''' <summary>
    ''' 保存
    ''' </summary>
    Private Sub btnSave_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles btnSave.Click

        If Not DataBase.CheckWritePermission(True) Then
            Exit Sub
        End If

        If Not Me.dttHolidayDate.IsDate Then
            MsgBox("設定日が正しく入力されていません。", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim CHECK_SQL As String = "SELECT * FROM M_HOLIDAY WHERE HOLIDAY_DATE = @wh_HOLIDAY_DATE"
        Dim values As New Dictionary(Of String, Object)
        Dim values2 As New Dictionary(Of String, Object)
        ' The entered date is normalised to the same key form the download uses; for example
        ' 2024/05/03 becomes "20240503".
        Dim lngHolidayDate As String = CDate(Me.dttHolidayDate.Text).ToString("yyyyMMdd")

        values2("@wh_HOLIDAY_DATE") = lngHolidayDate
        values("HOLIDAY_DATE") = lngHolidayDate
        values("HOLIDAY_NAME") = Me.txtHolidayName.Text.Trim
        ' Type 1 protects this row from being overwritten by later downloads.
        values("HOLIDAY_TYPE") = 1
        values("LST_UPD_DATE") = Now.ToString("yyyy/MM/dd HH:mm:ss")

        ' A single insert or update runs here in ReadWrite mode, so no Commit call is made.
        Using db As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            db.ExecuteReader(CHECK_SQL, values2)
            If db.Read Then

                values2.Clear()
                values2.Item("HOLIDAY_DATE") = lngHolidayDate
                ' An existing row for the date is overwritten, whether it was downloaded or saved
                ' before, and becomes type 1.
                db.UpdateData("M_HOLIDAY", values, values2, False, False)

            Else
                values("LST_ADD_DATE") = values("LST_UPD_DATE")
                db.InsertData("M_HOLIDAY", values, False, False)

            End If
        End Using

        IsChanged = True

        SystemSounds.Asterisk.Play()

        Me.Text = WINDOW_TEXT & Me.dttHolidayDate.Text & " のデータを保存しました。"

        Me.getHolidayList()


    End Sub

    ''' <summary>
    ''' クリア
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Clearing the selection also fires SelectionChanged, which blanks the fields; the
        ' explicit resets below also cover the case where nothing was selected.
        Me.dgv.ClearSelection()

        Me.dttHolidayDate.Text = ""
        Me.txtHolidayName.Text = ""

    End Sub

    ''' <summary>
    ''' 選択中のレコードが変わった時のイベント
    ''' </summary>
    Private Sub dgv_SelectionChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles dgv.SelectionChanged

        If Me.dgv.SelectedRows.Count <= 0 Then
            Me.dttHolidayDate.Text = ""
            Me.txtHolidayName.Text = ""
            Exit Sub

        Else
            ' Only the first selected row fills the inputs. The date comes from the formatted
            ' display column, so saving after a selection parses that text again with CDate.
            Me.dttHolidayDate.Text = CStr(Me.dgv.SelectedRows(0).Cells(1).Value)
            Me.txtHolidayName.Text = CStr(Me.dgv.SelectedRows(0).Cells(2).Value)
        End If

    End Sub
End Class
