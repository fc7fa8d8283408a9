Imports System.Reflection
Imports Dsr.DB
Imports TelreLin

''' <summary>
''' Users and the login: the user list with its editor (FormMasterUser, FormEditMasterUser), the login
''' at the start (DialogLogin) and the status-bar user of the main window.
''' </summary>
Public Class UserTests
    Implements IDisposable

    ''' <summary>How many message boxes were answered.</summary>
    Private asked As Integer

    ''' <summary>
    ''' Each test gets a new "users" database and starts as a new User, the admin.
    ''' </summary>
    Public Sub New()
        TestDataBase.Create("users")
        User.Current = New User()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        User.Current = New User()
    End Sub

    ''' <summary>A designer field of a form (Friend WithEvents, so read through reflection).</summary>
    Private Shared Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
        ' Designer controls are WithEvents members, which are properties, so they are found with
        ' GetProperty. A wrong name makes GetProperty return Nothing, and GetValue then throws a
        ' NullReferenceException.
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(owner, Nothing), T)
    End Function

    Private Shared Function Open(Of T As Form)() As T
        ' First throws InvalidOperationException when no form of type T is open, so a step fails
        ' at once if the expected window is missing.
        Return Application.OpenForms.OfType(Of T)().First()
    End Function

    ''' <summary>
    ''' Shows form modally and runs each step on a timer tick; a step that opens a modal window posts its
    ''' click with BeginInvoke so that the next steps run inside that window. Message boxes are answered
    ''' with answer. Whatever is still open after the steps, or after 20 s, is closed.
    ''' </summary>
    Private Function Run(ByVal form As Form, ByVal answer As DialogResult, ByVal ParamArray steps() As Action) As DialogResult
        ' The step timer stops while a step runs and starts again after it, so steps never
        ' overlap. Message boxes have their own faster timer, so they are answered while a step
        ' waits inside one.
        Dim stepTimer As New Timer With {.Interval = 200}
        Dim answerTimer As New Timer With {.Interval = 50}
        Dim started As Date = Now
        Dim i As Integer = 0
        AddHandler answerTimer.Tick,
            Sub()
                ' Every open message box is counted in asked and given the same answer. The tests
                ' assert on asked to see how many boxes came up.
                For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.GetType().Name = "MessageBoxForm").ToList()
                    asked += 1
                    box.DialogResult = answer
                Next
                ' After 20 s everything is closed, so a stuck form ends the test instead of
                ' hanging it.
                If (Now - started).TotalSeconds > 20 Then FormRunner.CloseAll()
            End Sub
        AddHandler stepTimer.Tick,
            Sub()
                stepTimer.Stop()
                If i < steps.Length Then
                    i += 1
                    steps(i - 1)()
                    stepTimer.Start()
                    Return
                End If
                ' After the last step, the open forms close newest first. IsChanged is cleared on
                ' each BaseForm first, so it closes as an unedited form would.
                For Each o As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                    If TypeOf o Is BaseForm Then DirectCast(o, BaseForm).IsChanged = False
                    o.Close()
                Next
            End Sub
        answerTimer.Start()
        stepTimer.Start()
        Try
            ' Finally disposes both timers and the form even when ShowDialog throws.
            Return form.ShowDialog()
        Finally
            stepTimer.Dispose()
            answerTimer.Dispose()
            form.Dispose()
        End Try
    End Function

    Private Shared Sub Click(ByVal f As Form, ByVal button As String)
        Dim item As ToolStripItem = Field(Of ToolStripItem)(f, button)
        ' The click is posted with BeginInvoke, so the step returns before a modal window opens.
        ' The next tick then runs inside that window's message loop.
        f.BeginInvoke(New Action(AddressOf item.PerformClick))
    End Sub

    ' The list reloads after its editor closes: the ids are read once they show what is expected, or after 3 s.
    Private Shared Function ListedLoginIds(ByVal list As FormMasterUser, ByVal expected As Func(Of List(Of String), Boolean)) As List(Of String)
        ' ListedLoginIds runs inside a step on the UI thread, so it calls DoEvents to let the list
        ' reload. After 3 s it returns whatever is listed, even if expected is not met, and the
        ' assert then fails.
        Dim dgv As DataGridView = Field(Of DataGridView)(list, "dgv")
        Dim limit As Date = Now.AddSeconds(3)
        Do
            Application.DoEvents()
            Dim ids As List(Of String) = dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(Field(Of DataGridViewColumn)(list, "colLoginId").Index).Value)).ToList()
            If expected(ids) OrElse limit < Now Then Return ids
        Loop
    End Function

    Private Shared Sub InsertUser(ByVal id As Long, ByVal loginId As String, ByVal password As String, ByVal enabled As Integer)
        ' Every inserted user has PERMISSION 1, and a name of "利用者" plus the id.
        ' MainWindow_ShowsTheLoggedInUser expects "利用者1" from it.
        TestDataBase.Insert("M_TANTOU", "TANTOU_ID", id, "TANTOU_CODE", CStr(id), "TANTOU_NAME", "利用者" & id, "TANTOU_KANA", "",
                            "MAIL", "", "PERMISSION", 1, "LOGIN_ID", loginId, "LOGIN_PASSWORD", password, "ENABLED", enabled)
    End Sub

    <Fact>
    Public Sub UserMaster_AddThroughTheEditor_SavesTheLoginAndTheSalesPermission_AndListsTheUser()
        Dim listed As List(Of String) = Nothing
        Dim result As DialogResult = Run(New FormMasterUser(), DialogResult.OK,
            Sub() Click(Open(Of FormMasterUser)(), "tsbInsert"),
            Sub()
                Dim edit As FormEditMasterUser = Open(Of FormEditMasterUser)()
                Field(Of TextBox)(edit, "ltbCode").Text = "1"
                Field(Of TextBox)(edit, "txtName").Text = "山田太郎"
                Field(Of TextBox)(edit, "txtKana").Text = "ﾔﾏﾀﾞﾀﾛｳ"
                Field(Of TextBox)(edit, "txtMail").Text = "yamada@example.jp"
                Field(Of TextBox)(edit, "txtLoginId").Text = "yamada"
                Field(Of TextBox)(edit, "txtLoginPassword").Text = "Pass1"
                Field(Of CheckBox)(edit, "chkSalesPermission").Checked = True
                Click(edit, "tsbSave")
            End Sub,
            Sub() listed = ListedLoginIds(Open(Of FormMasterUser)(), Function(ids) ids.Contains("yamada")),
            Sub() Click(Open(Of FormMasterUser)(), "tsbExit"))

        ' tsbExit ends the list with OK. An asked of 0 means the valid save raised no message box.
        Assert.Equal(DialogResult.OK, result)
        Assert.Equal(0, asked)
        Assert.Contains("yamada", listed)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ma.ExecuteReader("SELECT * FROM M_TANTOU WHERE LOGIN_ID = 'yamada'")
            Assert.True(ma.Read)
            Assert.Equal(1L, CLng(ma("TANTOU_ID", 0)))
            Assert.Equal("山田太郎", ma("TANTOU_NAME", ""))
            Assert.Equal("Pass1", ma("LOGIN_PASSWORD", ""))
            ' PERMISSION 1 is what the editor stored with chkSalesPermission checked.
            Assert.Equal(1, CInt(ma("PERMISSION", 0)))
            Assert.Equal(1, CInt(ma("ENABLED", 0)))
        End Using
    End Sub

    <Fact>
    Public Sub UserMaster_DeleteThroughTheEditor_DisablesTheUser_AndTheListDropsIt()
        InsertUser(1, "yamada", "Pass1", 1)
        Dim listed As List(Of String) = Nothing
        ' Yes answers the delete's question, and asked is expected to be exactly 1.
        Run(New FormMasterUser(), DialogResult.Yes,
            Sub()
                Dim list As FormMasterUser = Open(Of FormMasterUser)()
                ' Selecting yamada's row makes the list's delete open the editor on that user.
                Field(Of DataGridView)(list, "dgv").Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(Field(Of DataGridViewColumn)(list, "colLoginId").Index).Value = "yamada").Selected = True
                Click(list, "tsbDelete")
            End Sub,
            Sub() Click(Open(Of FormEditMasterUser)(), "tsbDelete"),
            Sub() listed = ListedLoginIds(Open(Of FormMasterUser)(), Function(ids) Not ids.Contains("yamada")))

        Assert.Equal(1, asked)
        Assert.DoesNotContain("yamada", listed)
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            ' The default of -1 would show the row gone. ENABLED 0 shows the delete keeps the row
            ' and disables the user, and the list then leaves that user out.
            Assert.Equal(0, CInt(ma.ExecuteScalar("ENABLED", "M_TANTOU", "TANTOU_ID = 1", "", -1)))
        End Using
    End Sub

    ''' <summary>The login picks the user by login id, so the editor refuses one that another user has.</summary>
    <Fact>
    Public Sub Editor_RefusesALoginIdThatAnotherUserHas()
        InsertUser(1, "yamada", "Pass1", 1)
        Dim stillOpen As Boolean
        ' The editor opens directly in Insert mode. A save with a login id that user 1 already has
        ' should get one message box, leave the editor open and add no row.
        Run(New FormEditMasterUser(EditMode.Insert, -1), DialogResult.OK,
            Sub()
                Dim edit As FormEditMasterUser = Open(Of FormEditMasterUser)()
                Field(Of TextBox)(edit, "ltbCode").Text = "2"
                Field(Of TextBox)(edit, "txtName").Text = "鈴木"
                Field(Of TextBox)(edit, "txtLoginId").Text = "yamada"
                Field(Of ToolStripItem)(edit, "tsbSave").PerformClick()
            End Sub,
            Sub() stillOpen = Application.OpenForms.OfType(Of FormEditMasterUser)().Any())

        Assert.Equal(1, asked)
        Assert.True(stillOpen)
        Assert.Equal(2, TestDataBase.Count("M_TANTOU"))
    End Sub

    ''' <summary>The login: a right pair logs that user in and keeps the login id; a wrong password or a
    ''' disabled user is refused with a message and the admin stays.</summary>
    <Theory>
    <InlineData("Pass1", 1, True)>
    <InlineData("pass1", 1, False)>
    <InlineData("Pass1", 0, False)>
    Public Sub Login_RightPairOfAnEnabledUserLogsIn_ElseRefused(ByVal password As String, ByVal enabled As Integer, ByVal loggedIn As Boolean)
        InsertUser(1, "yamada", "Pass1", enabled)
        ' "Admin" is saved to the ini first, so the dialog's prefilled login id can be checked and
        ' it can be seen whether a login overwrote it.
        Ini.Basic.LastLoginUser = "Admin"
        Ini.Save()
        Dim stillOpen As Boolean
        Dim filled As String = ""
        Dim result As DialogResult = Run(New DialogLogin(), DialogResult.OK,
            Sub()
                Dim login As DialogLogin = Open(Of DialogLogin)()
                filled = Field(Of TextBox)(login, "txtLoginId").Text
                Field(Of TextBox)(login, "txtLoginId").Text = "yamada"
                Field(Of TextBox)(login, "txtPassword").Text = password
                Field(Of Button)(login, "btnOK").PerformClick()
            End Sub,
            Sub() stillOpen = Application.OpenForms.OfType(Of DialogLogin)().Any())

        Assert.Equal("Admin", filled)
        ' "pass1" differs from "Pass1" only in case and is refused, and so is the right pair of a
        ' user with ENABLED 0. A refusal gives one box, the dialog stays open and the admin stays
        ' the current user.
        Assert.Equal(loggedIn, result = DialogResult.OK)
        Assert.Equal(Not loggedIn, stillOpen)
        Assert.Equal(If(loggedIn, 0, 1), asked)
        Assert.Equal(If(loggedIn, 1, User.ADMIN_USER_ID), User.Current.Id)
        ' Ini.Load reads the saved file again, so the assert sees what the login wrote to it and
        ' not what is in memory.
        Ini.Load()
        Assert.Equal(If(loggedIn, "yamada", "Admin"), Ini.Basic.LastLoginUser)
    End Sub

    ''' <summary>The start asks for the login only when a user other than the admin can log in.</summary>
    <Fact>
    Public Sub Start_AsksForTheLoginOnlyWhenAnEnabledUserWithALoginIdExists()
        ' User 1 has an empty login id and user 2 is disabled, so neither makes ExistLoginUser
        ' true. Only user 3, enabled with a login id, does.
        Assert.False(DialogLogin.ExistLoginUser())
        InsertUser(1, "", "", 1)
        InsertUser(2, "sato", "", 0)
        Assert.False(DialogLogin.ExistLoginUser())
        InsertUser(3, "yamada", "Pass1", 1)
        Assert.True(DialogLogin.ExistLoginUser())
    End Sub

    <Fact>
    Public Sub MainWindow_ShowsTheLoggedInUser()
        InsertUser(1, "yamada", "Pass1", 1)
        ' FindUser with the right pair returns the user, who is made current before the main
        ' window opens. The status bar then shows that user's name.
        User.Current = DialogLogin.FindUser("yamada", "Pass1")
        Dim shown As String = ""
        Run(New FormMain(), DialogResult.OK, Sub() shown = Field(Of ToolStripItem)(Open(Of FormMain)(), "tsslUser").Text)
        Assert.Equal("ログインユーザー：利用者1", shown)
    End Sub

End Class
