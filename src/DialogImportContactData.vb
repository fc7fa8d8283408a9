Imports Dsr.DB

''' <summary>
''' 対応履歴のCSV（対応一覧の「データ抽出」が書き出す形式：Shift-JIS、見出し行と11列、内容1件につき
''' 1行）を取り込むダイアログ。続いて並ぶ、内容以外の列が同じ行を1件の対応履歴の内容とし、
''' 取り込み先はファイルの顧客コードの顧客か、選択した顧客。
''' </summary>
Public Class DialogImportContactData

    ''' <summary>The export's header row (FormContact.ExportCsv).</summary>
    Private Shared ReadOnly Columns As String() = {"顧客コード", "顧客名", "完了状態", "対応日", "対応分類", "担当者名",
                                                   "記録者名", "関係者名", "概要", "内容", "関連ファイルパス"}
    ''' <summary>
    ''' Zero-based positions into Columns and into each parsed line; index 1, the customer name, has
    ''' no constant and is only shown in the grid.
    ''' </summary>
    Private Const CsvCode As Integer = 0, CsvStatus As Integer = 2, CsvSDate As Integer = 3, CsvFolder As Integer = 4,
                  CsvTantou As Integer = 5, CsvWriter As Integer = 6, CsvOfficial As Integer = 7, CsvTitle As Integer = 8,
                  CsvDetail As Integer = 9, CsvFiles As Integer = 10

    ''' <summary>One contact of the file: its first line (for the columns of the head) and its entries (date, writer name, text).</summary>
    Private Class ImportData
        ''' <summary>
        ''' The first line of the contact; its head columns (code, status, folder, people, title,
        ''' files) are the ones written to the head record.
        ''' </summary>
        Public Row As String()
        ''' <summary>
        ''' Entries in file order, each as (entry date, writer name, text); WriteData numbers them
        ''' from 1 in this order.
        ''' </summary>
        Public ReadOnly Bodies As New List(Of Tuple(Of Date, String, String))
    End Class

    ''' <summary>
    ''' Filled by LoadFile and cleared whenever a load starts or fails; an empty list makes the
    ''' import button refuse to run.
    ''' </summary>
    Private datas As New List(Of ImportData)
    ''' <summary>
    ''' -1 until a customer is picked in DialogSelectCustomer; only used when the selected-customer
    ''' mode is checked.
    ''' </summary>
    Private customerId As Long = -1

    Public Sub New()
        InitializeComponent()

        Me.EscapeButton = Me.tsbExit
    End Sub

    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile.Click
        Dim path As String = ""
        ' Cancelling the file dialog leaves the previous path and the loaded list untouched.
        If Not Utility.FileIO.OpenFileDialog(Me, "取り込むCSVファイルを選択してください。", "CSV形式(*.csv)|*.csv", path) Then Return

        Me.txtFilePath.Text = path
        LoadFile()
    End Sub

    Private Sub btnSelectCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectCustomer.Click
        Using dlg As New DialogSelectCustomer()
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return

            Me.customerId = dlg.SelectedCustomerData.CustomerId
            Me.txtCustomerName.Text = dlg.SelectedCustomerData.CustomerName
        End Using
        ' Picking a customer also switches the import to that customer, so the user need not tick
        ' the option separately.
        Me.rdoSelectCustomer.Checked = True
    End Sub

    Private Sub tsbFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImport.Click, tsbExit.Click
        If sender Is tsbExit Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Return
        End If

        If Me.datas.Count = 0 Then
            MsgBox("取り込むデータがありません。", MsgBoxStyle.Exclamation, Me.Text)
            Return
        End If
        ' In customer-code mode no customer is needed; each contact finds its own by the code
        ' column.
        If Me.rdoSelectCustomer.Checked AndAlso Me.customerId < 0 Then
            MsgBox("顧客が選択されていません。", MsgBoxStyle.Exclamation, Me.Text)
            Return
        End If
        ' The write-permission check comes before the confirmation, so a user who cannot write is
        ' stopped without being asked.
        If Not DataBase.CheckWritePermission(True) Then Return

        Dim msg As String = String.Format("{0:N0}件の対応履歴を取り込みます。" & vbLf & vbLf & "よろしいですか？", Me.datas.Count)
        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Return

        Dim skipped As Integer = WriteData(Me.datas)

        ' Contacts skipped in customer-code mode are subtracted, e.g. 10 loaded with 2 unmatched
        ' codes reports 8 imported and 2 skipped.
        msg = String.Format("{0:N0}件の対応履歴を取り込みました。", Me.datas.Count - skipped)
        If 0 < skipped Then
            msg &= vbLf & vbLf & String.Format("顧客コードに一致する顧客がない{0:N0}件は取り込んでいません。", skipped)
        End If
        MsgBox(msg, MsgBoxStyle.Information, Me.Text)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>ファイルを読み、取り込む対応履歴を一覧に表示する</summary>
    Private Sub LoadFile()
        Me.datas.Clear()
        Me.dgv.Rows.Clear()

        Dim rows As List(Of String())
        Try
            ' Only IOException is caught here; the whole file is read at once and split into
            ' records by ReadCsv.
            rows = ReadCsv(System.IO.File.ReadAllText(Me.txtFilePath.Text, Utility.MySetting.ShiftJisEncoding))
        Catch ex As System.IO.IOException
            MsgBox("ファイルにアクセスできません。", MsgBoxStyle.Information, Me.Text)
            Return
        End Try

        ' The header must match Columns exactly in count, order and spelling, which rejects other
        ' CSV files.
        If rows.Count = 0 OrElse Not rows(0).SequenceEqual(Columns) Then
            MsgBox("対応履歴のCSVファイルではありません。" & vbLf & vbLf & "（対応一覧の「データ抽出」で出力した形式のファイルを指定してください。）", MsgBoxStyle.Exclamation, Me.Text)
            Utility.Format.SetLabelCount(Me.lblCount, 0)
            Return
        End If

        Dim current As ImportData = Nothing
        ' Starts at 1 to pass the header; i + 1 in the messages is the record number with the
        ' header counted as 1.
        For i As Integer = 1 To rows.Count - 1
            Dim r As String() = rows(i)
            ' A blank line comes out of ReadCsv as one empty value and is ignored rather than
            ' treated as a wrong column count.
            If r.Length = 1 AndAlso r(0) = "" Then Continue For
            If r.Length <> Columns.Length Then
                MsgBox(String.Format("{0:N0}行目の項目の数が正しくありません。", i + 1), MsgBoxStyle.Exclamation, Me.Text)
                ' Any bad record discards everything read so far, so nothing is shown and the
                ' import button refuses to run.
                Me.datas.Clear()
                Exit For
            End If

            ' The export writes the date as yyyy/MM/dd(ddd) HH:mm.
            Dim sdate As String = System.Text.RegularExpressions.Regex.Replace(r(CsvSDate), "\(.*?\)", "")
            ' With the weekday in parentheses removed, "yyyy/MM/dd(ddd) HH:mm" becomes "yyyy/MM/dd
            ' HH:mm", which IsDate and CDate accept.
            If Not IsDate(sdate) Then
                MsgBox(String.Format("{0:N0}行目の対応日が正しくありません。", i + 1), MsgBoxStyle.Exclamation, Me.Text)
                Me.datas.Clear()
                Exit For
            End If

            ' The export puts ' before the text so that a spreadsheet keeps it as text.
            Dim detail As String = r(CsvDetail)
            ' Only one leading apostrophe is removed; text that really begins with one loses it as
            ' well.
            If detail.StartsWith("'") Then detail = detail.Substring(1)

            ' Only adjacent lines are merged: lines A, A, B, A give three contacts, the last A
            ' separate from the first.
            If current Is Nothing OrElse HeadKey(current.Row) <> HeadKey(r) Then
                current = New ImportData With {.Row = r}
                Me.datas.Add(current)
            End If
            current.Bodies.Add(Tuple.Create(CDate(sdate), r(CsvWriter), detail))
        Next

        For Each d As ImportData In Me.datas
            ' The grid shows the latest entry date of each contact and its number of entries, not
            ' the date of its first line.
            Me.dgv.Rows.Add(d.Row(CsvCode), d.Row(1), d.Row(CsvStatus), d.Bodies.Max(Function(b) b.Item1).ToString("yyyy/MM/dd HH:mm"),
                            d.Row(CsvFolder), d.Row(CsvTitle), d.Bodies.Count)
        Next
        Utility.Format.SetLabelCount(Me.lblCount, Me.dgv.Rows.Count)
    End Sub

    ''' <summary>The columns that are the same on every line of one contact: all but the entry's date, writer and text.</summary>
    Private Shared Function HeadKey(ByVal r As String()) As String
        ' The index overload of Where drops the date, writer and text columns; joining with a null
        ' character keeps "a,b"+"c" and "a"+"b,c" from producing the same key.
        Return String.Join(vbNullChar, r.Where(Function(v, c) c <> CsvSDate AndAlso c <> CsvWriter AndAlso c <> CsvDetail))
    End Function

    ''' <summary>
    ''' 対応履歴を書き込む（ID は最大値+1）。顧客コードで取り込むとき、一致する顧客がない件数を返す。
    ''' </summary>
    Private Function WriteData(ByVal list As List(Of ImportData)) As Integer
        Dim skipped As Integer = 0
        ' One timestamp is taken before the loop, so every head and body of this import gets the
        ' same add and update date.
        Dim now_str As String = Now.ToString("yyyy/MM/dd HH:mm:ss")

        ' All contacts are written in one transaction, committed only after the last one.
        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            For Each d As ImportData In list
                ' In selected-customer mode every contact goes to the same customer; in
                ' customer-code mode the code column decides per contact.
                Dim cid As Long = Me.customerId
                If Me.rdoCustomerCode.Checked Then
                    cid = CLng(ma.ExecuteScalar("SELECT CUSTOMER_ID FROM M_CUSTOMER WHERE CUSTOMER_CODE = @wh_CODE",
                                                New Dictionary(Of String, Object) From {{"@wh_CODE", d.Row(CsvCode)}}, -1))
                    ' A contact whose code matches no customer is counted and skipped with all its
                    ' entries.
                    If cid < 0 Then
                        skipped += 1
                        Continue For
                    End If
                End If

                ' The next id is read inside the same transaction before each insert, so contacts
                ' written earlier in this loop are counted.
                Dim contactId As Long = CLng(ma.ExecuteScalar("CONTACT_ID", "T_CONTACT_HEAD", "", "CONTACT_ID DESC", 0)) + 1
                ' Names are split on ", "; unknown names are dropped and the rest become "<id>"
                ' pieces, e.g. "A, B" with only A known (id 3) gives "<3>".
                Dim tantou As String = String.Concat(d.Row(CsvTantou).Split(New String() {", "}, StringSplitOptions.RemoveEmptyEntries) _
                                                     .Select(Function(n) TantouId(ma, n)).Where(Function(id) id <> -1) _
                                                     .Select(Function(id) "<" & id & ">"))
                Dim head As New Dictionary(Of String, Object)
                head("CONTACT_ID") = contactId
                head("CUSTOMER_ID") = cid
                head("OFFICIAL_NAME") = d.Row(CsvOfficial)
                head("TITLE") = d.Row(CsvTitle)
                head("LIMIT_DATE") = DBNull.Value
                ' "<-1>" marks a contact with no matching person.
                head("TANTOU_ID") = If(tantou = "", "<-1>", tantou)
                ' The file column holds one path per line, with either CRLF or LF; empty lines are
                ' dropped.
                head("FILE_PATH") = Utility.Attachment.ToXmlString(d.Row(CsvFiles).Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries))
                ' The folder is looked up with the contact's resolved customer, so a customer's
                ' own folder is found only in that customer's scope.
                head("CONTACT_FOLDER_ID") = FolderId(ma, d.Row(CsvFolder), cid)
                ' Only the exact text "済" marks the contact as finished (1); any other value gives
                ' 0.
                head("STATUS") = If(d.Row(CsvStatus) = "済", 1, 0)
                head("FINISH_DATE") = DBNull.Value
                head("LST_ADD_DATE") = now_str
                ma.InsertData("T_CONTACT_HEAD", head, True, False)

                ' Entry ids restart at 1 for each contact.
                Dim bodyId As Long = 0
                For Each b In d.Bodies
                    bodyId += 1
                    Dim body As New Dictionary(Of String, Object)
                    body("CONTACT_ID") = contactId
                    body("BODY_ID") = bodyId
                    body("SDATE") = b.Item1.ToString("yyyy/MM/dd HH:mm:ss")
                    body("DETAIL") = b.Item3
                    ' An unknown or empty writer name is stored as -1.
                    body("WRITER_ID") = TantouId(ma, b.Item2)
                    body("LST_ADD_DATE") = now_str
                    body("LST_UPD_DATE") = now_str
                    ma.InsertData("T_CONTACT_BODY", body, True, False)
                Next
            Next
            ma.Commit()
        End Using

        Return skipped
    End Function

    ''' <summary>The user of that name, or -1.</summary>
    Private Shared Function TantouId(ByVal ma As MDBAssist, ByVal name As String) As Long
        ' An empty name skips the query and gives -1, the same as a name with no match.
        If name = "" Then Return -1
        Return CLng(ma.ExecuteScalar("SELECT TANTOU_ID FROM M_TANTOU WHERE TANTOU_NAME = @wh_NAME",
                                     New Dictionary(Of String, Object) From {{"@wh_NAME", name}}, -1))
    End Function

    ''' <summary>The shared folder of that name, else the customer's own, else -1 (no folder).</summary>
    Private Shared Function FolderId(ByVal ma As MDBAssist, ByVal name As String, ByVal cid As Long) As Long
        If name = "" Then Return -1
        ' Sorting by SHARE_TYPE puts the shared folder (-1) ahead of the customer's own, so the
        ' shared one wins when both have the name.
        Dim sql As String = "SELECT CONTACT_FOLDER_ID FROM M_CONTACT_FOLDER WHERE CONTACT_FOLDER_NAME = @wh_NAME" &
                            " AND (SHARE_TYPE = -1 OR SHARE_TYPE = @wh_CUSTOMER_ID) AND ENABLED = 1 ORDER BY SHARE_TYPE"
        Return CLng(ma.ExecuteScalar(sql, New Dictionary(Of String, Object) From {{"@wh_NAME", name}, {"@wh_CUSTOMER_ID", cid}}, -1))
    End Function

    ''' <summary>
    ''' CSVの行と列（"で囲んだ値の中の改行・カンマ、"" は値のまま）
    ''' </summary>
    Private Shared Function ReadCsv(ByVal text As String) As List(Of String())
        ' A small state machine over the whole text: quoted tracks whether a comma or line break
        ' belongs to the value.
        Dim rows As New List(Of String())
        Dim row As New List(Of String)
        Dim value As New System.Text.StringBuilder()
        Dim quoted As Boolean = False
        Dim i As Integer = 0
        While i < text.Length
            Dim c As Char = text(i)
            If quoted Then
                ' Inside quotes, a doubled quote adds one quote and skips the second, e.g. "b""c"
                ' gives b"c.
                If c = """"c AndAlso i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                    value.Append(c)
                    i += 1
                ElseIf c = """"c Then
                    quoted = False
                Else
                    value.Append(c)
                End If
            ElseIf c = """"c Then
                ' A quote opens quoting even in the middle of a value, e.g. ab"c,d"e gives the
                ' single value abc,de.
                quoted = True
            ElseIf c = ","c Then
                row.Add(value.ToString())
                value.Clear()
            ElseIf c = vbCr OrElse c = vbLf Then
                ' CRLF is consumed as one break; a bare CR or LF also ends the record.
                If c = vbCr AndAlso i + 1 < text.Length AndAlso text(i + 1) = vbLf Then i += 1
                row.Add(value.ToString())
                value.Clear()
                rows.Add(row.ToArray())
                row.Clear()
            Else
                value.Append(c)
            End If
            i += 1
        End While
        ' Keeps a last record without a trailing line break; after a final line break both are
        ' empty, so no extra blank record is added.
        If value.Length > 0 OrElse row.Count > 0 Then
            row.Add(value.ToString())
            rows.Add(row.ToArray())
        End If
        Return rows
    End Function

End Class
