Imports Dsr.DB

''' <summary>The start: the database at Ini.Basic.DataBasePath (created from the schema when missing), and
''' the start-up password of M_INFO.</summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartCreatesTheDataBase_NextStartFindsWhatWasSaved()
        Dim path As String = IO.Path.Combine(MySetting.ApplicationFolder, "start.dat")
        If IO.File.Exists(path) Then IO.File.Delete(path)
        Ini.Basic.DataBasePath = path
        Assert.True(Program.OpenDataBase())
        Assert.True(IO.File.Exists(path))
        TestDataBase.Insert("M_HOLIDAY", "HOLIDAY_DATE", "20240211", "HOLIDAY_NAME", "建国記念の日", "HOLIDAY_TYPE", 0)

        Ini.Basic.DataBasePath = ""
        Ini.Load()
        Assert.True(Program.OpenDataBase())
        Assert.Equal("建国記念の日", Utility.Holiday.Names(#2/11/2024#))
    End Sub

    ''' <summary>Sets the start-up password of the database the program works on.</summary>
    Private Shared Sub SetPassword(ByVal password As String)
        Dim values As New Dictionary(Of String, Object)
        values("PASSWORD") = password
        Using mdb As New MDBAssist(MDBAssist.OpenMode.Transaction)
            mdb.UpdateData("M_INFO", values, "", True, False)
            mdb.Commit()
        End Using
    End Sub

    Private Shared Sub Enter(ByVal dlg As DialogConfirmPassword, ByVal password As String)
        FormRunner.Field(Of TextBox)(dlg, "txtPassword").Text = password
        FormRunner.Field(Of Button)(dlg, "btnOK").PerformClick()
    End Sub

    ''' <summary>The wrong one is answered with a message and the dialog stays; the right one starts.</summary>
    <Fact>
    Public Sub Password_AWrongOneIsRefused_TheRightOneStarts()
        TestDataBase.Create("password")
        SetPassword("himitsu")
        Using driver As New DialogDriver(Of DialogConfirmPassword)(DialogResult.OK,
                                                                     Sub(dlg)
                                                                         Enter(dlg, "wrong")
                                                                         Enter(dlg, "himitsu")
                                                                     End Sub)
            Assert.True(Program.OpenDataBase())
            Assert.Equal(1, driver.Asked)
        End Using
    End Sub

    ''' <summary>Cancel: the exit notice, and the program ends.</summary>
    <Fact>
    Public Sub Password_CancelEndsTheProgram()
        TestDataBase.Create("password")
        SetPassword("himitsu")
        Using driver As New DialogDriver(Of DialogConfirmPassword)(DialogResult.OK,
                                                                     Sub(dlg) FormRunner.Field(Of Button)(dlg, "btnCancel").PerformClick())
            Assert.False(Program.OpenDataBase())
            Assert.Equal(1, driver.Asked)
        End Using
    End Sub

End Class
