' Shows a splash window with a status text and a progress value that is drawn as a filled bar in
' picStatus, and lets the user drag the window. Progress and Status feed protected properties,
' which update the controls. The progress setter invalidates picStatus, so its Paint handler
' redraws the fill from m_progress. Mouse presses on the form, its labels and its panels all end
' in DragMove, and presses on child controls first have their coordinates shifted.
Imports System.Drawing.Drawing2D
Imports Janus.Windows.UI

Namespace CERP.LibControls
Public Class CerpSplashScreen

    Private Const CS_DROPSHADOW As Integer = &H20000

    Public Property ProgressColorBackground As Color
    Public Property ProgressColorValue As Color
    Public Property HasShadow As Boolean = True

    ''' <summary>
    ''' This is read when the window handle is created, so changing HasShadow afterwards has no
    ''' effect until the handle is recreated.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            If HasShadow Then
                cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            End If
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' The colour is applied once at load, so setting ProgressColorBackground later does not
        ' change picStatus.
        picStatus.BackColor = ProgressColorBackground
    End Sub

#Region "Splash Screen Methods"

    Public Sub Progress(ByVal prc As Integer)
        SplashProgress = prc
    End Sub

    Public Sub [Status](ByVal status As String)
        SplashStatus = status
    End Sub

#End Region

#Region "Properties"
    Protected m_progress As Integer
    Protected Property SplashProgress() As Integer
        Get
            Return m_progress
        End Get
        Set(ByVal Value As Integer)
            m_progress = Value
            ' progressBar rejects values outside its Minimum to Maximum range, so such a value
            ' throws before picStatus is invalidated, although m_progress has already changed.
            progressBar.Value = Value
            picStatus.Invalidate()
        End Set
    End Property

    Protected m_status As String
    Protected Property SplashStatus() As String
        Get
            Return m_status
        End Get
        Set(ByVal Value As String)
            m_status = Value
            lblStatus.SuspendLayout()
            lblStatus.Text = Value
            lblStatus.ResumeLayout()
        End Set
    End Property

#End Region

    Protected Sub ToBackground()
        TopMost = False
    End Sub

#Region "Control Events"

    Private Sub picStatus_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picStatus.Paint
        Dim w As Integer = picStatus.Width
        ' VB's / operator gives a Double, so the width is scaled as a percentage and rounded on
        ' assignment. For example, a 250 pixel box at 40 gives 2.5 × 40 = 100 pixels.
        Dim pWidth As Integer = ((w / 100) * m_progress)

        ' Draw the progress bar
        Dim clr As Color = ProgressColorValue
        ' Alpha is forced to 255, so any transparency in ProgressColorValue is ignored.
        Using brs As New SolidBrush(Color.FromArgb(255, clr.R, clr.G, clr.B))
            e.Graphics.FillRectangle(brs, New RectangleF(0, 0, pWidth, picStatus.Height))
        End Using
    End Sub


    <Runtime.InteropServices.DllImportAttribute("user32", EntryPoint:="ReleaseCapture", CharSet:=Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
    Private Shared Function ReleaseCapture() As Int32
    End Function

    <Runtime.InteropServices.DllImportAttribute("user32", EntryPoint:="SendMessage", CharSet:=Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SendMessage(ByVal hWnd As Runtime.InteropServices.HandleRef, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    End Function

    Private Const Htcaption As Integer = &H2
    Private Const WmNclbuttondown As Integer = &HA1
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Public Sub DragMove()
        ' Releasing capture and then sending a non-client left button down on the caption area
        ' makes Windows start its own window move, as if the title bar were being dragged.
        ReleaseCapture()
        SendMessage(New Runtime.InteropServices.HandleRef(Me, Handle), WmNclbuttondown, Htcaption, 0)
    End Sub

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = MouseButtons.Left Then
            DragMove()
        End If
    End Sub


    Private Sub Label_MouseDown(sender As Object, e As MouseEventArgs) _
            Handles lblApplication.MouseDown, lblVersion.MouseDown, lblDescription.MouseDown
        ' Adds the sender's Location to the point, so the form handler gets coordinates in the
        ' sender's parent space. For example, a press at (5, 3) on a label at (20, 40) becomes
        ' (25, 43).
        Dim new_e As MouseEventArgs = _
            New MouseEventArgs(e.Button, e.Clicks, _
                e.X + DirectCast(sender, Control).Location.X, _
                e.Y + DirectCast(sender, Control).Location.Y, _
                e.Delta)
        OnMouseDown(new_e)
    End Sub

    Private Sub panelLogo_MouseDown(sender As Object, e As MouseEventArgs) _
            Handles PanelBackground.MouseDown, PanelContent.MouseDown
        Dim new_e As MouseEventArgs = _
            New MouseEventArgs(e.Button, e.Clicks, _
                e.X + DirectCast(sender, Control).Location.X, _
                e.Y + DirectCast(sender, Control).Location.Y, _
                e.Delta)
        OnMouseDown(new_e)
    End Sub
#End Region

End Class
End Namespace
