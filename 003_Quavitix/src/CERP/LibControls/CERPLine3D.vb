' Draws a two-tone horizontal separator across the control's vertical middle. A LineColor line is
' drawn with a Line2Color line one pixel below it, each running between the left and right
' padding. TabStop is hidden from the designer and the base TabStop is switched off, so the line
' never takes focus.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Namespace CERP.LibControls
Public Class CERPLine3D
    Public Property LineColor As Color = SystemColors.ControlDark
    Public Property Line2Color As Color = SystemColors.Window
    Public Property LineWidth As Integer


    ''' <summary>
    ''' Shadows TabStop so it is neither shown nor serialized in the designer.
    ''' </summary>
    <Browsable(False)> _
    <Bindable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
    Public Overloads Property TabStop As Boolean

    Private Sub CERPLabel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Using aPen As New Pen(LineColor)
            ' The middle is CInt(Height / 2), which rounds half to even: a height of 9 puts the
            ' lines at 4 and 5, and 11 puts them at 6 and 7.
            e.Graphics.DrawLine(aPen, Padding.Left, CInt(ClientSize.Height / 2), ClientSize.Width - Padding.Right, CInt(ClientSize.Height / 2))
        End Using

        Using aPen As New Pen(Line2Color)
            e.Graphics.DrawLine(aPen, Padding.Left, CInt(ClientSize.Height / 2) + 1, ClientSize.Width - Padding.Right, CInt(ClientSize.Height / 2) + 1)
        End Using
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Paint handles all drawing, double-buffered, without a separate background erase.
        Me.SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(System.Windows.Forms.ControlStyles.UserPaint, True)
        MyBase.TabStop = False
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Me.TabStop = False
    End Sub
End Class
End Namespace
