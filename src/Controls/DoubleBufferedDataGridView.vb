Imports System.ComponentModel

''' <summary>
''' A double-buffered grid (large virtual lists scroll without flicker) that raises
''' BeginMouseWheel before it scrolls, so a handler can cancel the scroll.
''' </summary>
Public Class DoubleBufferedDataGridView
    Inherits DataGridView

    Public Class BeginMouseWheelEventArgs
        Inherits CancelEventArgs

        ''' <summary>The mouse position in the grid's client coordinates.</summary>
        Public ReadOnly Property Location As Point

        Public Sub New(ByVal location As Point)
            Me.Location = location
        End Sub
    End Class

    Public Event BeginMouseWheel As EventHandler(Of BeginMouseWheelEventArgs)

    Public Sub New()
        DoubleBuffered = True
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        Dim args As New BeginMouseWheelEventArgs(e.Location)
        RaiseEvent BeginMouseWheel(Me, args)
        If args.Cancel Then Return
        MyBase.OnMouseWheel(e)
    End Sub

End Class
