''' <summary>
''' Renderer of the main menu strip: the strip keeps its own BackgroundImage (no gradient is
''' painted over it) and a top-level item under the mouse or opened shows main_back_over. Drop-down
''' items are drawn as the professional renderer draws them.
''' </summary>
Public Class BackgroundImageRenderer
    Inherits ToolStripProfessionalRenderer

    Protected Overrides Sub OnRenderToolStripBackground(e As ToolStripRenderEventArgs)
        If TypeOf e.ToolStrip Is MenuStrip Then Exit Sub
        MyBase.OnRenderToolStripBackground(e)
    End Sub

    Protected Overrides Sub OnRenderToolStripBorder(e As ToolStripRenderEventArgs)
        If TypeOf e.ToolStrip Is MenuStrip Then Exit Sub
        MyBase.OnRenderToolStripBorder(e)
    End Sub

    Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)
        If e.Item.IsOnDropDown Then
            MyBase.OnRenderMenuItemBackground(e)
            Exit Sub
        End If

        If e.Item.Selected OrElse e.Item.Pressed Then
            e.Graphics.DrawImage(My.Resources.main_back_over, New Rectangle(Point.Empty, e.Item.Size))
        End If
    End Sub
End Class
