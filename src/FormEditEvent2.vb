''' <summary>
''' Shows one dated occurrence of an event, keyed by event id and start date, and lets the user mark
''' it done with a finish date, time and writer, or edit its memo. The constructor stores the key,
''' Load fills the person combo and then getData reads the row joined with its event and customer
''' into the controls. The status radio handler shows the finish panel and fills in defaults. Save
''' validates, updates T_EVENT_DATA in a transaction and closes with OK, while Exit closes with
''' Cancel.
''' </summary>
Public Class FormEditEvent2
    Inherits BaseForm

    Private thisEventId As Long = -1
    ''' <summary>
    ''' Together with thisEventId this is the key for both the read and the update, and both send it
    ''' as yyyy/MM/dd text.
    ''' </summary>
    Private thisSDate As Date = Utility.MySetting.MinDate '新規(-1)の場合に初期化
    Sub New(ByVal event_id As Long, ByVal sdate As Date)

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        thisEventId = event_id
        thisSDate = sdate
        Me.EscapeButton = tsbExit

    End Sub

    Private Sub FormEditEvent2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The combo is filled before getData so that setting SelectedValue from WRITER_ID can find
        ' a matching item.
        DataBase.Master.InitTantouComboBox(cmbTantou, "")
        getData()
    End Sub

    Private Sub FormEditEvent2_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown

    End Sub

    Private Sub getData()
        Dim sql As String = _
            "" & vbLf & _
            " SELECT" & vbLf & _
            "   TED.EVENT_ID" & vbLf & _
            "  ,TED.SDATE" & vbLf & _
            "  ,TED.IRREGULAR_MEMO" & vbLf & _
            "  ,TED.MEMO1" & vbLf & _
            "  ,TED.STATUS" & vbLf & _
            "  ,TED.FINISH_DATE" & vbLf & _
            "  ,TED.WRITER_ID" & vbLf & _
            "  ,TE.TITLE" & vbLf & _
            "  ,TE.DETAIL" & vbLf & _
            "  ,TE.TANTOU_ID" & vbLf & _
            "  ,MC.CUSTOMER_NAME" & vbLf & _
            " FROM" & vbLf & _
            "   ( T_EVENT_DATA TED" & vbLf & _
            "     LEFT OUTER JOIN" & vbLf & _
            "     T_EVENT TE" & vbLf & _
            "     ON TED.EVENT_ID = TE.EVENT_ID" & vbLf & _
            "   ) LEFT OUTER JOIN" & vbLf & _
            "   M_CUSTOMER MC" & vbLf & _
            "   ON TE.CUSTOMER_ID = MC.CUSTOMER_ID" & vbLf & _
            " WHERE" & vbLf & _
            "   TED.EVENT_ID = @wh_ID" & vbLf & _
            "   AND TED.SDATE = @wh_SDATE" & vbLf & _
            " " & vbLf & _
            " "
        Dim args As New Dictionary(Of String, Object)
        args("@wh_ID") = thisEventId
        args("@wh_SDATE") = thisSDate.ToString("yyyy/MM/dd")
        Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
            db.ExecuteReader(sql, args)
            ' If several rows match, each later row overwrites the controls; if none match, the
            ' controls keep their designer values.
            Do While db.Read
                Dim irrMemo As String = CStr(db("IRREGULAR_MEMO", ""))
                Dim id As String = CStr(db("TANTOU_ID", ""))
                Dim tantous As String() = DataBase.Master.GetTantouNames(id)
                Dim tantouNames As String = String.Join(", ", tantous)
                Dim status As Integer = CInt(db("STATUS", 0))
                Dim finishDate As Nullable(Of Date) = db("FINISH_DATE", Nothing)
                '
                txtSDate.Text = thisSDate.ToString("yyyy/MM/dd")
                ' The irregular memo is appended in parentheses, so a title "Meeting" with memo
                ' "moved" shows as "Meeting(moved)".
                txtTitle.Text = db("TITLE", "") + _
                    If(String.IsNullOrEmpty(irrMemo), "", "(" & irrMemo & ")")
                txtCustomerName.Text = db("CUSTOMER_NAME", "")
                txtTantouNames.Text = tantouNames
                txtDetail.Text = db("DETAIL", "")
                txtMemo.Text = db("MEMO1", "")
                ' Checking a radio here raises the status handler, which may fill the finish
                ' fields and writer from the clock and the current user. The stored values
                ' assigned below then overwrite those defaults, so this order matters.
                rdoStatus1.Checked = status = 1
                rdoStatus0.Checked = Not rdoStatus1.Checked
                If Not finishDate.HasValue Then
                    dttFinishDate.Text = ""
                    cmbFinishHour.Text = ""
                    cmbFinishMinute.Text = ""
                Else
                    dttFinishDate.Text = finishDate.Value.ToString("yyyy/MM/dd")
                    cmbFinishHour.Text = finishDate.Value.Hour
                    cmbFinishMinute.Text = finishDate.Value.Minute
                End If
                ' A null WRITER_ID becomes -1, which the status handler treats as no selection.
                cmbTantou.SelectedValue = CInt(db("WRITER_ID", -1))
            Loop
        End Using
    End Sub

    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click, tsbSave.Click

        Select Case True
            Case sender Is tsbSave
                saveData()
            Case sender Is tsbExit
                ' Cancel tells the caller that nothing was saved.
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select

    End Sub

    Private Sub saveData()

        If Not DataBase.CheckWritePermission(True) Then Exit Sub

        ' Only the date box is checked here, because the hour and minute are checked once the full
        ' string is built.
        If rdoStatus1.Checked AndAlso Not dttFinishDate.IsDate Then
            Dim msg As String = "完了日時が不正な値です。"
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            dttFinishDate.Focus()
            Return
        End If

        Dim fields As New Dictionary(Of String, Object)
        Dim key As New Dictionary(Of String, Object)

        ' The finish date and writer default to DBNull, so saving with status 0 clears any values
        ' stored earlier.
        fields("STATUS") = If(rdoStatus1.Checked, 1, 0)
        fields("WRITER_ID") = DBNull.Value
        fields("FINISH_DATE") = DBNull.Value
        ' The finish date and reporter are written only when the status is 済 and the date box
        ' holds a date.
        If rdoStatus1.Checked AndAlso dttFinishDate.IsDate Then
            Dim dt As String
            ' Hour 9 and minute 5 give "<date> 9:5:00". IsDate accepts this, and CDate then
            ' reformats it with zero padding as 09:05:00.
            dt = dttFinishDate.Text & " " & cmbFinishHour.Text & ":" & cmbFinishMinute.Text & ":00"
            If Not IsDate(dt) Then
                MsgBox("完了日時が不正な値です。", MsgBoxStyle.Information, Me.Text)
                cmbFinishHour.Focus()
                Return
            End If
            fields.Item("FINISH_DATE") = CDate(dt).ToString("yyyy/MM/dd HH:mm:ss")
            fields.Item("WRITER_ID") = cmbTantou.SelectedValue
            ' If no writer is selected, SelectedValue is Nothing and -1 is stored instead.
            fields.Item("WRITER_ID") = If(fields.Item("WRITER_ID"), -1)
        End If
        fields("MEMO1") = txtMemo.Text

        key("EVENT_ID") = thisEventId
        key("SDATE") = thisSDate.ToString("yyyy/MM/dd")
        Using db As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Transaction)
            ' Only the row whose EVENT_ID and SDATE match the key is updated. The commit happens
            ' before the form closes with OK.
            db.UpdateData("T_EVENT_DATA", fields, key, True, False)
            db.Commit()
        End Using

        Media.SystemSounds.Asterisk.Play()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    Private Sub _rdoStatus_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdoStatus0.CheckedChanged, rdoStatus1.CheckedChanged

        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        ' Switching the status raises this event on both buttons, so the event from the button
        ' being unchecked is ignored.
        If rb.Checked = False Then Return

        Select Case True
            Case rdoStatus0.Checked
                pnlFinishDate.Visible = False
            Case rdoStatus1.Checked
                pnlFinishDate.Visible = True
                ' Existing values are kept, and only empty or invalid fields get the current date,
                ' hour or minute.
                If Not dttFinishDate.IsDate Then
                    dttFinishDate.Text = Now.ToString("yyyy/MM/dd")
                End If
                If Not IsNumeric(cmbFinishHour.Text) Then cmbFinishHour.Text = Now.Hour
                If Not IsNumeric(cmbFinishMinute.Text) Then cmbFinishMinute.Text = Now.Minute
                ' A missing or negative writer is replaced by the logged-in user.
                If cmbTantou.SelectedValue Is Nothing OrElse cmbTantou.SelectedValue < 0 Then
                    cmbTantou.SelectedValue = Utility.User.Current.Id
                End If
        End Select

    End Sub

End Class
