Imports Dsr.DB

''' <summary>
''' The settings dialog from the main window's menu, the backup on closing the main window and the
''' compaction, each on a new database.
''' </summary>
Public Class OptionTests
    Implements IDisposable

    ''' <summary>
    ''' The main window that every test in the class drives; the constructor creates and shows it,
    ''' and Dispose disposes it.
    ''' </summary>
    Private ReadOnly main As FormMain

    ''' <summary>
    ''' Each test gets a new ini and a new "option" database holding one customer and one user who
    ''' can log in. ConfirmBackup is switched off before the window exists, and the backup tests
    ''' switch it on themselves.
    ''' </summary>
    Public Sub New()
        Ini.Create()
        TestDataBase.Create("option")
        TestDataBase.Insert("M_CUSTOMER", "CUSTOMER_ID", 1, "CUSTOMER_CODE", "1", "CUSTOMER_NAME", "山田商店")
        ' A user who can log in, so that the main window's start asks nothing.
        TestDataBase.Insert("M_TANTOU", "TANTOU_ID", 1, "TANTOU_NAME", "山田", "LOGIN_ID", "yamada", "ENABLED", 1)
        Ini.Basic.ConfirmBackup = False
        main = New FormMain()
        main.Show()
        ' Lets the messages queued by Show run before a test starts clicking, so the window has
        ' loaded and shown.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Both backup settings are switched off before the window is disposed, so settings that a
    ''' backup case switched on are off again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ini.Basic.ConfirmBackup = False
        Ini.Basic.ClosingAutoBackup = False
        main.Dispose()
    End Sub

    ''' <summary>
    ''' Find searches nested containers such as tab pages because searchAllChildren is True. A
    ''' missing name makes (0) throw, and a control of another type makes CType throw.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Sub ClickMenu(ByVal name As String)
        ' Only the drop-down items of the first MenuStrip's top-level items are searched, so the
        ' name must belong to a second-level item; First throws if no item has that name.
        Dim menus = main.Controls.OfType(Of MenuStrip)().First().Items.OfType(Of ToolStripMenuItem)()
        menus.SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripItem)()).First(Function(i) i.Name = name).PerformClick()
    End Sub

    ''' <summary>The backup folders beside the database (DialogOption shows ".backup_" and the assembly name).</summary>
    Private Shared Function BackupFolders() As String()
        ' Only folders directly in the database's folder whose names start with ".backup_" are
        ' counted.
        Return IO.Directory.GetDirectories(IO.Path.GetDirectoryName(Ini.Basic.DataBasePath), ".backup_*")
    End Function

    ''' <summary>
    ''' Deletes recursively, so every count afterwards starts from zero.
    ''' </summary>
    Private Shared Sub ClearBackupFolders()
        For Each d As String In BackupFolders()
            IO.Directory.Delete(d, True)
        Next
    End Sub

    <Fact>
    Public Sub Option_FromTheMenu_OpensOnBasic_AndAChangeOnEachTabIsThereAfterARestart()
        ' Starts at -1 so the assertion on the tab index fails if the driver's action never ran.
        Dim openedTab As Integer = -1
        Using New DialogDriver(Of DialogOption)(DialogResult.OK,
            Sub(d)
                openedTab = Find(Of TabControl)(d, "tc").SelectedIndex
                Find(Of CheckBox)(d, "chkAutoUpdateCheck").Checked = False
                Find(Of NumericUpDown)(d, "nudRowsLimit").Value = 250
                Find(Of TextBox)(d, "txtContactHeader").Text = "{Y}/{MO}/{D} {TANTOU}"
                Find(Of LabeledRadioButton)(d, "lrbWeek3").Value = LabeledRadioButton.ValueType.Value2
                Find(Of NumericUpDown)(d, "nudEventRange").Value = 45
                Find(Of TextBox)(d, "txtReportTemplate").Text = "本日の業務：" & vbCrLf & "明日の予定："
                Find(Of Button)(d, "btnOK").PerformClick()
            End Sub)
            ClickMenu("mnuOption")
        End Using
        Assert.Equal(CInt(DialogOption.TabKind.Basic), openedTab)
        ' One character per weekday: setting lrbWeek3 to Value2 turns index 3 into 0 and leaves
        ' the others 1.
        Assert.Equal("1110111", Ini.Schedule.WeekWidth)

        ' What the next start finds, in the ini file and the database, shown again by the dialog.
        Ini.Basic.AutoVersionCheck = True
        Ini.Customer.RowsLimit = 1
        Ini.Schedule.WeekWidth = ""
        Ini.Event.NaviRange = 1
        Dim shown As New List(Of Object)
        Using New DialogDriver(Of DialogOption)(DialogResult.OK,
            Sub(d)
                shown.Add(Find(Of CheckBox)(d, "chkAutoUpdateCheck").Checked)
                shown.Add(Find(Of NumericUpDown)(d, "nudRowsLimit").Value)
                shown.Add(Find(Of TextBox)(d, "txtContactHeader").Text)
                shown.Add(Find(Of LabeledRadioButton)(d, "lrbWeek3").Value)
                shown.Add(Find(Of LabeledRadioButton)(d, "lrbWeek4").Value)
                shown.Add(Find(Of NumericUpDown)(d, "nudEventRange").Value)
                shown.Add(Find(Of TextBox)(d, "txtReportTemplate").Text)
                Find(Of Button)(d, "btnCancel").PerformClick()
            End Sub)
            ClickMenu("mnuOption")
        End Using
        ' NumericUpDown.Value is Decimal, hence 250D and 45D; lrbWeek4 was never changed and shows
        ' Value1.
        Assert.Equal(New Object() {False, 250D, "{Y}/{MO}/{D} {TANTOU}", LabeledRadioButton.ValueType.Value2,
                                   LabeledRadioButton.ValueType.Value1, 45D, "本日の業務：" & vbCrLf & "明日の予定："}, shown)
    End Sub

    ''' <summary>The auto backup writes the copy without asking; else ConfirmBackup asks, and Yes writes it.</summary>
    <Theory>
    <InlineData(False, DialogResult.Yes, 1, True)>
    <InlineData(False, DialogResult.No, 1, False)>
    <InlineData(True, DialogResult.No, 0, True)>
    Public Sub Closing_WithAutoOrConfirmBackup_WritesAWorkingCopyIntoTheBackupFolder(ByVal auto As Boolean, ByVal answer As DialogResult, ByVal asked As Integer, ByVal expectCopy As Boolean)
        ' Case by case: auto off answered Yes asks once and copies; auto off answered No asks once
        ' and copies nothing; auto on asks nothing and copies, even with ConfirmBackup set.
        Ini.Basic.ClosingAutoBackup = auto
        Ini.Basic.ConfirmBackup = True
        ' Cleared so the path compared below can only be the one written by this close.
        Ini.Basic.LastBackupPath = ""
        ClearBackupFolders()
        ' The driver answers every question asked during Close with answer and counts them in
        ' Asked.
        Using driver As New DialogDriver(Of Form)(answer, Nothing)
            main.Close()
            Assert.Equal(asked, driver.Asked)
        End Using

        ' Reloads the ini so LastBackupPath is the value that was saved, not a value held in
        ' memory.
        Ini.Load()
        Assert.Equal(If(expectCopy, 1, 0), BackupFolders().Length)
        If Not expectCopy Then Return
        Assert.Equal(IO.Path.GetFullPath(BackupFolders()(0)), IO.Path.GetFullPath(Ini.Basic.LastBackupPath))
        ' Single throws unless the backup folder holds exactly one file; the customer count then
        ' shows that the copy holds the constructor's data.
        MDBAssist.DataBasePath = IO.Directory.GetFiles(BackupFolders()(0)).Single()
        Assert.Equal(1, TestDataBase.Count("M_CUSTOMER"))
    End Sub

    <Fact>
    Public Sub Compaction_KeepsTheData_AndTheBackupFolderButtonMakesTheFolderBesideTheDataBase()
        ClearBackupFolders()
        ' Starts True so the final False can only come from reading the button after compaction.
        Dim compactAfter As Boolean = True
        Using driver As New DialogDriver(Of DialogOption)(DialogResult.Yes,
            Sub(d)
                Find(Of Button)(d, "btnCompact").PerformClick()
                compactAfter = Find(Of Button)(d, "btnCompact").Enabled
                Find(Of Button)(d, "btnOpenBackupFolder").PerformClick()
                Find(Of Button)(d, "btnCancel").PerformClick()
            End Sub)
            ClickMenu("mnuOption")
            ' At least two questions were asked during the dialog, and the driver answered each
            ' one Yes.
            Assert.True(driver.Asked >= 2)
        End Using
        Assert.False(compactAfter)
        Assert.Equal(1, TestDataBase.Count("M_CUSTOMER"))
        ' No file matching option.dat.tmp* may be left in the database folder after compaction.
        Assert.Empty(IO.Directory.GetFiles(IO.Path.GetDirectoryName(Ini.Basic.DataBasePath), "option.dat.tmp*"))
        ' Exactly one folder, because the folders were cleared first and the button made this one.
        Assert.Single(BackupFolders())
    End Sub

End Class
