''' <summary>
''' 対応履歴の印刷形式を選ぶダイアログ（PrintType 1：縦型、2：一覧型）
''' </summary>
Public Class DialogSelectContactPrintType

    ''' <summary>
    ''' The default is 1, so PrintType reads as portrait if the dialog is cancelled.
    ''' </summary>
    Private _printType As Integer = 1

    ''' <summary>選ばれた印刷形式（1：縦型 rptContactListPortrait、2：一覧型 rptContactListOld）</summary>
    Public ReadOnly Property PrintType() As Integer
        Get
            Return _printType
        End Get
    End Property

    ''' <param name="count">印刷する件数（選択中の対応履歴の数）</param>
    Public Sub New(ByVal count As Integer)
        InitializeComponent()

        ' The designer text acts as a format string, and the count replaces its {0} placeholder.
        Me.lblMessage.Text = String.Format(Me.lblMessage.Text, count)
    End Sub

    Private Sub btnFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnCancel.Click
        If sender Is btnOK Then
            ' When the portrait option is not checked, the result is 2.
            _printType = If(Me.rdoPortrait.Checked, 1, 2)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

End Class
