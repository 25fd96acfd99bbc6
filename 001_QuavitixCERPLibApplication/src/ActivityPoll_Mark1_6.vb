' Shows a mark from 1 to 6 as a rating row. The combo box holds the mark, picLevel draws it as a
' colored bar, and the control draws a dotted rule along its bottom edge. Selection changes raise
' ValueChanged with the row's ID, but only after the host has set IsLoading to False, so filling
' the combo does not report values.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System
Imports Quavitix.CERP.LibSystem

Public Class ActivityPoll_Mark1_6

    Public Property ID As Integer

    Public Event ValueChanged(id As Integer, value As Object)

    Property IsLoading As Boolean = True
    Private Sub cmbMark1_6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMark1_6.SelectedIndexChanged
        If Not IsLoading Then
            RaiseEvent ValueChanged(ID, cmbMark1_6.SelectedValue)
        End If

        ' The bar is repainted even while loading, so it always matches the current selection.
        If picLevel IsNot Nothing Then
            picLevel.Invalidate()
        End If

    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Using mypen As New Pen(Color.LightGray, 1.0F)
            mypen.DashStyle = Drawing2D.DashStyle.Dot
            ' The line is drawn one pixel above the bottom edge and runs past the right edge, so
            ' the dotted rule spans the full width.
            e.Graphics.DrawLine(mypen, 0, Me.ClientSize.Height - 1, Me.ClientSize.Width + 10, Me.ClientSize.Height - 1)
        End Using

    End Sub

    Private Sub picLevel_Paint(sender As Object, e As PaintEventArgs) Handles picLevel.Paint
        Try
            Dim rct As Rectangle = New Rectangle(0, 0, picLevel.Width, picLevel.Height)
            rct.Inflate(-1, -1)
            ' A missing or non-numeric selection converts to -1, and the bar is then left undrawn.
            Dim vl As Integer = Conv.ToInteger(cmbMark1_6.SelectedValue, -1)
            If vl = -1 Then Exit Sub

            e.Graphics.FillRectangle(Brushes.WhiteSmoke, rct)

            Dim grad As New LinearGradientBrush(rct, Color.White, Color.Blue, LinearGradientMode.Horizontal)
            Dim gbc As New ColorBlend
            gbc.Colors = New Color() {System.Drawing.Color.FromArgb(240, 130, 130), System.Drawing.Color.FromArgb(240, 240, 130), System.Drawing.Color.FromArgb(130, 240, 130)}
            gbc.Positions = New Single() {0.0F, 0.5F, 1.0F}
            grad.InterpolationColors = gbc

            ' The bar shrinks as the mark rises: mark 1 gives 100 percent, mark 4 gives 100 -
            ' 3/6*100 = 50, and mark 6 gives about 16.7.
            Dim percent As Double = 100 - ((CType(cmbMark1_6.SelectedValue, Integer) - 1) / (6)) * 100
            Dim vc As Color = Color.Green
            If percent > 30 Then vc = Color.Yellow
            If percent > 50 Then vc = Color.Red
            Dim w As Integer = rct.Width * percent / 100

            e.Graphics.FillRectangle(grad, rct.Left, rct.Top, w, rct.Height)
            grad.Dispose()
            e.Graphics.DrawRectangle(Pens.LightGray, rct)

        Catch ex As Exception
        End Try
    End Sub
End Class
