Imports TelreLin.Utility

''' <summary>The program's start: the settings, the database, then the main window.</summary>
Public Module Program

    <STAThread()>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        If Not System.IO.File.Exists(MySetting.IniFilename) Then Ini.Create()
        Ini.Load()
        If Not OpenDataBase() Then Return

        MySetting.MainForm = New FormMain()
        Application.Run(MySetting.MainForm)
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

End Module
