' Stand-in for CodeVendor.Controls.Grouper (a third-party group box control, not served for Linux):
' a plain container UserControl that draws its caption and border.

Namespace CodeVendor.Controls
    Public Class Grouper
        Inherits UserControl

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
            TextRenderer.DrawText(e.Graphics, Text, Font, New Point(6, 2), ForeColor)
        End Sub
    End Class
End Namespace
