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
        Application.Run(MySetting.MainForm)
    End Sub

End Module
