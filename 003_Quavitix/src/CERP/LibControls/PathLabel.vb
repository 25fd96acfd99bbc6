Namespace CERP.LibControls

''' <summary>
''' Path Label. Offers an ellipsis function by shortening
''' paths when they are too long while keeping most of the end
''' intact
''' </summary>
''' <remarks></remarks>
Public Class PathLabel
    Inherits System.Windows.Forms.Label


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' PathEllipsis trims the middle of the path, so the file name at the end stays visible.
        TextRenderer.DrawText(e.Graphics, MyBase.Text, Font, ClientRectangle, ForeColor, TextFormatFlags.PathEllipsis)
    End Sub

End Class
End Namespace
