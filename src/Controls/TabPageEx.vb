''' <summary>A tab page drawn double-buffered, so that its many controls do not flicker.</summary>
Public Class TabPageEx
    Inherits TabPage

    Public Sub New()
        DoubleBuffered = True
    End Sub

End Class
