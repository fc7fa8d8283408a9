' Holds the application's fixed settings as shared read-only paths, encodings and names, plus a
' few shared flags such as trial mode, forced exit and the main form. The shared constructor
' builds every path once, before any member is first used, from the program folder and the
' per-user and all-users application data folders, and it creates the per-user folder. AddHistory
' and GetHistories keep a list of database paths, most recent first, in a UTF-8 text file inside
' that folder, one path per line.
Imports System
Imports System.IO
Imports System.IO.File
Imports System.Text
Imports Dsr.DB
Imports System.Runtime.InteropServices

#If Not CONFIG = "Debug" Then
Imports System.Security.Permissions
#End If
Imports System.Web
Imports System.Collections.Generic

Namespace Utility
    Public Class MySetting
        Private Shared _programFolder As String = ""
        Private Shared _applicationFolder As String = ""
        Private Shared _commonApplicationFolder As String = ""
        Private Shared _shiftJisEncoding As Encoding = Nothing
        Private Shared _utf8Encoding As Encoding = Nothing
        Private Shared _iconFilename As String = ""
        Private Shared _iniFilename As String = ""
        Private Shared _whiteDataBaseFilename As String = ""
        Private Shared _OldDataBase As String = ""
        Private Shared _productCode As String = ""
        ''' <summary>
        ''' Starts at 1 and changes only through the DownloadType setter.
        ''' </summary>
        Private Shared _downLoadType As Integer = 1
        Private Shared _showErrorMessage As Boolean = True
        Private Shared _defaultDataBasePath As String = ""
        Private Shared _licenseFilenName As String = ""
        Private Shared _isTrial As Boolean = False
        Private Shared _trialLimitRegistry As String = ""
        Private Shared _applicationName As String = ""
        Private Shared _forceExit As Boolean = False
        Private Shared _mainForm As Form = Nothing
        Private Shared _takeOverFileName As String = ""

        ''' <summary>
        ''' Fixed earliest date exposed through MinDate; it is set here and only read afterwards.
        ''' </summary>
        Private Shared _MinDate As DateTime = New DateTime(1868, 9, 8, 0, 0, 0, 0)

        Shared Sub New()
            ' Folder of the running executable; only the icon path is built from it, while data
            ' files go to the per-user folder.
            _programFolder = My.Application.Info.DirectoryPath
            _shiftJisEncoding = System.Text.Encoding.GetEncoding("Shift-JIS")
            ' UTF-8 without a byte order mark, so files written with it begin directly with their
            ' first line of text.
            _utf8Encoding = New UTF8Encoding(False)

            '特殊フォルダをEnvironment.SpecialFolderから得る
            _commonApplicationFolder = _
                Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\FENSAVEX\"
            'CommonApplicationData
            '共通のアプリケーション データのディレクトリ。複数のユーザーのすべてのユーザー間で共有さ
            '                       れているアプリケーション データの場所に使用します。
            'typical path is C:\Documents and Settings\All Users\Application Data.

            _trialLimitRegistry = "SOFTWARE\FENSAVEX\"

            _applicationFolder = _
                Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\FENSAVEX\"
            'ApplicationData
            'ローミング ユーザー用のアプリケーション固有データが格納されている基本ディレクトリ。
            'typical path is C:\Documents and Settings\username\Application Data.

            _productCode = "af0a264d-0c08-40a9-90e3-b29750457212"
            ' The name must be assigned before the next three lines, which read it through
            ' ApplicationName to append it to both folders and to the registry path.
            _applicationName = "CM2Business"
            _commonApplicationFolder &= ApplicationName
            _applicationFolder &= ApplicationName
            _trialLimitRegistry &= ApplicationName

            ' The license file sits in the all-users folder, so every account shares it, while the
            ' takeover file is kept per user.
            _licenseFilenName = CommonApplicationFolder & "\.errorlog"
            _takeOverFileName = ApplicationFolder & "\takeover.bin"

            ' Only the per-user folder is created here; the ini, database and history paths below
            ' all point inside it, so writing any of them depends on this folder existing.
            If Not Directory.Exists(ApplicationFolder) Then
                Directory.CreateDirectory(ApplicationFolder)
            End If

            ' The ini, icon and default database names all follow the assembly name, so renaming
            ' the assembly changes all three paths.
            _iniFilename = ApplicationFolder & "\" & My.Application.Info.AssemblyName & ".ini"
            _iconFilename = ProgramFolder & "\" & My.Application.Info.AssemblyName & ".ico"

            _OldDataBase = ApplicationFolder & "\OldDataBase.dll"
            _whiteDataBaseFilename = ApplicationFolder & "\WhiteDataBase.dll"

            _defaultDataBasePath = ApplicationFolder & "\" & My.Application.Info.AssemblyName & ".dat"
        End Sub

        ''' <summary>
        ''' Moves newPath to the top of the history. It reads every line of the history file, drops
        ''' the first entry equal to newPath, inserts newPath at index 0, trims the list to five
        ''' entries and rewrites the whole file. For example, A,B,C,D,E with C added becomes
        ''' C,A,B,D,E, and with F added it becomes F,A,B,C,D.
        ''' </summary>
        Public Shared Sub AddHistory(ByVal newPath As String)
            Dim _lst As New List(Of String)

            If File.Exists(DataBaseHistoryFileName) Then
                Dim sr As StreamReader = Nothing
                Dim s As String
                Try
                    sr = New StreamReader(DataBaseHistoryFileName, Utf8Encoding)

                    ' Every line is kept, including empty ones, so blank lines in the file count
                    ' toward the five entries.
                    While Not sr.EndOfStream
                        s = sr.ReadLine
                        _lst.Add(s)
                    End While
                Finally
                    ' sr stays Nothing if the StreamReader constructor throws, so this check skips
                    ' closing a reader that was never opened; the exception still reaches the
                    ' caller.
                    If Not sr Is Nothing Then
                        sr.Close()
                    End If
                End Try
            End If

            ' The comparison is an exact, case-sensitive string match, so paths that differ only
            ' in letter case are stored as separate entries.
            If _lst.Contains(newPath) Then
                _lst.Remove(newPath)
            End If

            _lst.Insert(0, newPath)
            ' Removing index 5 again and again drops everything after the fifth entry, keeping the
            ' five most recent paths.
            While _lst.Count > 5
                _lst.RemoveAt(5)
            End While

            Dim writer As StreamWriter = Nothing
            Try
                ' False means overwrite, so the file is replaced by the trimmed list rather than
                ' appended to.
                writer = New StreamWriter(DataBaseHistoryFileName, False, Utf8Encoding)
                For Each s As String In _lst
                    writer.WriteLine(s)
                Next
            Finally
                If Not writer Is Nothing Then
                    writer.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Returns the stored paths in file order, which AddHistory keeps most recent first, and
        ''' returns an empty list when the history file does not exist.
        ''' </summary>
        Public Shared Function GetHistories() As IEnumerable(Of String)
            Dim _lst As New List(Of String)

            If File.Exists(DataBaseHistoryFileName) Then
                Dim sr As StreamReader = Nothing
                Try
                    sr = New StreamReader(DataBaseHistoryFileName, Utf8Encoding)

                    While Not sr.EndOfStream
                        Dim s As String = sr.ReadLine
                        _lst.Add(s)
                    End While
                Finally
                    If Not sr Is Nothing Then
                        sr.Close()
                    End If
                End Try
            End If


            Return _lst
        End Function

        Public Shared ReadOnly Property ProgramFolder() As String
            Get
                Return _programFolder
            End Get
        End Property

        Public Shared ReadOnly Property ApplicationFolder() As String
            Get
                Return _applicationFolder
            End Get
        End Property

        Public Shared ReadOnly Property ApplicationName() As String
            Get
                Return _applicationName
            End Get
        End Property

        Public Shared ReadOnly Property CommonApplicationFolder() As String
            Get
                Return _commonApplicationFolder
            End Get
        End Property

        Public Shared ReadOnly Property ShiftJisEncoding() As Encoding
            Get
                Return _shiftJisEncoding
            End Get
        End Property

        Public Shared ReadOnly Property Utf8Encoding() As Encoding
            Get
                Return _utf8Encoding
            End Get
        End Property

        Public Shared ReadOnly Property IconFilename() As String
            Get
                Return _iconFilename
            End Get
        End Property

        Public Shared ReadOnly Property IniFilename() As String
            Get
                Return _iniFilename
            End Get
        End Property

        ''' <summary>
        ''' Returned as a bare file name with no folder, unlike the other path properties.
        ''' </summary>
        Public Shared ReadOnly Property AddressFilename() As String
            Get
                Return "KEN_ALL.CSV"
            End Get
        End Property

        Public Shared ReadOnly Property WhiteDataBaseFilename() As String
            Get
                Return _whiteDataBaseFilename
            End Get
        End Property

        Public Shared ReadOnly Property OldDataBase() As String
            Get
                Return _OldDataBase
            End Get
        End Property

        Public Shared ReadOnly Property DefaultDataBaseFilename() As String
            Get
                Return _defaultDataBasePath
            End Get
        End Property

        Public Shared ReadOnly Property ProductCode() As String
            Get
                Return _productCode
            End Get
        End Property

        ''' <summary>
        ''' Recomputed on every read by passing the two embedded strings to Encrypt.Decrypt; the
        ''' result is not cached.
        ''' </summary>
        Public Shared ReadOnly Property DataBasePassword() As String
            Get
                Dim s As String = ("<ENCRYPTED_DATABASE_PASSWORD>")
                Dim key As String = ("<DATABASE_PASSWORD_KEY>")

                Return Encrypt.Decrypt(s, key)
            End Get
        End Property

        Public Shared Property DownloadType() As Integer
            Get
                Return _downLoadType
            End Get
            Set(ByVal value As Integer)
                _downLoadType = value
            End Set
        End Property
        Public Shared Property ShowErrorMessage() As Boolean
            Get
                Return _showErrorMessage
            End Get
            Set(ByVal value As Boolean)
                _showErrorMessage = value
            End Set
        End Property

        Public Shared ReadOnly Property LicenseFileName() As String
            Get
                Return _licenseFilenName
            End Get
        End Property

        Public Shared Property IsTrial() As Boolean
            Get
                Return _isTrial
            End Get
            Set(ByVal value As Boolean)
                _isTrial = value
            End Set
        End Property

        Public Shared ReadOnly Property TrialLimitRegistry() As String
            Get
                Return _trialLimitRegistry
            End Get
        End Property

        Public Shared Property ForceExit() As Boolean
            Get
                Return _forceExit
            End Get
            Set(ByVal value As Boolean)
                _forceExit = value
            End Set
        End Property

        ''' <summary>
        ''' Stays Nothing until a caller assigns it.
        ''' </summary>
        Public Shared Property MainForm() As Form
            Get
                Return _mainForm
            End Get
            Set(ByVal value As Form)
                _mainForm = value
            End Set
        End Property

        Public Shared ReadOnly Property TakeOverFileName() As String
            Get
                Return _takeOverFileName
            End Get
        End Property

        ''' <summary>
        ''' Computed on each read from ApplicationFolder rather than stored. AddHistory and
        ''' GetHistories both use this same file.
        ''' </summary>
        Public Shared ReadOnly Property DataBaseHistoryFileName() As String
            Get
                Return ApplicationFolder & "\dbhistory.list"
            End Get
        End Property


        Public Shared ReadOnly Property MinDate() As DateTime
            Get
                Return _MinDate
            End Get
        End Property
    End Class
End Namespace
