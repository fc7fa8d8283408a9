''' <summary>Helpers shared by the edit forms.</summary>
Public Class ComFunction

    ''' <summary>
    ''' Disables every input control of a form (a delete screen shows its data read only); the
    ''' containers and the tool bars stay enabled.
    ''' </summary>
    Public Shared Sub DisableControls(ByVal parent As Control)
        For Each c As Control In parent.Controls
            If TypeOf c Is ContainerControl OrElse TypeOf c Is Panel OrElse TypeOf c Is GroupBox OrElse TypeOf c Is TabControl Then
                DisableControls(c)
            ElseIf Not (TypeOf c Is ToolStrip OrElse TypeOf c Is Label) Then
                c.Enabled = False
            End If
        Next
    End Sub

    ''' <summary>A products grid accepts rows dragged from a product list.</summary>
    Public Shared Sub ProductsDataGridView_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
        If e.Data.GetDataPresent(GetType(DataGridViewSelectedRowCollection)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>The product rows dropped on a products grid.</summary>
    Public Shared Function ProductsDataGridView_DragDrop(ByVal e As DragEventArgs) As DataGridViewSelectedRowCollection
        Return CType(e.Data.GetData(GetType(DataGridViewSelectedRowCollection)), DataGridViewSelectedRowCollection)
    End Function

End Class
