Imports TelreLin.Utility

''' <summary>The main window: the customer list, the menu and the toolbar that reach every job.</summary>
Public Class FormMain

    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Ini.Windows.Customer.LoadProperty(Me)
    End Sub

    Private Sub FormMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        MySetting.ForceExit = True
        Ini.Windows.Customer.SaveProperty(Me)
    End Sub

    ''' <summary>Shows a form over the main window, then the forms it queued in MoveForm.List.</summary>
    Friend Sub ShowForm(ByVal f As Form)
        Using f
            f.ShowDialog(Me)
        End Using
        ShowMovedForms()
    End Sub

    ''' <summary>Shows the forms queued in MoveForm.List in order, removing each, then lists again.</summary>
    Private Sub ShowMovedForms()
        Do While MoveForm.List.Count > 0
            Dim f As Form = MoveForm.List(0)
            MoveForm.RemoveAt(0)
            Using f
                f.ShowDialog(Me)
            End Using
        Loop
        Search()
        nav.Search()
    End Sub

    ''' <summary>Lists the customers again.</summary>
    Friend Sub Search()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub FormMain_ShownLoginUser(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ShowLoginUser()
        ' Returns at once unless the admin is logged in; else offers the user master when no user can log in.
        User.CheckExistLoginUser(Me)
        ShowLoginUser()
    End Sub

    Private Sub mnuMasterUser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterUser.Click
        ShowForm(New FormMasterUser())
        ' The list reloads User.Current when the logged-in user was edited.
        ShowLoginUser()
    End Sub

    ''' <summary>Shows who is logged in in the status bar.</summary>
    Private Sub ShowLoginUser()
        tsslUser.Text = "ログインユーザー：" & User.Current.Name
    End Sub

    ''' <summary>The code/name masters: the menu item's Tag names the MasterType.</summary>
    Private Sub mnuMasterCommon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
        mnuMasterGroup.Click, mnuMasterJob.Click, mnuMasterTantou.Click, mnuMasterOfficialType.Click,
        mnuMasterProductGroup.Click, mnuMasterNounyuLimit.Click, mnuMasterNounyuBasyo.Click, mnuMasterYuukouLimit.Click,
        mnuMasterShiharaiJyouken.Click, mnuMasterJyuchuKakudo.Click, mnuMasterBusinessType.Click, mnuMasterNegotiateType.Click
        Dim type As MasterType = CType([Enum].Parse(GetType(MasterType), CStr(DirectCast(sender, ToolStripItem).Tag)), MasterType)
        ' The group and job masters are titled with the names of SpecialItem.
        SpecialItem.Reload()
        ShowForm(New FormMasterCommon(type))
    End Sub

    Private Sub mnuMasterProduct_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterProduct.Click
        ShowForm(New FormMasterProduct())
    End Sub

    Private Sub mnuMasterTax_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterTax.Click
        ' The tax master shows the rate and rounding in force today.
        SalesConfig.Load()
        ShowForm(New FormMasterTax())
    End Sub

    Private Sub mnuMasterHoliday_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterHoliday.Click
        ShowForm(New FormMasterHoliday())
        Holiday.Reload()
    End Sub

    Private Sub mnuMasterSpecialItems_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterSpecialItems.Click
        ShowForm(New FormEditMasterSpecialItems())
    End Sub

    Private Sub mnuMasterContactFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMasterContactFolder.Click
        ShowForm(New FormMasterContactFolder(-1))
    End Sub

    ''' <summary>The navigation panel lists what is due once the window is shown.</summary>
    Private Sub FormMain_ShownNavigation(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        nav.Search()
    End Sub

    ''' <summary>A double-click in the navigation panel queued a form: it is shown, then both lists again.</summary>
    Private Sub nav_NeedReload(ByVal sender As Object, ByVal e As EventArgs) Handles nav.NeedReload
        ShowMovedForms()
    End Sub

    Private Sub tsbSchedule_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSchedule.Click, mnuSchedule.Click
        ShowForm(New FormSchedule())
    End Sub

    Private Sub tsbReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbReport.Click, mnuReport.Click
        ShowForm(New FormReport())
    End Sub

End Class
