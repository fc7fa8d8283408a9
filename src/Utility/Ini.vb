' Keeps the application's settings in memory as shared properties grouped by INI section, and
' moves them between that memory and an INI file through Dsr.IO.IniStream. Load reads the file
' named by MySetting.IniFilename into the properties, Save writes every property back, Create
' writes a file from fixed starting values, and TakeOverOldIniFile copies keys from an older file
' into memory and then calls Save. Each category class pairs its properties with a nested Name
' class of key strings and a Default class of starting values, but Load, Save and Create spell the
' same sections and keys as literals, so a renamed key must be changed in all of them. The Windows
' records capture form bounds and persist them through Save, while HiddenSave and HiddenLoad keep
' the license and serial codes in a separate file keyed by the computer name. Until Load runs
' against an existing file, every property holds its field initializer, which is not always its
' Default value.
Imports Dsr.IO

Namespace Utility
''' <summary>
''' Every setting in the nested classes is Shared, so there is one copy per application domain, and
''' Load, Save, the Windows helpers and any form that reads a setting all see and change the same
''' fields.
''' </summary>
Public Class Ini

    ''' <summary>
    ''' General settings: database file location, last folders, last login user, the version check
    ''' and backup switches, and the license and serial codes. Load never touches SerialCode or
    ''' LicenseCode; HiddenLoad fills them and HiddenSave writes them, to a different file than the
    ''' other settings.
    ''' </summary>
    Public Class Basic

        '--------------------------------------------------
        '設定項目のデフォルト値
        '--------------------------------------------------
        Public Class [Default]

            ''' <summary>データベース保存場所</summary>
            Public Shared ReadOnly Property DataBasePath() As String
                Get

                    ' The extension is fixed; ext is assigned once below and only appended to the
                    ' path.
                    Dim ext As String = ""

                    ext = ".dat"

                    ' Joins the application folder, a backslash, the assembly name and the
                    ' extension; with an application folder of C:\App and an assembly named Sample
                    ' the result is C:\App\Sample.dat. The property is recomputed on each read, so
                    ' it follows the current value of MySetting.ApplicationFolder.
                    ' TakeOverOldIniFile builds the same path for its own fallback.
                    Dim ret As String = MySetting.ApplicationFolder & "\" & My.Application.Info.AssemblyName & ext
                    ret &= ""
                    Return ret

                End Get
            End Property

            ''' <summary>最新ファイル・フォルダ場所</summary>
            Public Shared ReadOnly Property LastAccessFolder() As String
                Get

                    Dim ret As String
                    ' Resolved on every read to the current user's desktop folder, so nothing is
                    ' cached; this is the third argument Load passes when it reads
                    ' LastAccessFolder.
                    ret = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)

                    Return ret

                End Get
            End Property

            ''' <summary>最終ログインユーザーのデフォルト</summary>
            Public Const LastLoginUser As String = "Admin"


            ''' <summary>起動時にバージョンチェックを行う</summary>
            Public Const AutoVersionCheck As Boolean = True

            ''' <summary>シリアル番号</summary>
            Public Const SerialCode As String = ""

            ''' <summary>バックアップ確認メッセージ</summary>
            Public Const ConfirmBackup As Boolean = True

            ''' <summary>最終バックアップパス</summary>
            Public Const LastBackupPath As String = ""

            ''' <summary>終了時自動バックアップ</summary>
            Public Const ClosingAutoBackup As Boolean = True

        End Class

        ''' <summary>データベース保存場所</summary>
        Shared Property DataBasePath() As String = ""

        ''' <summary>最後にアクセスしたフォルダ</summary>
        Shared Property LastAccessFolder() As String = ""

        ''' <summary>最後にログインしたユーザー</summary>
        Shared Property LastLoginUser() As String = ""

        ''' <summary>起動時に自動的にバージョンチェックを行います</summary>
        Shared Property AutoVersionCheck() As Boolean = True

        ''' <summary>シリアル番号</summary>
        Shared Property SerialCode() As String = ""

        ''' <summary>ライセンスコード</summary>
        Shared Property LicenseCode() As String = ""

        ''' <summary>バックアップ確認メッセージ</summary>
        Shared Property ConfirmBackup() As Boolean = True

        ''' <summary>最後にバックアップしたフォルダ</summary>
        Shared Property LastBackupPath() As String = ""

        ''' <summary>終了時自動バックアップ</summary>
        Shared Property ClosingAutoBackup() As Boolean = False

        '-----------------------------------------------------
        ' 項目の名前
        '-----------------------------------------------------

        Public Class Name

            '区画の名前
            Public Const SectionName As String = "Basic"

            ''' <summary>データベース保存場所</summary>
            Public Const DataBasePath As String = "DataBasePath"

            ''' <summary>最後にアクセスしたフォルダ</summary>
            Public Const LastAccessFolder As String = "LastAccessFolder"

            ''' <summary>最後にログインしたユーザーのキー</summary>
            Public Const LastLoginUser As String = "LastLoginUser"

            ''' <summary>起動時に自動的にバージョンチェックを行うスイッチのキー</summary>
            Public Const AutoVersionCheck As String = "AutoVersionCheck"

            ''' <summary>シリアルコード</summary>
            Public Const SerialCode As String = "SerialCode"

            ''' <summary>バックアップ確認メッセージ</summary>
            Public Const ConfirmBackup As String = "ConfirmBackup"

            ''' <summary>最終バックアップパス</summary>
            Public Const LastBackupPath As String = "LastBackupPath"

            ''' <summary>終了時自動バックアップキー</summary>
            Public Const ClosingAutoBackup As String = "ClosingAutoBackup"
        End Class

    End Class

    '----------------------------------------------
    ' 区切りの名前はWindows
    '----------------------------------------------
    Public Class Windows
        ''' <summary>
        ''' Position and size start at -1, which LoadProperty treats as unset because it only
        ''' applies values above zero.
        ''' </summary>
        Private _X As Integer = -1
        Private _y As Integer = -1
        Private _Width As Integer = -1
        Private _Height As Integer = -1
        ''' <summary>
        ''' Holds a FormWindowState as an integer; 0 is FormWindowState.Normal, so a record that was
        ''' never saved restores a normal window.
        ''' </summary>
        Private _state As Integer = 0


        ''' <summary>
        ''' Plain accessor pair with no range check; negative and zero values are stored as given
        ''' and filtered only in LoadProperty.
        ''' </summary>
        Public Property X() As Integer
            Get
                Return _X
            End Get
            Set(ByVal Value As Integer)
                _X = Value
            End Set
        End Property

        Public Property Y() As Integer
            Get
                Return _y
            End Get
            Set(ByVal Value As Integer)
                _y = Value
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return _Width
            End Get
            Set(ByVal Value As Integer)
                _Width = Value
            End Set
        End Property

        Public Property Height() As Integer
            Get
                Return _Height
            End Get
            Set(ByVal Value As Integer)
                _Height = Value
            End Set
        End Property

        Public Property State() As Integer
            Get
                Return _state
            End Get
            Set(ByVal Value As Integer)
                _state = Value
            End Set
        End Property


        ''' <summary>
        ''' Copies the form's window state and normal bounds into this record and then persists the
        ''' whole settings file. The form is left in the Normal state when this returns.
        ''' </summary>
        Public Sub SaveProperty(ByVal f As System.Windows.Forms.Form)

            ' Must be read before the next line changes it; a maximized form gives State 2 here.
            State = CInt(f.WindowState)
            ' Switching to Normal first makes Left, Top, Width and Height below return the
            ' restored rectangle; without it a maximized form would store its screen-filling
            ' bounds.
            f.WindowState = System.Windows.Forms.FormWindowState.Normal

            X = f.Left
            Y = f.Top
            Width = f.Width
            Height = f.Height

            ' Ini.Save writes every section from memory, not just this window's keys, so any other
            ' setting changed since the last save is written at the same time.
            Ini.Save()

        End Sub

        ''' <summary>
        ''' Applies a stored record to a form. Each bound is applied only when strictly greater than
        ''' zero, so -1 (never saved or missing) and also a saved 0 leave the form's own value in
        ''' place; for example X = -1 with Y = 120 moves only the top edge. The window state is set
        ''' last, so a form restored as maximized keeps the bounds just set as its normal-size
        ''' rectangle.
        ''' </summary>
        Public Sub LoadProperty(ByVal f As System.Windows.Forms.Form)

            If 0 < X Then f.Left = X
            If 0 < Y Then f.Top = Y
            ' Width and Height follow the same test; with Load's fallbacks of 1024 and 720, a form
            ' whose size keys are missing from an existing file opens at 1024 by 720.
            If 0 < Width Then f.Width = Width
            If 0 < Height Then f.Height = Height
            f.WindowState = CType(State, System.Windows.Forms.FormWindowState)

        End Sub

        ''' <summary>
        ''' One shared record per tracked window; Windows is both the per-window record type and the
        ''' holder of these three records, which Load, Save and TakeOverOldIniFile reach through the
        ''' read-only properties below.
        ''' </summary>
        Shared _customer As New Windows
        Shared _sales As New Windows
        Shared _sFA As New Windows

        ''' <summary>
        ''' Returns the same instance every time, so callers change the shared record in place
        ''' rather than replacing it.
        ''' </summary>
        Shared ReadOnly Property Customer() As Windows
            Get
                Return _customer
            End Get
        End Property
        Shared ReadOnly Property Sales() As Windows
            Get
                Return _sales
            End Get
        End Property
        Shared ReadOnly Property SFA() As Windows
            Get
                Return _sFA
            End Get
        End Property


        '-----------------------------------------------------
        ' 項目の名前
        '-----------------------------------------------------
        Public Class Name
            '項目の名前
            Public Const SectionName As String = "Windows"

            ''' <summary>
            ''' Load and Save spell the X, Y, W and H keys of each window as literals equal to these
            ''' constants, all under the "Windows" section.
            ''' </summary>
            Public Const CustomerX As String = "CustomerX"
            Public Const CustomerY As String = "CustomerY"
            Public Const CustomerW As String = "CustomerW"
            Public Const CustomerH As String = "CustomerH"
            Public Const CustomerS As String = "CustomerS"
            Public Const SalesX As String = "SalesX"
            Public Const SalesY As String = "SalesY"
            Public Const SalesW As String = "SalesW"
            Public Const SalesH As String = "SalesH"
            Public Const SalesS As String = "SalesS"
            Public Const SFAX As String = "SFAX"
            Public Const SFAY As String = "SFAY"
            Public Const SFAW As String = "SFAW"
            Public Const SFAH As String = "SFAH"
            Public Const SFAS As String = "SFAS"
        End Class

        '-----------------------------------------------------
        ' 項目のデフォルト
        '-----------------------------------------------------
        Public Class [Default]
            ''' <summary>
            ''' When the file exists but a key is missing, Load's arguments match these values; when
            ''' no file exists Load returns early and the record fields stay at -1, so LoadProperty
            ''' leaves a form at its designer size instead of 1024 by 720.
            ''' </summary>
            Public Const CustomerX As Integer = -1
            Public Const CustomerY As Integer = -1
            Public Const CustomerW As Integer = 1024
            Public Const CustomerH As Integer = 720
            Public Const CustomerS As Integer = 0
            Public Const SalesX As Integer = -1
            Public Const SalesY As Integer = -1
            Public Const SalesW As Integer = 1024
            Public Const SalesH As Integer = 720
            Public Const SalesS As Integer = 0
            Public Const SFAX As Integer = -1
            Public Const SFAY As Integer = -1
            Public Const SFAW As Integer = 1024
            Public Const SFAH As Integer = 720
            Public Const SFAS As Integer = 0
        End Class

    End Class

    '---------------------------
    ' 顧客情報キー
    '---------------------------
    Public Class Customer

        ''' <summary>顧客マスタの新規採番コードの自動採番設定</summary>
        Shared Property NewCodeType() As Integer = 0
        ''' <summary>
        ''' Backing field for DefaultOpenTab; the shared accessor below adds no checks, and Load,
        ''' Save and Create all use 0 as its starting value.
        ''' </summary>
        Shared _defaultOpenTab As Integer = 0

        ''' <summary>顧客情報を開く時のデフォルトタブ</summary>
        Shared Property DefaultOpenTab() As Integer
            Get
                Return _defaultOpenTab
            End Get
            Set(ByVal Value As Integer)
                _defaultOpenTab = Value
            End Set
        End Property

        ''' <summary>顧客新規登録後の動作のデフォルト</summary>
        Shared _InsertedAction As Integer = 0
        Shared Property InsertedAction() As Integer
            Get
                Return _InsertedAction
            End Get
            Set(ByVal Value As Integer)
                _InsertedAction = Value
            End Set
        End Property


        ''' <summary>新規顧客作成時の検索タイプのデフォルト</summary>
        Shared _CustomerType As Integer = 0
        Shared Property CustomerType() As Integer
            Get
                Return _CustomerType
            End Get
            Set(ByVal Value As Integer)
                _CustomerType = Value
            End Set
        End Property

        ''' <summary>顧客検索ソート列</summary>
        Shared _SortColumn As String = "VAL(CUSTOMER_CODE)"
        ''' <summary>
        ''' The default is an expression string rather than a bare column name. It is written to the
        ''' file through Encrypt.b with NormalKey and read back through Encrypt.Decrypt with the
        ''' same key, so the stored text is not this literal.
        ''' </summary>
        Shared Property SortColumn() As String
            Get
                Return _SortColumn
            End Get
            Set(ByVal Value As String)
                _SortColumn = Value
            End Set
        End Property


        ''' <summary>顧客検索ソート順</summary>
        Shared _SortDirection As String = "ASC"
        ''' <summary>
        ''' Starts as "ASC"; Load puts "ASC" back whenever the decoded value is null or empty, and
        ''' does the same with the column default for SortColumn.
        ''' </summary>
        Shared Property SortDirection() As String
            Get
                Return _SortDirection
            End Get
            Set(ByVal Value As String)
                _SortDirection = Value
            End Set
        End Property

        ''' <summary>行数リミット</summary>
        Shared _RowsLimit As Integer = 1000
        ''' <summary>
        ''' The limit is 1000 here, in Default.RowsLimit, in Load's argument and in Create, so the
        ''' four must be changed together.
        ''' </summary>
        Shared Property RowsLimit() As Integer
            Get
                Return _RowsLimit
            End Get
            Set(ByVal Value As Integer)
                _RowsLimit = Value
            End Set
        End Property

        '-----------------------------------------------------
        ' 項目の名前
        '-----------------------------------------------------
        Public Class Name
            '項目の名前
            Public Const SectionName As String = "Customer"

            ''' <summary>顧客マスタの新規採番コードの自動採番設定</summary>
            Public Const NewCodeType As String = "NewCodeType"

            ''' <summary>
            ''' Keys in this section must stay distinct from the Contact keys, which Load and Save
            ''' store under the same "Customer" section.
            ''' </summary>
            Public Const DefaultOpenTab As String = "DefaultOpenTab"

            Public Const InsertedAction As String = "InsertedAction"

            Public Const CustomerType As String = "CustomerType"

            Public Const SortColumn As String = "SortColumn"

            Public Const SortDirection As String = "SortDirection"

            Public Const RowsLimit As String = "RowsLimit"

        End Class

        '-----------------------------------------------------
        ' 項目のデフォルト
        '-----------------------------------------------------
        Public Class [Default]
            ''' <summary>顧客マスタの新規採番コードの自動採番設定</summary>
            Public Const NewCodeType As Integer = 0

            ''' <summary>顧客情報を開く時のデフォルトタブ</summary>
            Public Const DefaultOpenTab As Integer = 0

            ''' <summary>顧客新規登録後の動作のデフォルト</summary>
            Public Const InsertedAction As Integer = 0

            ''' <summary>新規顧客作成時の検索タイプのデフォルト</summary>
            Public Const CustomerType As Integer = 0

            ''' <summary>顧客検索ソート列</summary>
            Public Const SortColumn As String = "VAL(CUSTOMER_CODE)"

            ''' <summary>顧客検索ソート順</summary>
            Public Const SortDirection As String = "ASC"

            ''' <summary>行数リミット</summary>
            Public Const RowsLimit As Integer = 1000
        End Class

    End Class

    '---------------------------
    ' 相手先情報キー
    '---------------------------
    Public Class Contact

        ''' <summary>連絡先検索時のデフォルト検索タイプ</summary>
        Shared _defaultSearchType As Integer = 0
        ''' <summary>
        ''' Contact's settings live in the "Customer" section of the file (see its
        ''' Name.SectionName), beside the Customer keys. This field starts at 0 while
        ''' Default.DefaultSearchType and Load's argument are 2, so the value stays 0 until Load
        ''' reads an existing file.
        ''' </summary>
        Shared Property DefaultSearchType() As Integer
            Get
                Return _defaultSearchType
            End Get
            Set(ByVal Value As Integer)
                _defaultSearchType = Value
            End Set
        End Property

        ''' <summary>連絡先編集モード</summary>
        Shared _editMode As Integer = 1
        ''' <summary>
        ''' Field, Default.EditMode, Load's argument and Create all agree on 1.
        ''' </summary>
        Shared Property EditMode() As Integer
            Get
                Return _editMode
            End Get
            Set(ByVal Value As Integer)
                _editMode = Value
            End Set
        End Property

        ''' <summary>連絡先新規時の初期値</summary>
        Shared _initialStatus As Integer = 0
        ''' <summary>
        ''' Starts at 0, matching Default.InitialStatus, Load and Create.
        ''' </summary>
        Shared Property InitialStatus() As Integer
            Get
                Return _initialStatus
            End Get
            Set(ByVal Value As Integer)
                _initialStatus = Value
            End Set
        End Property

        '-----------------------------------------------------
        ' 項目の名前
        '-----------------------------------------------------
        Public Class Name
            '項目の名前
            Public Const SectionName As String = "Customer"

            ''' <summary>連絡先検索時のデフォルト検索タイプ</summary>
            Public Const DefaultSearchType As String = "DefaultSearchType"

            ''' <summary>連絡先編集モード</summary>
            Public Const EditMode As String = "EditMode"

            ''' <summary>連絡先新規時の初期値</summary>
            Public Const InitialStatus As String = "InitialStatus"
        End Class

        '-----------------------------------------------------
        ' 項目のデフォルト
        '-----------------------------------------------------
        Public Class [Default]

            ''' <summary>連絡先検索時のデフォルト検索タイプ</summary>
            Public Const DefaultSearchType As Integer = 2

            ''' <summary>連絡先編集モード</summary>
            Public Const EditMode As Integer = 1

            ''' <summary>連絡先新規時の初期値ユーザー指定ワードのデフォルト</summary>
            Public Const InitialStatus As Integer = 0

        End Class

    End Class

    '---------------------------
    ' スケジュール情報キー
    '---------------------------
    Public Class Schedule
        ''' <summary>アラームモードの表示期間</summary>
        Shared _NaviRange As Integer = 7
        ''' <summary>
        ''' Starts at 7, matching Default and Load; TakeOverOldIniFile fills it from the old file's
        ''' AlermScope key in the Schedule section.
        ''' </summary>
        Shared Property NaviRange() As Integer
            Get
                Return _NaviRange
            End Get
            Set(ByVal Value As Integer)
                _NaviRange = Value
            End Set
        End Property

        ''' <summary>タイムライン開始時間</summary>
        Shared _TimeLineStart As Integer = 9
        ''' <summary>
        ''' TimeLineStart (9) and TimeLineEnd (18) are independent integers; nothing in this file
        ''' relates the two, and whatever the file or an older file holds is stored as is.
        ''' </summary>
        Shared Property TimeLineStart() As Integer
            Get
                Return _TimeLineStart
            End Get
            Set(ByVal Value As Integer)
                _TimeLineStart = Value
            End Set
        End Property

        ''' <summary>タイムライン終了時間</summary>
        Shared _TimeLineEnd As Integer = 18
        Shared Property TimeLineEnd() As Integer
            Get
                Return _TimeLineEnd
            End Get
            Set(ByVal Value As Integer)
                _TimeLineEnd = Value
            End Set
        End Property

        ''' <summary>起動時のビュー</summary>
        Shared _StartUpView As Integer = 1
        Shared Property StartUpView() As Integer
            Get
                Return _StartUpView
            End Get
            Set(ByVal Value As Integer)
                _StartUpView = Value
            End Set
        End Property

        ''' <summary>
        ''' True in the field, in Default, in Load's argument and in Create.
        ''' </summary>
        Shared _GetOtherSchedule As Boolean = True
        Shared Property GetOtherSchedule() As Boolean
            Get
                Return _GetOtherSchedule
            End Get
            Set(ByVal Value As Boolean)
                _GetOtherSchedule = Value
            End Set
        End Property


        ''' <summary>スケジュール表示数（時間単位）</summary>
        Shared _TimeLineWidth As Integer = 12 * 20
        ''' <summary>
        ''' 12 * 20 evaluates to 240, the same expression Default.TimeLineWidth uses.
        ''' </summary>
        Shared Property TimeLineWidth() As Integer
            Get
                Return _TimeLineWidth
            End Get
            Set(ByVal Value As Integer)
                _TimeLineWidth = Value
            End Set
        End Property

        ''' <summary>
        ''' A seven-character string carried as plain text by Load, Save and Create with no parsing
        ''' in this file.
        ''' </summary>
        Shared _WeekWidth As String = "1111111"
        Shared Property WeekWidth() As String
            Get
                Return _WeekWidth
            End Get
            Set(ByVal Value As String)
                _WeekWidth = Value
            End Set
        End Property

        ''' <summary>
        ''' Held as a string, though Default.SplitterDistance is an Integer and Load reads the key
        ''' as a Decimal. Load turns that Decimal back into text with CStr, so a stored 250 becomes
        ''' "250" and a missing key becomes "-1"; Save writes the string unchanged.
        ''' </summary>
        Shared _SplitterDistance As String = CStr(-1)
        Shared Property SplitterDistance() As String
            Get
                Return _SplitterDistance
            End Get
            Set(ByVal Value As String)
                _SplitterDistance = Value
            End Set
        End Property

        '-----------------------------------------------------
        ' 項目の名前
        '-----------------------------------------------------
        Public Class Name
            '項目の名前
            Public Const SectionName As String = "Schedule"

            ''' <summary>アラームモードの表示期間</summary>
            Public Const NaviRange As String = "NaviRange"

            ''' <summary>タイムライン開始時間</summary>
            Public Const TimeLineStart As String = "TimeLineStart"

            ''' <summary>タイムライン終了時間</summary>
            Public Const TimeLineEnd As String = "TimeLineEnd"

            ''' <summary>起動時のビュー</summary>
            Public Const StartUpView As String = "StartUpView"

            Public Const GetOtherSchedule As String = "GetOtherSchedule"

            ''' <summary>スケジュール表示数（時間単位）</summary>
            Public Const TimeLineWidth As String = "TimeLineWidth"

            ''' <summary>
            ''' Load, Save and Create use the literal "WeekWidth" under "Schedule" for this key.
            ''' </summary>
            Public Const WeekWidth As String = "WeekWidth"

            Public Const SplitterDistance As String = "SplitterDistance"
        End Class

        '-----------------------------------------------------
        ' 項目のデフォルト
        '-----------------------------------------------------
        Public Class [Default]

            ''' <summary>アラームモードの表示期間</summary>
            Public Const NaviRange As Integer = 7

            ''' <summary>タイムライン開始時間</summary>
            Public Const TimeLineStart As Integer = 9

            ''' <summary>タイムライン終了時間</summary>
            Public Const TimeLineEnd As Integer = 18

            ''' <summary>起動時のビュー</summary>
            Public Const StartUpView As Integer = 1

            Public Const GetOtherSchedule As Boolean = True

            ''' <summary>スケジュール表示数（時間単位）</summary>
            Public Const TimeLineWidth As Integer = 12 * 20

            Public Const WeekWidth As String = "1111111"

            ''' <summary>
            ''' An Integer here while the property is a String; Create writes CStr(-1), which is
            ''' "-1", for the same key.
            ''' </summary>
            Public Const SplitterDistance As Integer = -1


        End Class

    End Class

    '---------------------------
    ' 案件情報キー
    '---------------------------
    Public Class [Event]
        ''' <summary>開始日との日付範囲</summary>
        Shared _naviRange As Integer = 15
        ''' <summary>
        ''' Starts at 15, matching Default and Load; TakeOverOldIniFile reads it from the AlermScope
        ''' key of the older file's Event section.
        ''' </summary>
        Shared Property NaviRange() As Integer
            Get
                Return _naviRange
            End Get
            Set(ByVal Value As Integer)
                _naviRange = Value
            End Set
        End Property

        ''' <summary>検索開始時の検索項目</summary>
        Shared _firstCondition As Integer = 0
        ''' <summary>
        ''' The field starts at 0 but Default.FirstCondition, Load and Create use 1, so the two
        ''' differ until a file is loaded.
        ''' </summary>
        Shared Property FirstCondition() As Integer
            Get
                Return _firstCondition
            End Get
            Set(ByVal Value As Integer)
                _firstCondition = Value
            End Set
        End Property

        '-----------------------------------------------------
        ' 項目の名前
        '-----------------------------------------------------
        Public Class Name
            '項目の名前
            Public Const SectionName As String = "Event"

            ''' <summary>開始日との日付範囲</summary>
            Public Const NaviRange As String = "NaviRange"

            ''' <summary>検索開始時の検索項目</summary>
            Public Const FirstCondition As String = "FirstCondition"
        End Class

        '-----------------------------------------------------
        ' 項目のデフォルト
        '-----------------------------------------------------
        Public Class [Default]

            ''' <summary>開始日との日付範囲</summary>
            Public Const NaviRange As Integer = 15

            ''' <summary>検索開始時の検索項目</summary>
            Public Const FirstCondition As Integer = 1

        End Class

    End Class


    '---------------------------
    ' レポート情報キー
    '---------------------------
    Public Class Report

        ''' <summary>レポートに案件増加があった時に通知する</summary>
        Shared _Notify As Boolean = True
        ''' <summary>
        ''' True in the field, in Default, in Load's argument and in Create.
        ''' </summary>
        Shared Property Notify() As Boolean
            Get
                Return _Notify
            End Get
            Set(ByVal Value As Boolean)
                _Notify = Value
            End Set
        End Property

        ''' <summary>日付範囲種別</summary>
        Shared _DateRangeType As Integer = 2
        ''' <summary>
        ''' Starts at 2, the same as Default.DateRangeType, Load and Create.
        ''' </summary>
        Shared Property DateRangeType() As Integer
            Get
                Return _DateRangeType
            End Get
            Set(ByVal Value As Integer)
                _DateRangeType = Value
            End Set
        End Property

        ''' <summary>レポートの表示項目</summary>
        Shared _SearchDataFlag As Integer = Integer.MaxValue
        ''' <summary>
        ''' Integer.MaxValue is 2147483647, which has all 31 non-sign bits set; read as a flag set,
        ''' every bit is on. Load and Create use the same value, and Create writes it as
        ''' "2147483647".
        ''' </summary>
        Shared Property SearchDataFlag() As Integer
            Get
                Return _SearchDataFlag
            End Get
            Set(ByVal Value As Integer)
                _SearchDataFlag = Value
            End Set
        End Property

        ''' <summary>
        ''' False in the field, in Default, in Load's argument and in Create.
        ''' </summary>
        Shared _ShowAllDetail As Boolean = False
        Shared Property ShowAllDetail() As Boolean
            Get
                Return _ShowAllDetail
            End Get
            Set(ByVal Value As Boolean)
                _ShowAllDetail = Value
            End Set
        End Property


        '-----------------------------------------------------
        ' 項目の名前
        '-----------------------------------------------------
        Public Class Name
            '項目の名前
            Public Const SectionName As String = "Report"

            ''' <summary>レポートに案件増加があった時に通知する</summary>
            Public Const Notify As String = "Notify"

            Public Const DateRangeType As String = "DateRangeType"

            Public Const SearchDataFlag As String = "SearchDataFlag"

            Public Const ShowAllDetail As String = "ShowAllDetail"

        End Class

        '-----------------------------------------------------
        ' 項目のデフォルト
        '-----------------------------------------------------
        Public Class [Default]

            ''' <summary>レポートに案件増加があった時に通知する</summary>
            Public Const Notify As Boolean = True

            ''' <summary>日付範囲種別</summary>
            Public Const DateRangeType As Integer = 2

            ''' <summary>レポートの表示項目</summary>
            Public Const SearchDataFlag As Integer = Integer.MaxValue

            Public Const ShowAllDetail As Boolean = False

        End Class

    End Class

    '---------------------------
    ' プロジェクト情報キー
    '---------------------------
    Public Class Project

        ''' <summary>自分のプロジェクトのみを検索する</summary>
        Shared _SearchLoginUser As Boolean = True
        ''' <summary>
        ''' True in the field, in Default, in Load's argument and in Create.
        ''' </summary>
        Shared Property SearchLoginUser() As Boolean
            Get
                Return _SearchLoginUser
            End Get
            Set(ByVal Value As Boolean)
                _SearchLoginUser = Value
            End Set
        End Property

        ''' <summary>プロジェクト開始日・開始</summary>
        Shared _StartDateS As String = ""
        ''' <summary>
        ''' Both dates are kept as raw strings; nothing in this file parses or checks them, and Save
        ''' writes them back unchanged.
        ''' </summary>
        Shared Property StartDateS() As String
            Get
                Return _StartDateS
            End Get
            Set(ByVal Value As String)
                _StartDateS = Value
            End Set
        End Property

        ''' <summary>プロジェクト開始日・終了</summary>
        Shared _StartDateE As String = ""
        Shared Property StartDateE() As String
            Get
                Return _StartDateE
            End Get
            Set(ByVal Value As String)
                _StartDateE = Value
            End Set
        End Property

        '-----------------------------------------------------
        ' 項目の名前
        '-----------------------------------------------------
        Public Class Name
            '項目の名前
            Public Const SectionName As String = "Project"

            ''' <summary>自分のプロジェクトのみを検索する</summary>
            Public Const SearchLoginUser As String = "SearchLoginUser"

            ''' <summary>プロジェクト開始日・開始</summary>
            Public Const StartDateS As String = "StartDateS"

            ''' <summary>プロジェクト開始日・終了</summary>
            Public Const StartDateE As String = "StartDateE"
        End Class

        '-----------------------------------------------------
        ' 項目のデフォルト
        '-----------------------------------------------------
        Public Class [Default]

            ''' <summary>自分のプロジェクトのみを検索する</summary>
            Public Const SearchLoginUser As Boolean = True

            ''' <summary>プロジェクト開始日・開始</summary>
            Public Const StartDateS As String = ""

            ''' <summary>プロジェクト開始日・終了</summary>
            Public Const StartDateE As String = ""

        End Class

    End Class

    '---------------------------
    ' 風魔呪歌2キー
    '---------------------------
    Public Class SalesOption
        ''' <summary>メニューモードのデフォルト</summary>
        Shared _defaultMenu As Integer = 1
        ''' <summary>
        ''' Starts at 1, matching Default.DefaultMenu, Load and Create.
        ''' </summary>
        Shared Property DefaultMenu() As Integer
            Get
                Return _defaultMenu
            End Get
            Set(ByVal Value As Integer)
                _defaultMenu = Value
            End Set
        End Property

        ''' <summary>表示モードのデフォルト</summary>
        Shared _defaultDspMode As Integer = 0
        Shared Property DefaultDspMode() As Integer
            Get
                Return _defaultDspMode
            End Get
            Set(ByVal Value As Integer)
                _defaultDspMode = Value
            End Set
        End Property


        ''' <summary>
        ''' The four stamp offsets all start at 0, and each has a key in Name, a value in Default
        ''' and matching entries in Load, Save and Create.
        ''' </summary>
        Shared _defaultStampTop As Integer = 0
        Shared Property DefaultStampTop() As Integer
            Get
                Return _defaultStampTop
            End Get
            Set(ByVal Value As Integer)
                _defaultStampTop = Value
            End Set
        End Property


        Shared _defaultStampLeft As Integer = 0
        Shared Property DefaultStampLeft() As Integer
            Get
                Return _defaultStampLeft
            End Get
            Set(ByVal Value As Integer)
                _defaultStampLeft = Value
            End Set
        End Property

        Shared _defaultStampReceiptTop As Integer = 0
        Shared Property DefaultStampReceiptTop() As Integer
            Get
                Return _defaultStampReceiptTop
            End Get
            Set(ByVal Value As Integer)
                _defaultStampReceiptTop = Value
            End Set
        End Property


        Shared _defaultStampReceiptLeft As Integer = 0
        Shared Property DefaultStampReceiptLeft() As Integer
            Get
                Return _defaultStampReceiptLeft
            End Get
            Set(ByVal Value As Integer)
                _defaultStampReceiptLeft = Value
            End Set
        End Property

        ''' <summary>
        ''' Stamp size 24 appears in the field, in Default, in Load's argument and in Create.
        ''' </summary>
        Shared _defaultStampSize As Integer = 24
        Shared Property DefaultStampSize() As Integer
            Get
                Return _defaultStampSize
            End Get
            Set(ByVal Value As Integer)
                _defaultStampSize = Value
            End Set
        End Property

        Shared _defaultStamp As Boolean = True
        Shared Property DefaultStamp() As Boolean
            Get
                Return _defaultStamp
            End Get
            Set(ByVal Value As Boolean)
                _defaultStamp = Value
            End Set
        End Property

        ''' <summary>表示する日付範囲種別のデフォルト</summary>
        Shared _defaultDateRangeType As Integer = 2
        ''' <summary>
        ''' The field starts at 2, while Default.DefaultDateRangeType and Load's argument are 0, so
        ''' the value changes once an existing file is loaded.
        ''' </summary>
        Shared Property DefaultDateRangeType() As Integer
            Get
                Return _defaultDateRangeType
            End Get
            Set(ByVal Value As Integer)
                _defaultDateRangeType = Value
            End Set
        End Property

        '---------------------------
        ' 項目の名前
        '---------------------------
        Public Class Name
            ' 項目の名前
            Public Const SectionName As String = "SalesOption"

            ''' <summary>メニューモードのデフォルト</summary>
            Public Const DefaultMenu As String = "DefaultMenu"

            ''' <summary>
            ''' These key strings match the literals used under "SalesOption" in Load, Save and
            ''' Create.
            ''' </summary>
            Public Const DefaultDspMode As String = "DefaultDspMode"

            ''' <summary>スタンプの表示を行う</summary>
            Public Const DefaultStamp As String = "DefaultStamp"
            Public Const DefaultStampSize As String = "DefaultStampSize"
            Public Const DefaultStampTop As String = "DefaultStampTop"
            Public Const DefaultStampLeft As String = "DefaultStampLeft"
            Public Const DefaultStampReceiptTop As String = "DefaultStampReceiptTop"
            Public Const DefaultStampReceiptLeft As String = "DefaultStampReceiptLeft"

            ''' <summary>表示する日付範囲種別のデフォルト</summary>
            Public Const DefaultDateRangeType As String = "DefaultDateRangeType"

        End Class

        '---------------------------
        ' 項目の初期値
        '---------------------------
        Public Class [Default]
            ''' <summary>
            ''' Create writes the menu, display and stamp values as literals equal to these
            ''' constants.
            ''' </summary>
            Public Const DefaultMenu As Integer = 1
            Public Const DefaultDspMode As Integer = 0
            Public Const DefaultStamp As Boolean = True
            Public Const DefaultStampSize As Integer = 24
            Public Const DefaultStampTop As Integer = 0
            Public Const DefaultStampLeft As Integer = 0
            Public Const DefaultStampReceiptTop As Integer = 0
            Public Const DefaultStampReceiptLeft As Integer = 0
            Public Const DefaultDateRangeType As Integer = 0
        End Class

    End Class


    '---------------------------
    ' メモリへのデータの読み込み
    '---------------------------
    Public Shared Sub Load()

        ' Returns without changing anything when the file is absent, so every property keeps its
        ' field initializer; where that differs from Default (window width and height -1 instead
        ' of 1024 and 720, Contact.DefaultSearchType 0 instead of 2) the initializer is what
        ' callers see.
        If System.IO.File.Exists(MySetting.IniFilename) = False Then Exit Sub

        ' Opens the existing file; each GetValueTo* call below names a section and a key, and its
        ' third argument equals that key's Default constant.
        Dim ini As New IniStream(MySetting.IniFilename)

        ' 起動オプション
        Basic.DataBasePath = ini.GetValueToString("Basic", "DataBasePath", Basic.Default.DataBasePath)
        Basic.LastAccessFolder = ini.GetValueToString("Basic", "LastAccessFolder", Basic.Default.LastAccessFolder)
        ' Read in its stored form here and decoded only at the end of this method, so until then
        ' LastLoginUser holds the text as it appears in the file.
        Basic.LastLoginUser = ini.GetValueToString("Basic", "LastLoginUser", "Admin")
        Basic.AutoVersionCheck = ini.GetValueToBoolean("Basic", "AutoVersionCheck", True)
        Basic.ConfirmBackup = ini.GetValueToBoolean("Basic", "ConfirmBackup", True)
        Basic.LastBackupPath = ini.GetValueToString("Basic", "LastBackupPath", "")
        ' Load's argument is True, matching Default.ClosingAutoBackup, while the property
        ' initializer is False.
        Basic.ClosingAutoBackup = ini.GetValueToBoolean("Basic", "ClosingAutoBackup", True)


        ' ウィンドウ
        Windows.Customer.X = ini.GetValueToInteger("Windows", "CustomerX", -1)
        ' The same Customer record that TakeOverOldIniFile fills from an older file's Window_X and
        ' Window_Y keys.
        Windows.Customer.Y = ini.GetValueToInteger("Windows", "CustomerY", -1)
        Windows.Customer.Width = ini.GetValueToInteger("Windows", "CustomerW", 1024)
        Windows.Customer.Height = ini.GetValueToInteger("Windows", "CustomerH", 720)

        Windows.Sales.X = ini.GetValueToInteger("Windows", "SalesX", -1)
        Windows.Sales.Y = ini.GetValueToInteger("Windows", "SalesY", -1)
        Windows.Sales.Width = ini.GetValueToInteger("Windows", "SalesW", 1024)
        Windows.Sales.Height = ini.GetValueToInteger("Windows", "SalesH", 720)

        Windows.SFA.X = ini.GetValueToInteger("Windows", "SFAX", -1)
        Windows.SFA.Y = ini.GetValueToInteger("Windows", "SFAY", -1)
        Windows.SFA.Width = ini.GetValueToInteger("Windows", "SFAW", 1024)
        Windows.SFA.Height = ini.GetValueToInteger("Windows", "SFAH", 720)

        ' 顧客管理

        Customer.NewCodeType = ini.GetValueToInteger("Customer", "NewCodeType", 0)


        Customer.DefaultOpenTab = ini.GetValueToInteger("Customer", "DefaultOpenTab", 0)
        Customer.InsertedAction = ini.GetValueToInteger("Customer", "InsertedAction", 0)
        Customer.CustomerType = ini.GetValueToInteger("Customer", "CustomerType", 0)

        ' ソート
        Dim sortString As String = ini.GetValueToString("Customer", "SortColumn", "VAL(CUSTOMER_CODE)")
        ' Both sort strings are read in stored form and passed through Encrypt.Decrypt with
        ' NormalKey before assignment, the same key Save passes to Encrypt.b.
        Dim sortDirectionString As String = ini.GetValueToString("Customer", "SortDirection", "ASC")

        Customer.SortColumn = Encrypt.Decrypt(sortString, Encrypt.NormalKey)
        Customer.SortDirection = Encrypt.Decrypt(sortDirectionString, Encrypt.NormalKey)

        ' After decoding, a null or empty result falls back to the default column, so a missing
        ' key or a value that decodes to nothing still leaves "VAL(CUSTOMER_CODE)" in place.
        If String.IsNullOrEmpty(Customer.SortColumn) = True Then
            Customer.SortColumn = "VAL(CUSTOMER_CODE)"
        End If
        ' The same fallback for the direction, restoring "ASC".
        If String.IsNullOrEmpty(Customer.SortDirection) = True Then
            Customer.SortDirection = "ASC"
        End If

        ' Read as a plain integer with no lower or upper bound applied here.
        Customer.RowsLimit = ini.GetValueToInteger("Customer", "RowsLimit", 1000)

        '検索タブで採用している設定
        Contact.DefaultSearchType = ini.GetValueToInteger("Customer", "DefaultSearchType", 2)
        ' Contact's keys are read from the "Customer" section, matching Contact.Name.SectionName.
        Contact.EditMode = ini.GetValueToInteger("Customer", "EditMode", 1)
        Contact.InitialStatus = ini.GetValueToInteger("Customer", "InitialStatus", 0)

        ' スケジュール管理
        Schedule.NaviRange = ini.GetValueToInteger("Schedule", "NaviRange", 7)
        Schedule.TimeLineStart = ini.GetValueToInteger("Schedule", "TimeLineStart", 9)
        Schedule.TimeLineEnd = ini.GetValueToInteger("Schedule", "TimeLineEnd", 18)
        Schedule.StartUpView = ini.GetValueToInteger("Schedule", "StartUpView", 1)
        Schedule.GetOtherSchedule = ini.GetValueToBoolean("Schedule", "GetOtherSchedule", True)
        Schedule.WeekWidth = ini.GetValueToString("Schedule", "WeekWidth", "1111111")
        ' Read as a Decimal and stored back as text; a missing key gives -1D, which CStr turns
        ' into "-1".
        Schedule.SplitterDistance = CStr(ini.GetValueToDecimal("Schedule", "SplitterDistance", -1D))

        ' 採番管理
        [Event].NaviRange = ini.GetValueToInteger("Event", "NaviRange", 15)
        ' Event keys use the fallbacks 15 and 1, matching Event.Default.
        [Event].FirstCondition = ini.GetValueToInteger("Event", "FirstCondition", 1)

        ' レポート
        Report.Notify = ini.GetValueToBoolean("Report", "Notify", True)
        Report.DateRangeType = ini.GetValueToInteger("Report", "DateRangeType", 2)
        Report.SearchDataFlag = ini.GetValueToInteger("Report", "SearchDataFlag", Integer.MaxValue)
        ' Report keys use the same fallbacks as Report.Default, including Integer.MaxValue for
        ' SearchDataFlag.
        Report.ShowAllDetail = ini.GetValueToBoolean("Report", "ShowAllDetail", False)

        Project.SearchLoginUser = ini.GetValueToBoolean("Project", "SearchLoginUser", True)
        Project.StartDateS = ini.GetValueToString("Project", "StartDateS", "")
        Project.StartDateE = ini.GetValueToString("Project", "StartDateE", "")

        '風魔の設定を格納
        SalesOption.DefaultMenu = ini.GetValueToInteger("SalesOption", "DefaultMenu", 1)
        SalesOption.DefaultDspMode = ini.GetValueToInteger("SalesOption", "DefaultDspMode", 0)
        SalesOption.DefaultStamp = ini.GetValueToBoolean("SalesOption", "DefaultStamp", True)
        SalesOption.DefaultStampSize = ini.GetValueToInteger("SalesOption", "DefaultStampSize", 24)
        SalesOption.DefaultStampTop = ini.GetValueToInteger("SalesOption", "DefaultStampTop", 0)
        SalesOption.DefaultStampLeft = ini.GetValueToInteger("SalesOption", "DefaultStampLeft", 0)
        SalesOption.DefaultStampReceiptTop = ini.GetValueToInteger("SalesOption", "DefaultStampReceiptTop", 0)
        SalesOption.DefaultStampReceiptLeft = ini.GetValueToInteger("SalesOption", "DefaultStampReceiptLeft", 0)
        ' Falls back to 0, while the field initializer is 2.
        SalesOption.DefaultDateRangeType = ini.GetValueToInteger("SalesOption", "DefaultDateRangeType", 0)

        ' ログインユーザー
        Basic.LastLoginUser = Encrypt.Decrypt(Basic.LastLoginUser, Encrypt.NormalKey)

    End Sub

    '---------------------------
    ' メモリの設定値をiniファイルへ保存
    '---------------------------
    Public Shared Sub Save()

        ' Starts from an empty IniStream, so the stream holds only the keys added below, each
        ' built from the current in-memory values.
        Dim ini As New IniStream()

        ' 起動オプション
        ini.Add("Basic", "DataBasePath", Basic.DataBasePath)
        ini.Add("Basic", "LastAccessFolder", Basic.LastAccessFolder)
        ' Passed through Encrypt.b with NormalKey, the key Load later passes to Decrypt for this
        ' value.
        ini.Add("Basic", "LastLoginUser", Encrypt.b(Basic.LastLoginUser, Encrypt.NormalKey))
        ' CStr of a Boolean gives "True" or "False", which Load reads back with GetValueToBoolean.
        ini.Add("Basic", "AutoVersionCheck", CStr(Basic.AutoVersionCheck))
        ini.Add("Basic", "ConfirmBackup", CStr(Basic.ConfirmBackup))
        ini.Add("Basic", "LastBackupPath", Basic.LastBackupPath)
        ini.Add("Basic", "ClosingAutoBackup", CStr(Basic.ClosingAutoBackup))

        ' ウィンドウ
        ini.Add("Windows", "CustomerX", CStr(Windows.Customer.X))
        ' Each window record's X, Y, Width and Height go to the "Windows" section under the
        ' matching Name keys.
        ini.Add("Windows", "CustomerY", CStr(Windows.Customer.Y))
        ini.Add("Windows", "CustomerW", CStr(Windows.Customer.Width))
        ini.Add("Windows", "CustomerH", CStr(Windows.Customer.Height))
        ini.Add("Windows", "SalesX", CStr(Windows.Sales.X))
        ini.Add("Windows", "SalesY", CStr(Windows.Sales.Y))
        ini.Add("Windows", "SalesW", CStr(Windows.Sales.Width))
        ini.Add("Windows", "SalesH", CStr(Windows.Sales.Height))
        ini.Add("Windows", "SFAX", CStr(Windows.SFA.X))
        ini.Add("Windows", "SFAY", CStr(Windows.SFA.Y))
        ini.Add("Windows", "SFAW", CStr(Windows.SFA.Width))
        ini.Add("Windows", "SFAH", CStr(Windows.SFA.Height))


        ' 顧客管理
        ini.Add("Customer", "NewCodeType", CStr(Customer.NewCodeType))
        ini.Add("Customer", "DefaultOpenTab", CStr(Customer.DefaultOpenTab))
        ini.Add("Customer", "InsertedAction", CStr(Customer.InsertedAction))
        ini.Add("Customer", "CustomerType", CStr(Customer.CustomerType))

        ' Sort column and direction are passed through Encrypt.b with NormalKey before writing,
        ' mirroring the Decrypt calls in Load.
        Dim sortColumnString As String = Encrypt.b(Customer.SortColumn, Encrypt.NormalKey)
        Dim sortDirString As String = Encrypt.b(Customer.SortDirection, Encrypt.NormalKey)

        ini.Add("Customer", "SortColumn", sortColumnString)
        ini.Add("Customer", "SortDirection", sortDirString)

        '件数制限
        ini.Add("Customer", "RowsLimit", CStr(Customer.RowsLimit))

        '検索タブで採用している設定
        ini.Add("Customer", "DefaultSearchType", CStr(Contact.DefaultSearchType))
        ' Contact's keys are written into the "Customer" section so that Load finds them there.
        ini.Add("Customer", "EditMode", CStr(Contact.EditMode))
        ini.Add("Customer", "InitialStatus", CStr(Contact.InitialStatus))

        ' スケジュール管理
        ini.Add("Schedule", "NaviRange", CStr(Schedule.NaviRange))
        ini.Add("Schedule", "TimeLineStart", CStr(Schedule.TimeLineStart))
        ini.Add("Schedule", "TimeLineEnd", CStr(Schedule.TimeLineEnd))
        ini.Add("Schedule", "StartUpView", CStr(Schedule.StartUpView))
        ini.Add("Schedule", "GetOtherSchedule", CStr(Schedule.GetOtherSchedule))
        ini.Add("Schedule", "WeekWidth", Schedule.WeekWidth)
        ' Written as the stored string without conversion; Load parses it as a Decimal.
        ini.Add("Schedule", "SplitterDistance", Schedule.SplitterDistance)

        ' 採番管理
        ini.Add("Event", "NaviRange", CStr([Event].NaviRange))
        ini.Add("Event", "FirstCondition", CStr([Event].FirstCondition))

        ' レポート
        ini.Add("Report", "Notify", CStr(Report.Notify))
        ini.Add("Report", "DateRangeType", CStr(Report.DateRangeType))
        ini.Add("Report", "SearchDataFlag", CStr(Report.SearchDataFlag))
        ini.Add("Report", "ShowAllDetail", CStr(Report.ShowAllDetail))

        ' プロジェクト
        ini.Add("Project", "SearchLoginUser", CStr(Project.SearchLoginUser))
        ini.Add("Project", "StartDateS", Project.StartDateS)
        ini.Add("Project", "StartDateE", Project.StartDateE)

        ' SalesOption keys are written in the same order and with the same names that Load reads.
        ini.Add("SalesOption", "DefaultMenu", CStr(SalesOption.DefaultMenu))
        ini.Add("SalesOption", "DefaultDspMode", CStr(SalesOption.DefaultDspMode))
        ini.Add("SalesOption", "DefaultStamp", CStr(SalesOption.DefaultStamp))
        ini.Add("SalesOption", "DefaultStampSize", CStr(SalesOption.DefaultStampSize))
        ini.Add("SalesOption", "DefaultStampTop", CStr(SalesOption.DefaultStampTop))
        ini.Add("SalesOption", "DefaultStampLeft", CStr(SalesOption.DefaultStampLeft))
        ini.Add("SalesOption", "DefaultStampReceiptTop", CStr(SalesOption.DefaultStampReceiptTop))
        ini.Add("SalesOption", "DefaultStampReceiptLeft", CStr(SalesOption.DefaultStampReceiptLeft))
        ini.Add("SalesOption", "DefaultDateRangeType", CStr(SalesOption.DefaultDateRangeType))

        ' If the file does not exist, an empty one is created first and the writer is closed at
        ' once by the Using block, so the path exists when ini.Save runs.
        If System.IO.File.Exists(MySetting.IniFilename) = False Then
            Using sr As New System.IO.StreamWriter(MySetting.IniFilename)
            End Using
        End If

        ini.Save(MySetting.IniFilename)

    End Sub

    ''' <summary>デフォルトでiniファイルを作成する</summary>
    Public Shared Sub Create()

        ' Builds a file from fixed starting values rather than from memory, except that
        ' AutoVersionCheck, ConfirmBackup, LastBackupPath and ClosingAutoBackup are taken from the
        ' current Basic properties. In-memory values are not changed, so a caller who wants them
        ' to match the new file calls Load afterwards.
        Dim ini As New IniStream()

        ' 起動オプション
        ini.Add("Basic", "DataBasePath", Basic.Default.DataBasePath)
        ini.Add("Basic", "LastAccessFolder", Basic.Default.LastAccessFolder)
        ' The literal "Admin" is passed through Encrypt.b with NormalKey, the same handling Save
        ' gives LastLoginUser.
        ini.Add("Basic", "LastLoginUser", Encrypt.b("Admin", Encrypt.NormalKey))
        ini.Add("Basic", "AutoVersionCheck", CStr(Basic.AutoVersionCheck))
        ini.Add("Basic", "ConfirmBackup", CStr(Basic.ConfirmBackup))
        ini.Add("Basic", "LastBackupPath", Basic.LastBackupPath)
        ini.Add("Basic", "ClosingAutoBackup", CStr(Basic.ClosingAutoBackup))

        ' ウィンドウ
        ini.Add("Windows", "CustomerX", CStr(-1))
        ini.Add("Windows", "CustomerY", CStr(-1))
        ini.Add("Windows", "CustomerW", CStr(1024))
        ini.Add("Windows", "CustomerH", CStr(720))
        ini.Add("Windows", "SalesX", CStr(-1))
        ini.Add("Windows", "SalesY", CStr(-1))
        ini.Add("Windows", "SalesW", CStr(1024))
        ini.Add("Windows", "SalesH", CStr(720))
        ini.Add("Windows", "SFAX", CStr(-1))
        ini.Add("Windows", "SFAY", CStr(-1))
        ini.Add("Windows", "SFAW", CStr(1024))
        ini.Add("Windows", "SFAH", CStr(720))


        '顧客管理タブInit
        ini.Add("Customer", "NewCodeType", CStr(0))

        ini.Add("Customer", "DefaultOpenTab", CStr(0))
        ini.Add("Customer", "InsertedAction", CStr(0))
        ini.Add("Customer", "CustomerType", CStr(0))

        ' ソートInit
        Dim sortColumnString As String = Encrypt.b("VAL(CUSTOMER_CODE)", Encrypt.NormalKey)
        ' Sort defaults are passed through Encrypt.b with NormalKey, so Load's Decrypt step
        ' handles them like values written by Save.
        Dim sortDirString As String = Encrypt.b("ASC", Encrypt.NormalKey)

        ini.Add("Customer", "SortColumn", sortColumnString)
        ini.Add("Customer", "SortDirection", sortDirString)

        ini.Add("Customer", "RowsLimit", CStr(1000))

        '連絡先タブInit
        ini.Add("Customer", "DefaultSearchType", CStr(2))
        ' Contact's starting values go into the "Customer" section, beside the Customer keys.
        ini.Add("Customer", "EditMode", CStr(1))
        ini.Add("Customer", "InitialStatus", CStr(0))

        ' スケジュール管理
        ini.Add("Schedule", "NaviRange", CStr(7))
        ini.Add("Schedule", "TimeLineStart", CStr(9))
        ini.Add("Schedule", "TimeLineEnd", CStr(18))
        ini.Add("Schedule", "StartUpView", CStr(1))
        ini.Add("Schedule", "GetOtherSchedule", CStr(True))
        ini.Add("Schedule", "WeekWidth", "1111111")
        ' CStr(-1) gives "-1", which Load reads back as a Decimal.
        ini.Add("Schedule", "SplitterDistance", CStr(-1))

        ' 採番管理
        ini.Add("Event", "NaviRange", CStr(15))
        ini.Add("Event", "FirstCondition", CStr(1))

        ' レポート
        ini.Add("Report", "Notify", CStr(True))
        ini.Add("Report", "DateRangeType", CStr(2))
        ini.Add("Report", "SearchDataFlag", CStr(Integer.MaxValue))
        ini.Add("Report", "ShowAllDetail", CStr(False))

        ' プロジェクト
        ini.Add("Project", "SearchLoginUser", CStr(True))
        ini.Add("Project", "StartDateS", "")
        ini.Add("Project", "StartDateE", "")

        '風魔の設定を格納
        ini.Add("SalesOption", "DefaultMenu", CStr(1))
        ini.Add("SalesOption", "DefaultDspMode", CStr(0))
        ini.Add("SalesOption", "DefaultStamp", CStr(True))
        ini.Add("SalesOption", "DefaultStampSize", CStr(24))
        ini.Add("SalesOption", "DefaultStampTop", CStr(0))
        ini.Add("SalesOption", "DefaultStampLeft", CStr(0))
        ini.Add("SalesOption", "DefaultStampReceiptTop", CStr(0))
        ini.Add("SalesOption", "DefaultStampReceiptLeft", CStr(0))

        ' Unlike Save, no empty file is created before this call.
        ini.Save(MySetting.IniFilename)

    End Sub

    ''' <summary>
    ''' 旧Managerのiniファイルから新しい風魔に引き継ぐ
    ''' </summary>
    ''' <param name="old_name"></param>
    ''' <remarks></remarks>
    Public Shared Sub TakeOverOldIniFile(ByVal old_name As String)

        '引き継ぎファイルが見つからない
        If System.IO.File.Exists(old_name) = False Then Return

        ' Opens an older settings file and copies a few keys into memory: LastAccessDBPath becomes
        ' DataBasePath, Window_X and Window_Y become the Customer window position,
        ' RestoreLastCustomerCode becomes NewCodeType, and each AlermScope becomes a NaviRange.
        ' When the file is missing the method returns before reading or writing anything.
        Dim ini As New IniStream(old_name)

        '古い値を読み込む
        Dim old_DB_path As String = ini.GetValueToString("System", "LastAccessDBPath", MySetting.ApplicationFolder & "\" & My.Application.Info.AssemblyName & ".dat")
        ' The fallback path is built the same way as Basic.Default.DataBasePath.
        Basic.DataBasePath = old_DB_path
        Basic.LastAccessFolder = ini.GetValueToString("System", "LastAccessFolder", "")
        Windows.Customer.X = ini.GetValueToInteger("System", "Window_X", -1)
        Windows.Customer.Y = ini.GetValueToInteger("System", "Window_Y", -1)
        Customer.NewCodeType = ini.GetValueToInteger("Customer", "RestoreLastCustomerCode", 0)

        ' The Schedule and Event AlermScope keys feed the two NaviRange settings, with 7 and 15 as
        ' their fallbacks.
        Schedule.NaviRange = ini.GetValueToInteger("Schedule", "AlermScope", 7)
        Schedule.TimeLineStart = ini.GetValueToInteger("Schedule", "TimeLineStart", 9)
        Schedule.TimeLineEnd = ini.GetValueToInteger("Schedule", "TimeLineEnd", 18)
        ' Save below then writes all of memory, so any setting not copied here is written with
        ' whatever value it already holds, from Load or from its initializer.
        [Event].NaviRange = ini.GetValueToInteger("Event", "AlermScope", 15)

        '新規ファイルへ書き込む
        Save()

    End Sub

    '---------------------------------------------
    ' 隠しファイル群へ保存
    '---------------------------------------------
    Public Shared Sub HiddenSave()

        ' The license file's folder is created if it doesn't exist before the file itself is
        ' checked.
        Dim fi As New System.IO.FileInfo(MySetting.LicenseFileName)
        If fi.Directory.Exists = False Then fi.Directory.Create()

        ' Only on first use is the file created empty, using MySetting.ShiftJisEncoding, and only
        ' then is the access rule below added.
        If fi.Exists = False Then
            Using fc As New System.IO.StreamWriter(MySetting.LicenseFileName, False, MySetting.ShiftJisEncoding)
            End Using
            Try
                Dim fs As System.Security.AccessControl.FileSecurity = fi.GetAccessControl()
                ' Adds an allow rule giving the Everyone group full control, so accounts other
                ' than the one that created the file can also read and rewrite it.
                Dim fsar As New System.Security.AccessControl.FileSystemAccessRule( _
                    "Everyone", _
                    System.Security.AccessControl.FileSystemRights.FullControl, _
                    System.Security.AccessControl.AccessControlType.Allow)
                fs.AddAccessRule(fsar)
                fi.SetAccessControl(fs)
            Catch ex As Exception
                ' Rethrows the original exception unchanged, so a failure to set the access rule
                ' stops HiddenSave before any value is written.
                Throw
            End Try
        End If

        ' Opens the license file with what it already holds, then sets two values under the
        ' "Error" section as Report1 and Report2.
        Dim ini As New Dsr.IO.IniStream(MySetting.LicenseFileName)
        ' Both values pass through Encrypt.b with the computer name as key, and HiddenLoad passes
        ' whatever My.Computer.Name is at load time to Decrypt.
        ini.Add("Error", "Report1", Encrypt.b(Basic.LicenseCode, My.Computer.Name))
        ini.Add("Error", "Report2", Encrypt.b(Basic.SerialCode, My.Computer.Name))
        ini.Save("")

    End Sub

    '---------------------------------------------
    ' 隠しファイル群から読み込み
    '---------------------------------------------
    Public Shared Sub HiddenLoad()

        ' Returns with LicenseCode and SerialCode untouched when no license file exists.
        If System.IO.File.Exists(MySetting.LicenseFileName) = False Then Exit Sub

        Dim ini As New IniStream(MySetting.LicenseFileName)
        ' Read in stored form, then decoded below with the current computer name.
        Basic.LicenseCode = ini.GetValueToString("Error", "Report1", "")
        Basic.SerialCode = ini.GetValueToString("Error", "Report2", "")

        Basic.LicenseCode = Encrypt.Decrypt(Basic.LicenseCode, My.Computer.Name)
        Basic.SerialCode = Encrypt.Decrypt(Basic.SerialCode, My.Computer.Name)

        Dim checkValue As String = "2223"
        Dim encodedValue As String = Encrypt.b(checkValue, My.Computer.Name)
        ' LicenseCode is kept only when the decoded text is exactly 24 characters long, otherwise
        ' it is cleared; this runs on every load, so a value that decodes to another length is
        ' discarded.
        If Basic.LicenseCode.Length <> 24 Then Basic.LicenseCode = ""
        ' SerialCode is kept only when IsNumeric accepts it; for example "12345" is kept while
        ' "12A45" is cleared.
        If IsNumeric(Basic.SerialCode) = False Then Basic.SerialCode = ""

    End Sub

End Class
End Namespace
