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
            Return Path.Combine(MySetting.ProgramFolder, "Schema.sql")
        End Get
    End Property

    ''' <summary>
    ''' 空のデータベースを作成し、以後そのファイルを使う（既存のファイルは置き換える）
    ''' </summary>
    Public Shared Function CreateNewDataBase(ByVal filePath As String) As Boolean
        Dim target As String = NativePath(filePath)
        Try
            Dim schema As String = File.ReadAllText(SchemaFileName, MySetting.Utf8Encoding)
            If File.Exists(target) Then File.Delete(target)
            Using cn As New SqliteConnection(ConnectionString(target, False))
                cn.Open()
                Using tran As SqliteTransaction = cn.BeginTransaction(), cmd As New SqliteCommand(schema, cn, tran)
                    cmd.ExecuteNonQuery()
                    tran.Commit()
                End Using
            End Using
        Catch ex As Exception
            If File.Exists(target) Then File.Delete(target)
            MsgBox("データベースを作成できませんでした。" & vbLf & vbLf & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        Return ChangeDataBase(filePath)
    End Function

    ''' <summary>
    ''' 接続先のデータベースを変更する（このプログラムのデータベースでなければ False）
    ''' </summary>
    Public Shared Function ChangeDataBase(ByVal filePath As String) As Boolean
        If Not IsDataBase(filePath) Then
            MsgBox("指定されたファイルは" & MySetting.ApplicationName & "のデータベースではありません。" & vbLf & vbLf & filePath, MsgBoxStyle.Exclamation)
            Return False
        End If

        Dsr.DB.MDBAssist.DataBasePath = filePath
        Ini.Basic.DataBasePath = filePath
        Ini.Save()
        MySetting.AddHistory(filePath)
        Holiday.Reload()
        Return True
    End Function

    ''' <summary>
    ''' 現在のデータベースを最適化したコピーを作成する（同名のファイルは置き換える）
    ''' </summary>
    Public Shared Sub BackupDataBase(ByVal filePath As String)
        If File.Exists(filePath) Then File.Delete(filePath)
        Using cn As New SqliteConnection(ConnectionString(NativePath(Ini.Basic.DataBasePath), True))
            cn.Open()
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
        Dim filePath As String = Ini.Basic.DataBasePath
        Dim writable As Boolean
        Try
            writable = File.Exists(filePath) AndAlso (File.GetAttributes(filePath) And FileAttributes.ReadOnly) = 0
            If writable Then
                Using fs As New FileStream(filePath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
                End Using
            End If
        Catch ex As Exception
            writable = False
        End Try

        If Not writable AndAlso showMessage Then
            MsgBox("データベースファイルに書き込みできないため、保存できません。" & vbLf & vbLf & filePath, MsgBoxStyle.Exclamation)
        End If
        Return writable
    End Function

    ''' <summary>An SQLite file that has the program's tables.</summary>
    Private Shared Function IsDataBase(ByVal filePath As String) As Boolean
        If Not File.Exists(filePath) Then Return False
        Try
            Using cn As New SqliteConnection(ConnectionString(NativePath(filePath), True))
                cn.Open()
                Using cmd As New SqliteCommand("SELECT COUNT(*) FROM sqlite_master WHERE type = 'table' AND name IN (@t1, @t2, @t3)", cn)
                    cmd.Parameters.Add(New SqliteParameter("@t1", "M_CUSTOMER"))
                    cmd.Parameters.Add(New SqliteParameter("@t2", "M_TANTOU"))
                    cmd.Parameters.Add(New SqliteParameter("@t3", "M_INFO"))
                    Return CInt(cmd.ExecuteScalar()) = 3
                End Using
            End Using
        Catch ex As SqliteException
            Return False
        End Try
    End Function

    Private Shared Function ConnectionString(ByVal nativeFilePath As String, ByVal mustExist As Boolean) As String
        Dim cs As New SqliteConnectionStringBuilder()
        cs.DataSource = nativeFilePath
        cs.FailIfMissing = mustExist
        Return cs.ConnectionString
    End Function

    ''' <summary>A path as SQLite needs it: the program writes Windows "\" separators.</summary>
    Private Shared Function NativePath(ByVal filePath As String) As String
        Return If(Path.DirectorySeparatorChar = "/"c, filePath.Replace("\"c, "/"c), filePath)
    End Function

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
            Dim sql As String = "SELECT * FROM M_CONTACT_FOLDER WHERE (SHARE_TYPE = -1 OR SHARE_TYPE = @wh_CUSTOMER_ID) AND ENABLED = 1" &
                                " ORDER BY SHARE_TYPE, VAL(CONTACT_FOLDER_CODE)"
            Using ma As New Dsr.DB.MDBAssist(Dsr.DB.MDBAssist.OpenMode.ReadOnly)
                ma.ExecuteReader(sql, New Dictionary(Of String, Object) From {{"@wh_CUSTOMER_ID", If(0 < customerId, customerId, -1)}})
                While ma.Read
                    items.Add(New ComboItem(CInt(ma("CONTACT_FOLDER_ID", -1)), CStr(ma("CONTACT_FOLDER_NAME", ""))))
                End While
            End Using
            cmb.DisplayMember = "Name"
            cmb.ValueMember = "Id"
            cmb.DataSource = items
        End Sub

    End Class

End Class
