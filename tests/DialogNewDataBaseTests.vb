Imports Dsr.DB

''' <summary>DialogNewDataBase (ファイル → データベース操作): create, copy, switch, and its checks.</summary>
Public Class DialogNewDataBaseTests

    ''' <summary>Opens the dialog, chooses a method (0 = none) and a path, runs, and returns how the dialog
    ''' ended (it is closed if it stayed open); the message boxes get answers.</summary>
    Private Shared Function Run(ByVal method As Integer, ByVal path As String, ByVal answers() As DialogResult, ByRef messages As List(Of String)) As DialogResult
        ' With an empty answers array every message box the dialog raises is answered Yes, the
        ' runner's starting answer, and its text still lands in runner.Messages.
        Dim runner As New FormRunner(answers)
        Dim dlg As New DialogNewDataBase()
        Dim result As DialogResult = runner.Run(dlg,
            Sub()
                ' Sets all three radio buttons so only the chosen one is checked: method 2 gives
                ' rdoMethod1 False, rdoMethod2 True, rdoMethod3 False, and method 0 leaves all
                ' three unchecked for the no-method check.
                For i As Integer = 1 To 3
                    FormRunner.Field(Of RadioButton)(dlg, "rdoMethod" & i).Checked = (i = method)
                Next
                FormRunner.Field(Of TextBox)(dlg, "txtPath").Text = path
                ' Click is posted, so it runs after this step returns. The runner then waits out
                ' any message boxes and closes what is still open, so an unclosed dialog reports
                ' Cancel.
                FormRunner.Click(dlg, "btnRun")
            End Sub)
        ' The caller's list is replaced by this runner's own list, so a test that calls Run
        ' several times sees only the latest call's messages.
        messages = runner.Messages
        Return result
    End Function

    Private Shared Function NewPath(ByVal name As String) As String
        Dim path As String = IO.Path.Combine(MySetting.ApplicationFolder, name & ".dat")
        ' A leftover file from an earlier run is removed so that create and copy do not meet the
        ' overwrite question.
        If IO.File.Exists(path) Then IO.File.Delete(path)
        Return path
    End Function

    <Fact>
    Public Sub CreateEmpty_TheProgramThenWorksOnTheNewFile()
        TestDataBase.Create("current")
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 1, "CUSTOMER_NAME", "山田商店")
        Dim path As String = NewPath("empty")
        Dim messages As List(Of String) = Nothing

        ' Method 1 creates an empty database. No answers are given and none are needed, because no
        ' message box may appear.
        Assert.Equal(DialogResult.OK, Run(1, path, {}, messages))
        Assert.Empty(messages)
        Assert.Equal(path, Ini.Basic.DataBasePath)
        ' The customer row put into "current" is absent, yet M_TANTOU holds one row, so the counts
        ' now come from the freshly created file with its one seeded M_TANTOU row.
        Assert.Equal(0, TestDataBase.Count("M_CUSTOMER"))
        Assert.Equal(1, TestDataBase.Count("M_TANTOU"))
    End Sub

    <Fact>
    Public Sub CopyCurrent_TheProgramThenWorksOnTheCopy()
        Dim current As String = TestDataBase.Create("current")
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 1, "CUSTOMER_NAME", "山田商店")
        Dim path As String = NewPath("copy")
        Dim messages As List(Of String) = Nothing

        Assert.Equal(DialogResult.OK, Run(2, path, {}, messages))
        Assert.Equal(path, Ini.Basic.DataBasePath)
        ' Writing a second row into the copy and then pointing back at "current" shows two
        ' separate files: the copy has 2 rows, the original still 1.
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 2, "CUSTOMER_NAME", "鈴木商店")
        Assert.Equal(2, TestDataBase.Count("M_CUSTOMER"))
        MDBAssist.DataBasePath = current
        Assert.Equal(1, TestDataBase.Count("M_CUSTOMER"))
    End Sub

    <Fact>
    Public Sub Switch_ToADataBaseOfTheProgram_NotToAnotherFile()
        Dim other As String = TestDataBase.Create("other")
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 1, "CUSTOMER_NAME", "山田商店")
        Dim current As String = TestDataBase.Create("current")
        Dim text As String = NewPath("text")
        ' A plain text file with the database extension is refused with a single message, and the
        ' path setting stays on "current".
        IO.File.WriteAllText(text, "顧客一覧")
        Dim messages As List(Of String) = Nothing

        Assert.Equal(DialogResult.Cancel, Run(3, text, {}, messages))
        Assert.Contains("データベースではありません", Assert.Single(messages))
        Assert.Equal(current, Ini.Basic.DataBasePath)

        Assert.Equal(DialogResult.OK, Run(3, other, {}, messages))
        Assert.Equal(other, Ini.Basic.DataBasePath)
        Assert.Equal(1, TestDataBase.Count("M_CUSTOMER"))
    End Sub

    <Fact>
    Public Sub Checks_NoMethod_NoPath_OverwriteDeclined()
        Dim current As String = TestDataBase.Create("current")
        Dim existing As String = TestDataBase.Create("existing")
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 1, "CUSTOMER_NAME", "山田商店")
        ' "existing" was created last, so the customer row went into it; switching back makes
        ' "current" the file the dialog starts from.
        DataBase.ChangeDataBase(current)
        Dim messages As List(Of String) = Nothing

        Assert.Equal(DialogResult.Cancel, Run(0, existing, {}, messages))
        Assert.Equal({"「処理内容」が選択されていません。"}, messages)
        Assert.Equal(DialogResult.Cancel, Run(1, "", {}, messages))
        Assert.Equal({"「設置場所」が選択されていません。"}, messages)
        ' Answering No to the overwrite question ends the dialog with Cancel, and the existing
        ' file is left as it was.
        Assert.Equal(DialogResult.Cancel, Run(1, existing, {DialogResult.No}, messages))
        Assert.Contains("既にファイルが存在します", Assert.Single(messages))

        Assert.Equal(current, Ini.Basic.DataBasePath)
        MDBAssist.DataBasePath = existing
        ' The declined overwrite left "existing" intact: its one customer row is still there.
        Assert.Equal(1, TestDataBase.Count("M_CUSTOMER"))
    End Sub

End Class
