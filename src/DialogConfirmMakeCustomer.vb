''' <summary>
''' Lets the user pick one of three outcomes with a single click. Load puts a Result value in each
''' button's Tag: btnType1 gets MakeCustomer, btnType2 gets Save and btnType3 gets Connect. The
''' shared click handler reads that Tag back into SelectedResult, then closes the dialog with OK.
''' When the dialog is shown, it plays the asterisk sound and focuses btnType1. If the dialog closes
''' without a button click, SelectedResult keeps its default of Save.
''' </summary>
Public Class DialogConfirmMakeCustomer
    Inherits BaseForm

    Public Enum Result
        Save = 0
        Connect = 1
        MakeCustomer = 2
    End Enum

    Private _selectedResult As Result = Result.Save
    Public ReadOnly Property SelectedResult() As Result
        Get
            Return _selectedResult
        End Get
    End Property

    Private Sub DialogConfirmMakeCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnType2.Tag = Result.Save
        btnType3.Tag = Result.Connect
        btnType1.Tag = Result.MakeCustomer
    End Sub

    Private Sub DialogConfirmMakeCustomer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Application.DoEvents()
        Media.SystemSounds.Asterisk.Play()
        btnType1.Focus()
    End Sub

    Private Sub btnType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnType3.Click, btnType2.Click, btnType1.Click
        _selectedResult = CType(CInt(DirectCast(sender, Button).Tag), Result)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
