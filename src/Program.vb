Imports TelreLin.Utility

''' <summary>The program's start: the settings, the database, the login, then the main window and the update check.</summary>
Public Module Program

    <STAThread()>
    Public Sub Main()
        UseYenSign()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        If Not System.IO.File.Exists(MySetting.IniFilename) Then Ini.Create()
        Ini.Load()
        If Not OpenDataBase() Then Return

        ' The login, when a user other than the admin can log in; cancelling it ends the program.
        ' Else the built-in admin starts, with its name from its row.
        If DialogLogin.ExistLoginUser() Then
            Using dlg As New DialogLogin()
                If dlg.ShowDialog() <> DialogResult.OK Then Return
            End Using
        Else
            User.Current.Reload()
        End If

        MySetting.MainForm = New FormMain()
        AddHandler MySetting.MainForm.Shown, Sub() CheckUpdateOnStart(MySetting.MainForm)
        Application.Run(MySetting.MainForm)
    End Sub

    ''' <summary>
    ''' Mono's ja-JP writes currency with the full-width ￥ (U+FFE5), which the Shift_JIS CSV files cannot
    ''' hold; Windows, which the program was written for, writes ¥ (U+00A5).
    ''' </summary>
    Public Sub UseYenSign()
        Dim c As Globalization.CultureInfo = CType(Globalization.CultureInfo.CurrentCulture.Clone(), Globalization.CultureInfo)
        If c.NumberFormat.CurrencySymbol <> ChrW(&HFFE5) Then Return
        c.NumberFormat.CurrencySymbol = ChrW(&HA5)
        Threading.Thread.CurrentThread.CurrentCulture = c
        Globalization.CultureInfo.DefaultThreadCurrentCulture = c
    End Sub

    ''' <summary>
    ''' Opens the database at Ini.Basic.DataBasePath, creating it from the schema when the file does not
    ''' exist, loads the holidays and asks the database's start-up password (M_INFO) when it has one.
    ''' False when the program must end.
    ''' </summary>
    Public Function OpenDataBase() As Boolean
        If System.IO.File.Exists(Ini.Basic.DataBasePath) Then
            Dsr.DB.MDBAssist.DataBasePath = Ini.Basic.DataBasePath
        ElseIf Not DataBase.CreateNewDataBase(Ini.Basic.DataBasePath) Then
            Return False
        End If
        Holiday.Reload()

        DialogConfirmPassword.ReloadPassword()
        Using dlg As New DialogConfirmPassword()
            If dlg.HasPassword AndAlso dlg.ShowDialog() <> DialogResult.OK Then Return False
        End Using
        Return True
    End Function

    ''' <summary>
    ''' 起動時のアップデートチェック（Ini.Basic.AutoVersionCheck）：新しいバージョンがあるときだけ知らせ、
    ''' 失敗は知らせない
    ''' </summary>
    Public Sub CheckUpdateOnStart(ByVal owner As Form)
        If Not Ini.Basic.AutoVersionCheck Then Return
        If ComUpdate.CheckUpdate <> ComUpdate.CheckUpdateResult.Update Then Return
        Using u As New DialogUpdateConfirm(ComUpdate.DownLoadUrl)
            u.ShowDialog(owner)
        End Using
    End Sub

End Module
