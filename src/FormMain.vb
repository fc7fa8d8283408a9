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

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

End Class
