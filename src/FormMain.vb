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
    End Sub

    ''' <summary>Lists the customers again.</summary>
    Friend Sub Search()
    End Sub

    Private Sub mnuDataBase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDataBase.Click
        ShowForm(New DialogNewDataBase())
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

End Class
