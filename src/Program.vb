Imports TelreLin.Utility

''' <summary>The program's start: the settings, then the main window.</summary>
Public Module Program

    <STAThread()>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        If Not System.IO.File.Exists(MySetting.IniFilename) Then Ini.Create()
        Ini.Load()

        MySetting.MainForm = New FormMain()
        AddHandler MySetting.MainForm.Shown, Sub() CheckUpdateOnStart(MySetting.MainForm)
        Application.Run(MySetting.MainForm)
    End Sub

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
