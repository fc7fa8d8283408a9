''' <summary>The settings round trip that the start and the main window rest on.</summary>
Public Class IniTests

    <Fact>
    Public Sub SaveThenLoad_BringsBackEveryValue_IncludingTheEncodedOnes()
        ' Each value is set, saved, cleared and loaded again, so every assertion below can only
        ' pass if Load read it from the file.
        Ini.Basic.LastLoginUser = "yamada"
        Ini.Customer.SortColumn = "CUSTOMER_KANA"
        Ini.Customer.SortDirection = "DESC"
        Ini.Customer.RowsLimit = 250
        Ini.Windows.Customer.X = 40
        Ini.Schedule.SplitterDistance = "250"
        Ini.Save()

        Ini.Basic.LastLoginUser = ""
        Ini.Customer.SortColumn = ""
        Ini.Customer.SortDirection = ""
        Ini.Customer.RowsLimit = 0
        Ini.Windows.Customer.X = 0
        Ini.Schedule.SplitterDistance = ""
        Ini.Load()

        Assert.Equal("yamada", Ini.Basic.LastLoginUser)
        Assert.Equal("CUSTOMER_KANA", Ini.Customer.SortColumn)
        Assert.Equal("DESC", Ini.Customer.SortDirection)
        Assert.Equal(250, Ini.Customer.RowsLimit)
        Assert.Equal(40, Ini.Windows.Customer.X)
        Assert.Equal("250", Ini.Schedule.SplitterDistance)
        ' The saved file must not hold the login name as written, so Save encodes that value and
        ' Load decodes it.
        Assert.DoesNotContain("yamada", IO.File.ReadAllText(MySetting.IniFilename))
    End Sub

    <Fact>
    Public Sub Create_WritesTheDefaultsThatLoadReadsBack()
        Ini.Create()
        ' Cleared in memory after Create so that the default sort column below has to come back
        ' from the file.
        Ini.Customer.SortColumn = ""
        Ini.Load()
        Assert.Equal("Admin", Ini.Basic.LastLoginUser)
        Assert.Equal("VAL(CUSTOMER_CODE)", Ini.Customer.SortColumn)
        Assert.Equal(1000, Ini.Customer.RowsLimit)
    End Sub

End Class
