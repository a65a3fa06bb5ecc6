''' <summary>
''' Menu renderer that paints the highlighted menu item in the app's own colour.
''' </summary>
Public Class MyRenderer
    Inherits ToolStripProfessionalRenderer

    Protected Overrides Sub OnRenderMenuItemBackground(ByVal e As ToolStripItemRenderEventArgs)
        If e.Item.Selected AndAlso e.Item.Enabled Then
            Using brushHighlight As New SolidBrush(Color.LightSkyBlue)
                e.Graphics.FillRectangle(brushHighlight, New Rectangle(Point.Empty, e.Item.Size))
            End Using
        Else
            MyBase.OnRenderMenuItemBackground(e)
        End If
    End Sub

End Class
