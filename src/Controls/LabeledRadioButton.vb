''' <summary>
''' A caption (ItemName) followed by a pair of radio buttons (Value1Name / Value2Name); Value
''' tells which of the two is chosen.
''' </summary>
Public Class LabeledRadioButton
    Inherits UserControl

    Public Enum ValueType
        None
        Value1
        Value2
    End Enum

    Private ReadOnly lblItem As New Label With {.AutoSize = True, .Margin = New Padding(0, 2, 6, 0)}
    Private ReadOnly rdoValue1 As New RadioButton With {.AutoSize = True, .Margin = New Padding(0)}
    Private ReadOnly rdoValue2 As New RadioButton With {.AutoSize = True, .Margin = New Padding(6, 0, 0, 0)}

    Public Sub New()
        Dim flp As New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink,
                                            .WrapContents = False, .Margin = New Padding(0)}
        flp.Controls.AddRange(New Control() {lblItem, rdoValue1, rdoValue2})
        Controls.Add(flp)
        ' No margin of its own: under Mono's taller fonts the seven weekday rows of DialogOption then
        ' still fit their group box one above the other.
        Margin = New Padding(0)
    End Sub

    Public Property ItemName As String
        Get
            Return lblItem.Text
        End Get
        Set(ByVal value As String)
            lblItem.Text = value
        End Set
    End Property

    Public Property Value1Name As String
        Get
            Return rdoValue1.Text
        End Get
        Set(ByVal value As String)
            rdoValue1.Text = value
        End Set
    End Property

    Public Property Value2Name As String
        Get
            Return rdoValue2.Text
        End Get
        Set(ByVal value As String)
            rdoValue2.Text = value
        End Set
    End Property

    Public Property Value As ValueType
        Get
            If rdoValue1.Checked Then Return ValueType.Value1
            If rdoValue2.Checked Then Return ValueType.Value2
            Return ValueType.None
        End Get
        Set(ByVal value As ValueType)
            rdoValue1.Checked = (value = ValueType.Value1)
            rdoValue2.Checked = (value = ValueType.Value2)
        End Set
    End Property

    ''' <summary>True for Value1, False for Value2, Nothing while neither is chosen.</summary>
    Public ReadOnly Property ValueToBoolean As Boolean?
        Get
            Select Case Value
                Case ValueType.Value1 : Return True
                Case ValueType.Value2 : Return False
            End Select
            Return Nothing
        End Get
    End Property

End Class
