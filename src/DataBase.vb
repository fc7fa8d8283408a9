Imports System.IO
Imports Mono.Data.Sqlite
Imports TelreLin.Utility

''' <summary>
''' データベースファイルの作成・切り替え・バックアップ・書き込み確認
''' </summary>
Public Class DataBase

    ''' <summary>The tables, columns and seed rows of a new database; the file ships beside TelreLin.exe.</summary>
    Private Shared ReadOnly Property SchemaFileName() As String
        Get
            ' Path.Combine joins the program folder and the fixed file name. The property is
            ' evaluated on each access, so an edit to the schema file affects only databases
            ' created after it.
            Return Path.Combine(MySetting.ProgramFolder, "Schema.sql")
        End Get
    End Property

    ''' <summary>
    ''' 空のデータベースを作成し、以後そのファイルを使う（既存のファイルは置き換える）
    ''' </summary>
    Public Shared Function CreateNewDataBase(ByVal filePath As String) As Boolean
        ' The native form of the path is used for the file operations and the connection below.
        ' The caller's filePath, unchanged, is what goes on to ChangeDataBase and so into the
        ' settings.
        Dim target As String = NativePath(filePath)
        Try
            Dim schema As String = File.ReadAllText(SchemaFileName, MySetting.Utf8Encoding)
            ' The old file is deleted first because the connection opens with FailIfMissing off.
            ' Otherwise it would open the existing file and run the schema against its tables.
            If File.Exists(target) Then File.Delete(target)
            ' mustExist False lets SQLite create the empty file when Open is called.
            Using cn As New SqliteConnection(ConnectionString(target, False))
                cn.Open()
                ' The whole schema text is given to a single command inside one transaction. If it
                ' throws, Commit is never reached and control goes to the Catch below.
                Using tran As SqliteTransaction = cn.BeginTransaction(), cmd As New SqliteCommand(schema, cn, tran)
                    cmd.ExecuteNonQuery()
                    tran.Commit()
                End Using
            End Using
        Catch ex As Exception
            ' Any file left at the target path is removed before the message. ChangeDataBase is
            ' not reached, so the stored database path is unchanged on failure.
            If File.Exists(target) Then File.Delete(target)
            MsgBox("データベースを作成できませんでした。" & vbLf & vbLf & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        ' The switch to the new file goes through the same table check as opening an existing one.
        ' The schema must therefore create M_CUSTOMER, M_TANTOU and M_INFO, or this returns False
        ' after the file has been built.
        Return ChangeDataBase(filePath)
    End Function

    ''' <summary>
    ''' 接続先のデータベースを変更する（このプログラムのデータベースでなければ False）
    ''' </summary>
    Public Shared Function ChangeDataBase(ByVal filePath As String) As Boolean
        ' The check runs before anything is changed, so a rejected file leaves the connection
        ' path, the ini settings and the history as they were.
        If Not IsDataBase(filePath) Then
            MsgBox("指定されたファイルは" & MySetting.ApplicationName & "のデータベースではありません。" & vbLf & vbLf & filePath, MsgBoxStyle.Exclamation)
            Return False
        End If

        ' The path is written both to the connection helper and to the ini setting. BackupDataBase
        ' and CheckWritePermission read the ini value, and Ini.Save persists it for the next
        ' start.
        Dsr.DB.MDBAssist.DataBasePath = filePath
        Ini.Basic.DataBasePath = filePath
        Ini.Save()
        MySetting.AddHistory(filePath)
        ' Holiday data is reloaded last, after both paths already point at the new file.
        Holiday.Reload()
        Return True
    End Function

    ''' <summary>
    ''' 現在のデータベースを最適化したコピーを作成する（同名のファイルは置き換える）
    ''' </summary>
    Public Shared Sub BackupDataBase(ByVal filePath As String)
        ' Any file at the destination is deleted first, because VACUUM INTO fails if its target
        ' already exists and is not empty.
        If File.Exists(filePath) Then File.Delete(filePath)
        ' The source is the database named in the ini settings, opened with mustExist True, so a
        ' missing file fails at Open instead of being created empty. There is no Try here, so
        ' errors reach the caller.
        Using cn As New SqliteConnection(ConnectionString(NativePath(Ini.Basic.DataBasePath), True))
            cn.Open()
            ' VACUUM INTO writes a compacted copy through the open connection. The destination is
            ' a bound parameter and passes through NativePath, just as the source does.
            Using cmd As New SqliteCommand("VACUUM INTO @path", cn)
                cmd.Parameters.Add(New SqliteParameter("@path", NativePath(filePath)))
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' データベースファイルに書き込めるか確認する
    ''' </summary>
    Public Shared Function CheckWritePermission(ByVal showMessage As Boolean) As Boolean
        ' The stored path is used as it is, without NativePath.
        Dim filePath As String = Ini.Basic.DataBasePath
        Dim writable As Boolean
        Try
            ' A missing file, or one with the read-only attribute, counts as not writable without
            ' ever being opened.
            writable = File.Exists(filePath) AndAlso (File.GetAttributes(filePath) And FileAttributes.ReadOnly) = 0
            If writable Then
                ' Opening for ReadWrite and closing at once tests the actual permissions, which
                ' the attribute alone does not show. FileShare.ReadWrite lets the test pass while
                ' another handle has the file open. An exception here or from GetAttributes
                ' becomes False.
                Using fs As New FileStream(filePath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
                End Using
            End If
        Catch ex As Exception
            writable = False
        End Try

        ' With showMessage False, callers can test quietly and decide for themselves what to show.
        If Not writable AndAlso showMessage Then
            MsgBox("データベースファイルに書き込みできないため、保存できません。" & vbLf & vbLf & filePath, MsgBoxStyle.Exclamation)
        End If
        Return writable
    End Function

    ''' <summary>An SQLite file that has the program's tables.</summary>
    Private Shared Function IsDataBase(ByVal filePath As String) As Boolean
        ' A missing file returns False before any connection is tried.
        If Not File.Exists(filePath) Then Return False
        Try
            Using cn As New SqliteConnection(ConnectionString(NativePath(filePath), True))
                cn.Open()
                ' This counts how many of the three names exist as tables. Only 3 is accepted: a
                ' file holding just M_CUSTOMER and M_TANTOU gives 2 and is rejected.
                Using cmd As New SqliteCommand("SELECT COUNT(*) FROM sqlite_master WHERE type = 'table' AND name IN (@t1, @t2, @t3)", cn)
                    cmd.Parameters.Add(New SqliteParameter("@t1", "M_CUSTOMER"))
                    cmd.Parameters.Add(New SqliteParameter("@t2", "M_TANTOU"))
                    cmd.Parameters.Add(New SqliteParameter("@t3", "M_INFO"))
                    Return CInt(cmd.ExecuteScalar()) = 3
                End Using
            End Using
        Catch ex As SqliteException
            ' A file that is not an SQLite database raises SqliteException on open or query and is
            ' rejected here. Exceptions of other types reach the caller.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' With mustExist True, Open throws for a missing file. With False, SQLite creates the file.
    ''' Only CreateNewDataBase passes False.
    ''' </summary>
    Private Shared Function ConnectionString(ByVal nativeFilePath As String, ByVal mustExist As Boolean) As String
        Dim cs As New SqliteConnectionStringBuilder()
        cs.DataSource = nativeFilePath
        cs.FailIfMissing = mustExist
        Return cs.ConnectionString
    End Function

    ''' <summary>A path as SQLite needs it: the program writes Windows "\" separators.</summary>
    Private Shared Function NativePath(ByVal filePath As String) As String
        ' Where the separator is "/", a stored "data\sales.db" becomes "data/sales.db". Where it
        ' is "\", the path passes through unchanged.
        Return If(Path.DirectorySeparatorChar = "/"c, filePath.Replace("\"c, "/"c), filePath)
    End Function

    ''' <summary>
    ''' Shared helpers over the master tables and M_SYSTEM. Each opens its own MDBAssist, except the
    ''' GetTantouNames overload that takes one from the caller.
    ''' </summary>
    Public Class Master

        ''' <summary>対応履歴の見出しのテンプレート（M_SYSTEM.CONTACT_HEADER）</summary>
        Public Shared Function GetContactHeader() As String
            Return GetSystemText("CONTACT_HEADER")
        End Function

        Public Shared Sub SetContactHeader(ByVal value As String)
            SetSystemText("CONTACT_HEADER", value)
        End Sub

        ''' <summary>日報のテンプレート（M_SYSTEM.DAILY_REPORT_TEMPLATE）</summary>
        Public Shared Function GetDailyReportTemplate() As String
            Return GetSystemText("DAILY_REPORT_TEMPLATE")
        End Function

        Public Shared Sub SetDailyReportTemplate(ByVal value As String)
            SetSystemText("DAILY_REPORT_TEMPLATE", value)
        End Sub

        ''' <summary>A text column of the one M_SYSTEM row; "" for NULL.</summary>
        Private Shared Function GetSystemText(ByVal column As String) As String
            Using mdb As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
                Return CStr(mdb.ExecuteScalar(column, "M_SYSTEM", "", "", ""))
            End Using
        End Function

        Private Shared Sub SetSystemText(ByVal column As String, ByVal value As String)
            Dim values As New Dictionary(Of String, Object)
            ' Only the one named column goes into the dictionary, so no other M_SYSTEM column is
            ' part of the update.
            values.Item(column) = value
            Using mdb As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.Transaction)
                mdb.UpdateData("M_SYSTEM", values, "", True, False)
                mdb.Commit()
            End Using
        End Sub

        ''' <summary>
        ''' 対応分類（フォルダ）のコンボボックス：先頭は firstText の「なし」（-1）、続いて共通フォルダ、
        ''' customerId が 0 より大きければその顧客の個別フォルダ
        ''' </summary>
        Public Shared Sub InitContactFolderComboBox(ByVal cmb As ComboBox, ByVal customerId As Long, ByVal firstText As String)
            Dim items As New List(Of ComboItem)
            items.Add(New ComboItem(-1, firstText))
            ' SHARE_TYPE -1 marks shared folders, and any other value is the owning customer's ID.
            ' Ordering by SHARE_TYPE puts the shared folders (-1) ahead of a customer's own
            ' (positive ID).
            Dim sql As String = "SELECT * FROM M_CONTACT_FOLDER WHERE (SHARE_TYPE = -1 OR SHARE_TYPE = @wh_CUSTOMER_ID) AND ENABLED = 1" &
                                " ORDER BY SHARE_TYPE, VAL(CONTACT_FOLDER_CODE)"
            Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
                ' For a customerId of 0 or less, -1 is bound. That repeats the shared condition,
                ' so only shared folders come back.
                ma.ExecuteReader(sql, New Dictionary(Of String, Object) From {{"@wh_CUSTOMER_ID", If(0 < customerId, customerId, -1)}})
                While ma.Read
                    items.Add(New ComboItem(CInt(ma("CONTACT_FOLDER_ID", -1)), CStr(ma("CONTACT_FOLDER_NAME", ""))))
                End While
            End Using
            ' The members are set before DataSource so the list binds with them from the start.
            cmb.DisplayMember = "Name"
            cmb.ValueMember = "Id"
            cmb.DataSource = items
        End Sub

        ''' <summary>
        ''' "&lt;id&gt;&lt;id&gt;…" の担当者の名前（並びは ID の順。見つからない ID は除く）
        ''' </summary>
        Public Shared Function GetTantouNames(ByVal ma As Dsr.DB.MDBAssist, ByVal tantou_id As String) As String()
            Dim names As New List(Of String)
            ' Each "<n>" in the string is one ID, and text outside the brackets is ignored. A
            ' Nothing string is treated as "". For example, "<3><-1><7>" gives IDs 3, -1 and 7,
            ' looked up in that order.
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(If(tantou_id, ""), "<(-?\d+)>")
                Dim params As New Dictionary(Of String, Object)
                params("@wh_ID") = CLng(m.Groups(1).Value)
                ' One query runs per ID on the caller's helper. An ID with no row yields the
                ' Nothing default and is skipped, so the result can be shorter than the ID list.
                Dim name As Object = ma.ExecuteScalar("SELECT TANTOU_NAME FROM M_TANTOU WHERE TANTOU_ID = @wh_ID", params, Nothing)
                If name IsNot Nothing Then names.Add(CStr(name))
            Next
            Return names.ToArray()
        End Function

        ''' <summary>
        ''' This overload opens its own read-only helper. The other overload lets a caller reuse one
        ''' that is already open, as GetCustomerTantouName does.
        ''' </summary>
        Public Shared Function GetTantouNames(ByVal tantou_id As String) As String()
            Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
                Return GetTantouNames(ma, tantou_id)
            End Using
        End Function

        ''' <summary>
        ''' 顧客の顧客担当者の名前（", " 区切り）。tantou_id にその "&lt;id&gt;…"（いなければ "&lt;-1&gt;"）を返す。
        ''' </summary>
        Public Shared Function GetCustomerTantouName(ByVal customer_id As Long, ByRef tantou_id As String) As String
            Dim params As New Dictionary(Of String, Object)
            params("@wh_ID") = customer_id
            Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
                ' The raw column value is passed back through tantou_id. It is replaced by "<-1>"
                ' below when none of its IDs resolves to a name.
                tantou_id = CStr(ma.ExecuteScalar("SELECT CUSTOMER_TANTOU_ID FROM M_CUSTOMER WHERE CUSTOMER_ID = @wh_ID", params, ""))
                Dim names() As String = GetTantouNames(ma, tantou_id)
                If names.Length = 0 Then tantou_id = "<-1>"
                ' Two names "A" and "B" give "A, B"; no names give "".
                Return String.Join(", ", names)
            End Using
        End Function

        ''' <summary>有効な担当者（管理者を除く、担当者コード順）。blank_name が Nothing でなければ先頭に Id -1 のその項目。</summary>
        Public Shared Function GetTantouComboItems(ByVal blank_name As String) As ComboItem()
            ' Disabled rows and TANTOU_ID -999 are both left out of the list.
            Return GetComboItems("SELECT TANTOU_ID AS ID, TANTOU_NAME AS NAME FROM M_TANTOU WHERE ENABLED = 1 AND TANTOU_ID <> -999 ORDER BY VAL(TANTOU_CODE)", blank_name)
        End Function

        Public Shared Function GetGroupComboItems(ByVal blank_name As String) As ComboItem()
            Return GetComboItems("SELECT GROUP_ID AS ID, GROUP_NAME AS NAME FROM M_GROUP WHERE ENABLED = 1 ORDER BY VAL(GROUP_CODE)", blank_name)
        End Function

        Public Shared Function GetJobComboItems(ByVal blank_name As String) As ComboItem()
            Return GetComboItems("SELECT JOB_ID AS ID, JOB_NAME AS NAME FROM M_JOB WHERE ENABLED = 1 ORDER BY VAL(JOB_CODE)", blank_name)
        End Function

        Public Shared Function GetOfficialTypeComboItems(ByVal blank_name As String) As ComboItem()
            Return GetComboItems("SELECT OFFICIAL_TYPE_ID AS ID, OFFICIAL_TYPE_NAME AS NAME FROM M_OFFICIAL_TYPE WHERE ENABLED = 1 ORDER BY VAL(OFFICIAL_TYPE_CODE)", blank_name)
        End Function

        Public Shared Sub InitTantouComboBox(ByVal cmb As ComboBox, ByVal blank_name As String)
            InitComboBox(cmb, GetTantouComboItems(blank_name))
        End Sub

        ''' <summary>先頭の項目を選んでおく（FormReport は選べないユーザー（管理者）を選んだ時、選択が外れて先頭の「全員」に戻る）</summary>
        Public Shared Sub InitTantouToolStripComboBox(ByVal cmb As ToolStripComboBox, ByVal blank_name As String)
            cmb.Items.Clear()
            cmb.Items.AddRange(GetTantouComboItems(blank_name))
            ' Index 0 is the blank item when blank_name was given, otherwise the first staff
            ' member. An empty list is left with no selection.
            If 0 < cmb.Items.Count Then cmb.SelectedIndex = 0
        End Sub

        Public Shared Sub InitGroupComboBox(ByVal cmb As ComboBox, ByVal blank_name As String)
            InitComboBox(cmb, GetGroupComboItems(blank_name))
        End Sub

        Public Shared Sub InitProductGroupComboBox(ByVal cmb As ComboBox, ByVal blank_name As String)
            InitComboBox(cmb, GetComboItems("SELECT GROUP_ID AS ID, GROUP_NAME AS NAME FROM M_PRODUCT_GROUP WHERE ENABLED = 1 ORDER BY VAL(GROUP_CODE)", blank_name))
        End Sub

        ''' <summary>コンボボックスの一覧にする（SelectedValue は Integer の ID）</summary>
        Private Shared Sub InitComboBox(ByVal cmb As ComboBox, ByVal items As ComboItem())
            ' DataSource is cleared first so that the member changes do not act on the old list.
            ' The new array is bound last.
            cmb.DataSource = Nothing
            cmb.ValueMember = "Id"
            cmb.DisplayMember = "Name"
            cmb.DataSource = items
        End Sub

        Private Shared Function GetComboItems(ByVal sql As String, ByVal blank_name As String) As ComboItem()
            Dim items As New List(Of ComboItem)
            ' Passing Nothing omits the leading -1 item. An empty string still adds it, with a
            ' blank label.
            If blank_name IsNot Nothing Then items.Add(New ComboItem(-1, blank_name))
            Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
                ma.ExecuteReader(sql)
                While ma.Read()
                    ' Every caller's query aliases its columns to ID and NAME, so this one reader
                    ' serves all the master tables.
                    items.Add(New ComboItem(CInt(ma("ID", -1)), CStr(ma("NAME", ""))))
                End While
            End Using
            Return items.ToArray()
        End Function

    End Class

    ''' <summary>
    ''' 取引データ（売上・見積など）の参照
    ''' </summary>
    Public Class Data

        ''' <summary>
        ''' 売上の商品名（明細の行順）
        ''' </summary>
        Public Shared Function GetSalesProductNames(ByVal ma As Dsr.DB.MDBAssist, ByVal salesId As Long) As String()
            ' The generic helper derives SALES_ID from the table name T_SALES_DETAIL.
            Return GetProductNames(ma, "T_SALES_DETAIL", salesId)
        End Function

        ''' <summary>
        ''' 明細テーブル T_X_DETAIL の、X_ID が id の行の商品名（PRODUCT_NO 順）
        ''' </summary>
        Public Shared Function GetProductNames(ByVal ma As Dsr.DB.MDBAssist, ByVal detailTable As String, ByVal id As Long) As String()
            ' This strips the first two characters and the trailing "_DETAIL", then appends "_ID".
            ' For example, "T_SALES_DETAIL" becomes "SALES" and then "SALES_ID". The name must
            ' follow the T_X_DETAIL pattern, and one shorter than 9 characters makes Substring
            ' throw.
            Dim idColumn As String = detailTable.Substring(2, detailTable.Length - 2 - "_DETAIL".Length) & "_ID"
            Dim param As New Dictionary(Of String, Object)
            param("@wh_ID") = id
            Dim names As New List(Of String)
            ' The table and column names are joined into the text, since they cannot be bound.
            ' Only the ID is a parameter.
            ma.ExecuteReader("SELECT PRODUCT_NAME FROM " & detailTable & " WHERE " & idColumn & " = @wh_ID ORDER BY PRODUCT_NO", param)
            Do While ma.Read
                names.Add(CStr(ma("PRODUCT_NAME", "")))
            Loop
            Return names.ToArray()
        End Function

    End Class

End Class
