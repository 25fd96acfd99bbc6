' A user control that fills its whole client area with a vertical gradient behind a label and a
' picture. LabelText and Image read and write those child controls directly. BackColorOffice
' decides where the gradient colours come from. When it is True they come from a Janus
' panel-manager default colour. When it is False they come from BackColor and BackColorGradient.
' The colours are worked out again on every paint, so a new value only shows once the control next
' repaints.
Imports System.Drawing.Drawing2D

Namespace CERP.LibControls
Public Class CERPInfoLabel
    Inherits System.Windows.Forms.UserControl

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' This is the bottom gradient colour, used only when mBackColorOffice is False. It stays
    ''' Color.Empty until BackColorGradient is set.
    ''' </summary>
    Private mBackColorGradient As System.Drawing.Color

    ''' <summary>
    ''' This defaults to True, so the panel-manager colour is used until the host turns it off.
    ''' </summary>
    Private mBackColorOffice As Boolean = True

#Region "Properties"

    Public Property BackColorGradient() As System.Drawing.Color
        Get
            Return mBackColorGradient
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' The setter does not invalidate the control, so the new colour appears on the next
            ' paint.
            mBackColorGradient = value
        End Set
    End Property

    Public Property BackColorOffice() As Boolean
        Get
            Return mBackColorOffice
        End Get
        Set(ByVal Value As Boolean)
            mBackColorOffice = Value
        End Set
    End Property


    ''' <summary>
    ''' Gibt den Textinhalt des Verlaufs-Labels an oder legt diesen fest.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LabelText() As String
        Get
            Return Label.Text
        End Get
        Set(ByVal value As String)
            Label.Text = value
        End Set
    End Property


    ''' <summary>
    ''' Gibt das Bild des Verlaufs-Labels an oder legt dieses fest.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Image() As System.Drawing.Image
        Get
            Return Picture.Image
        End Get
        Set(ByVal value As System.Drawing.Image)
            Picture.Image = value
        End Set
    End Property


#End Region

#Region "Events"

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim TempColor As System.Drawing.Color
        ' The base colour is fetched again on every paint, so it follows any change in the panel
        ' manager's defaults.
        TempColor = Janus.Windows.UI.Dock.UIPanelManager.GetDefaultColor(18, 6, False)

        TempColor = Quavitix.CERP.LibSystem.RGBHSL.ModifySaturation(TempColor, 1)

        Dim VerlaufsPinsel As Drawing2D.LinearGradientBrush

        ' The brush runs from the top edge (0,0) down to (0,Height). The top colour is brightened
        ' by a factor of 1.2 and the bottom colour keeps factor 1, so the control shades from
        ' light at the top to the base colour at the bottom.
        If mBackColorOffice Then
            VerlaufsPinsel = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Point(0, 0), New System.Drawing.Point(0, Me.Height), Quavitix.CERP.LibSystem.RGBHSL.ModifyBrightness(TempColor, 1.2), Quavitix.CERP.LibSystem.RGBHSL.ModifyBrightness(TempColor, 1))
        Else

            ' In this branch the top colour comes from BackColor and the bottom colour from
            ' BackColorGradient, using the same 1.2 and 1 factors.
            VerlaufsPinsel = New System.Drawing.Drawing2D.LinearGradientBrush(New System.Drawing.Point(0, 0), New System.Drawing.Point(0, Me.Height), Quavitix.CERP.LibSystem.RGBHSL.ModifyBrightness(Me.BackColor, 1.2), Quavitix.CERP.LibSystem.RGBHSL.ModifyBrightness(Me.mBackColorGradient, 1))
        End If
      
        e.Graphics.FillRectangle(VerlaufsPinsel, Me.ClientRectangle)
        ' A new brush is created on every paint, so it is disposed here to release its GDI+
        ' handle.
        VerlaufsPinsel.Dispose()

    End Sub



#End Region

End Class
End Namespace
