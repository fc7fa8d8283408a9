''' <summary>A panel drawn double-buffered, so that its many controls do not flicker.</summary>
Public Class PanelEx
    Inherits Panel

    Public Sub New()
        DoubleBuffered = True
    End Sub

End Class
