' Draws a Windows Forms label itself in two passes. OnPaintBackground fills the whole control with
' a linear gradient between GradientColorOne and GradientColorTwo and frames it with a 3D border.
' OnPaint then places an optional image or coloured marker at the left, optional state icons at
' the top right, an optional bold prefix and the label text. Every appearance setter stores its
' value and calls Invalidate, so a change shows on the next paint. Setting Style runs
' SetLabelStyle, which writes a colour preset through those same setters. Colours assigned later
' override the preset while Style keeps its value.
#Region " Imports "
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Quavitix.CERP.LibSystem
#End Region


Namespace CERP.LibControls
    ''' <summary>
    ''' Gradient Label Control
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CERPLabelGradient
        Inherits System.Windows.Forms.Label

#Region " GlobaleVariabeln "
        ''' <summary>
        ''' Enum für die verschiedenen Farbstiele
        ''' </summary>
        ''' <remarks></remarks>
        Enum Styles
            ''' <summary>
            ''' Values are matched by number in SetLabelStyle, and the Custom branch (99) is empty,
            ''' so choosing it keeps whatever colours are currently set.
            ''' </summary>
            Gray = 0
            Yellow = 1
            Green = 2
            Red = 3
            GreenLight = 4
            Blue = 5
            Orange = 6
            Custom = 99
            ' The names the callers use; their designer colours are those of the preset.
            HorizontalSingle = Gray
            ''' <summary>
            ''' Aliases share the number of their preset, so SetLabelStyle cannot tell them apart:
            ''' HorizontalSingle, RoundTopRight and Style009 are 0 and get the Gray colours, while
            ''' RightToBottom is 1 and gets the Yellow ones.
            ''' </summary>
            RoundTopRight = Gray
            Style009 = Gray
            RightToBottom = Yellow
        End Enum

        Protected m_gradientColorOne As Color = Color.White
        Protected m_gradientColorTwo As Color = Color.Blue
        Protected m_markercolor As Color = System.Drawing.SystemColors.Control
        ''' <summary>
        ''' An empty string means no bold prefix; OnPaint lays out and draws a bold part only when
        ''' this is non-empty.
        ''' </summary>
        Protected m_textbold As String = ""
        Protected m_hasmarker As Boolean = False
        Protected m_hasimage As Boolean = False
        ''' <summary>
        ''' Direction handed to the background LinearGradientBrush; exposed as GradientMode.
        ''' </summary>
        Protected lgm As LinearGradientMode = LinearGradientMode.ForwardDiagonal
        ''' <summary>
        ''' Border that ControlPaint.DrawBorder3D draws around the full control; exposed as
        ''' BorderStyle.
        ''' </summary>
        Protected b3dstyle As Border3DStyle = Border3DStyle.Flat

        ''' <summary>
        ''' Custom by default, so a new label keeps the field defaults above until Style is set to a
        ''' preset.
        ''' </summary>
        Protected m_style As Styles = Styles.Custom
#End Region

#Region " Eigenschaften "
        ''' <summary>
        ''' Zuweisung der fertigen Styles
        ''' </summary>
        ''' <value>The style.</value>
        ''' <returns>The style.</returns>
        Public Property Style() As Styles
            Get
                Return Me.m_style
            End Get
            Set(ByVal value As Styles)
                m_style = value
                ' Must follow the assignment because SetLabelStyle switches on m_style; its colour
                ' writes go through the property setters and so invalidate the control.
                SetLabelStyle()
            End Set
        End Property

        ''' <summary>
        ''' Cursor that OnMouseMove puts back whenever the current cursor is not the wait cursor.
        ''' </summary>
        Public Property StandardCursor As System.Windows.Forms.Cursor = Cursors.Default

        ''' <summary>
        ''' Optional icons drawn at the top right by OnPaint, with StateIcon2 left of StateIcon1
        ''' when both are set; these setters do not invalidate, so a change appears on the next
        ''' repaint.
        ''' </summary>
        Public Property StateIcon1 As Image
        Public Property StateIcon2 As Image

        ''' <summary>
        ''' First Gradient Color
        ''' </summary>
        ''' <value>The color of the gradient.</value>
        ''' <returns>The color of the gradient.</returns>
        <DefaultValue(GetType(Color), "White")> _
        <Description("The first gradient color.")> _
        <Category("Appearance")> _
        Public Property GradientColorOne() As Color
            Get
                Return Me.m_gradientColorOne
            End Get
            Set(ByVal value As Color)
                Me.m_gradientColorOne = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' bold Text
        ''' </summary>
        ''' <value>The bold text.</value>
        ''' <returns>The bold text.</returns>
        <DefaultValue(GetType(String), "")> _
        <Description("Bold text")> _
        <Category("Appearance")> _
        Public Property TextBold() As String
            Get
                Return Me.m_textbold
            End Get
            Set(ByVal value As String)
                Me.m_textbold = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Second Gradient Color
        ''' </summary>
        ''' <value>The color of the gradient.</value>
        ''' <returns>The color of the gradient.</returns>
        <DefaultValue(GetType(Color), "Blue")> _
        <Description("The second gradient color.")> _
        <Category("Appearance")> _
        Public Property GradientColorTwo() As Color
            Get
                Return Me.m_gradientColorTwo
            End Get
            Set(ByVal value As Color)
                Me.m_gradientColorTwo = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Marker Color
        ''' </summary>
        ''' <value>The color of the marker.</value>
        ''' <returns>The color of the marker.</returns>
        <DefaultValue(GetType(Color), "Control")> _
        <Description("Markerfarbe")> _
        <Category("Appearance")> _
        Public Property MarkerColor() As Color
            Get
                Return Me.m_markercolor
            End Get
            Set(ByVal value As Color)
                ' OnPaint uses this as the top colour of the marker's vertical gradient, which
                ' runs to RGBHSL.ModifyBrightness of this colour with factor 0.8.
                Me.m_markercolor = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Allows you to specify the gradient of the background of the label
        ''' </summary>
        ''' <value>The gradient mode.</value>
        ''' <returns>The gradient mode.</returns>
        <DefaultValue(GetType(LinearGradientMode), "ForwardDiagonal")> _
        <Description("Gradient Mode")> _
        <Category("Appearance")> _
        Public Property GradientMode() As LinearGradientMode
            Get
                Return Me.lgm
            End Get
            Set(ByVal value As LinearGradientMode)
                Me.lgm = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The stored style is drawn after the gradient fill in OnPaintBackground, so the fill does
        ''' not cover the frame.
        ''' </summary>
        <DefaultValue(GetType(Border3DStyle), "Bump")> _
        <Description("BorderStyle")> _
        <Category("Appearance")> _
        Public Property BorderStyle() As Border3DStyle
            Get
                Return Me.b3dstyle
            End Get
            Set(ByVal value As Border3DStyle)
                Me.b3dstyle = value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Marker Eigenschaft
        ''' </summary>
        ''' <value>Whether the marker is shown.</value>
        ''' <returns>Whether the marker is shown.</returns>
        Public Property HasMarker() As Boolean
            Get
                Return Me.m_hasmarker
            End Get
            Set(ByVal Value As Boolean)
                ' Takes effect only while HasImage is False, because OnPaint checks the image
                ' first and skips the marker otherwise.
                m_hasmarker = Value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Image Eigenschaft
        ''' </summary>
        ''' <value>Whether the image is shown.</value>
        ''' <returns>Whether the image is shown.</returns>
        Public Property HasImage() As Boolean
            Get
                Return Me.m_hasimage
            End Get
            Set(ByVal Value As Boolean)
                ' When True, MyBase.Image is drawn at the left; if no image is assigned, nothing
                ' is drawn there and the marker is still skipped.
                m_hasimage = Value
                Me.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The getter yields an empty Color and the setter discards its value, so the gradient is
        ''' the only background and DrawText in OnPaint receives the empty colour as its background;
        ''' the property is hidden from the designer and IntelliSense.
        ''' </summary>
        <Browsable(False)> _
        <EditorBrowsable(EditorBrowsableState.Never)> _
        Public Overrides Property BackColor() As Color
            Get
                Return Nothing
            End Get
            Set(ByVal value As Color)
            End Set
        End Property
#End Region

#Region " Konstruktoren "

        ''' <summary>
        ''' Initializes a new instance of the <see cref="Quavitix.CERP.LibControls.CERPLabelGradient"/> class.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase.New()
            ' Both paint passes go into one off-screen buffer, so the gradient and the content
            ' over it reach the screen together.
            Me.DoubleBuffered = True
        End Sub
#End Region

#Region " Methoden "
        ''' <summary>
        ''' Replaces base background painting entirely, since the base is not called. The rectangle
        ''' uses Width and Height rather than the client size, and the brush is disposed after the
        ''' border is drawn.
        ''' </summary>
        Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
            Dim g As Graphics = pevent.Graphics
            Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)

            Using b As LinearGradientBrush = New LinearGradientBrush(rect, GradientColorOne, GradientColorTwo, lgm)
                ' Draw the gradient.
                g.FillRectangle(b, rect)
                System.Windows.Forms.ControlPaint.DrawBorder3D(g, rect, Me.b3dstyle)
            End Using
        End Sub

        ''' <summary>
        ''' Draws all content itself without calling the base OnPaint, so Label's own text and image
        ''' drawing never runs. The order is image or marker, bold prefix, state icons, then the
        ''' main text on top.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Try
                ' An empty clip area leaves nothing to repaint.
                If e.ClipRectangle.Height() = 0 Then Exit Sub
                If (HasImage = True) Then
                    If (Not (MyBase.Image) Is Nothing) Then
                        ' Left padding is forced to 20 so the text rectangles start right of the
                        ' image drawn at x 2.
                        MyBase.Padding = New Padding(20, MyBase.Padding.Top, MyBase.Padding.Right, MyBase.Padding.Bottom)
                        ' The divisions give a Double that is rounded to Integer on assignment:
                        ' client height 25 with a 16 px image gives 12.5 - 8 = 4.5, which rounds
                        ' to 4.
                        Dim VertCen As Integer = (MyBase.ClientSize.Height / 2) - (MyBase.Image.Height / 2)
                        e.Graphics.DrawImage(MyBase.Image, New Point(2, VertCen))
                    End If
                Else
                    If (HasMarker = True) Then
                        MyBase.Padding = New Padding(12, MyBase.Padding.Top, MyBase.Padding.Right, MyBase.Padding.Bottom)
                        ' A 12 px strip shrunk by 2 px on every side. A client height of 24
                        ' gives a marker at (2,2) that is 8 x 20.
                        Dim markerrect As Rectangle = New Rectangle(0, 0, 12, Me.ClientSize.Height)
                        markerrect.Inflate(-2, -2)
                        ' The marker fades vertically from MarkerColor to its variant from
                        ' RGBHSL.ModifyBrightness with factor 0.8.
                        Using markerbr As LinearGradientBrush = New LinearGradientBrush(markerrect, MarkerColor, Quavitix.CERP.LibSystem.RGBHSL.ModifyBrightness(MarkerColor, 0.8), LinearGradientMode.Vertical)
                            e.Graphics.FillRectangle(markerbr, markerrect)
                        End Using
                    End If
                End If

                Dim textclient As Rectangle = Me.ClientRectangle
                textclient.X = textclient.X + (Me.Padding.Left + 2)
                textclient.Y = textclient.Y + (Me.Padding.Top + 2)
                textclient.Width = textclient.Width - (Me.Padding.Horizontal + 4)
                textclient.Height = textclient.Height - (Me.Padding.Vertical + 4)

                e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

                ' The text is measured only to centre it vertically; its width does not limit the
                ' drawing rectangle.
                Dim sizet As Size = TextRenderer.MeasureText(MyBase.Text, Me.Font)
                ' Starts 2 px inside the left padding and spans the width between the paddings
                ' less 4. With client size 200 x 24, marker padding 12 on the left, 0 on the right
                ' and text height 15, this gives x 14, y 12 - 7.5 = 4.5 rounded to 4, and width
                ' 184.
                Dim rectangle = New Rectangle((MyBase.Padding.Left + 2), ((Me.ClientRectangle.Height / 2) - (sizet.Height / 2)), (Me.ClientRectangle.Width - (MyBase.Padding.Left) - (MyBase.Padding.Right) - 4), MyBase.Height)
                ' With a bold prefix, the bold text is drawn first and the main rectangle moves
                ' right by the bold width plus 2 px and narrows by the same amount; in the example
                ' above, a bold width of 40 gives x 56 and width 142.
                If Me.TextBold = "" Then
                Else
                    Dim fontbold As New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
                    Dim sizeb As Size = TextRenderer.MeasureText(m_textbold, fontbold)
                    Dim rectanglebold As New Rectangle((MyBase.Padding.Left + 2), ((Me.ClientRectangle.Height / 2) - (sizeb.Height / 2)), (Me.ClientRectangle.Width - (MyBase.Padding.Left) - (MyBase.Padding.Right) - 4), MyBase.Height)
                    TextRenderer.DrawText(e.Graphics, TextBold, fontbold, rectanglebold, ForeColor, BackColor, TextFormatFlags.EndEllipsis)
                    rectangle = New Rectangle((MyBase.Padding.Left + 2 + sizeb.Width + 2), ((Me.ClientSize.Height / 2) - (sizet.Height / 2)), (Me.ClientRectangle.Width - (MyBase.Padding.Left) - (MyBase.Padding.Right) - 4 - sizeb.Width - 2), MyBase.Height)
                    ' The bold font is created on each paint and released here once both
                    ' rectangles are computed.
                    fontbold.Dispose()
                End If

                ' Icons sit 3 px from the top and right edges. With width 200 and two 16 px icons,
                ' StateIcon1 is at x 181 and StateIcon2 at 200 - 16 - 3 - 16 - 3 = 162; without
                ' StateIcon1, StateIcon2 takes its spot.
                If Not Me.StateIcon1 Is Nothing Then
                    e.Graphics.DrawImage(Me.StateIcon1, New Point(Me.ClientRectangle.Width - Me.StateIcon1.Width - 3, 3))
                End If
                If Not Me.StateIcon2 Is Nothing Then
                    If Me.StateIcon1 Is Nothing Then
                        e.Graphics.DrawImage(Me.StateIcon2, New Point(Me.ClientRectangle.Width - Me.StateIcon2.Width - 3, 3))
                    Else
                        e.Graphics.DrawImage(Me.StateIcon2, New Point(Me.ClientRectangle.Width - Me.StateIcon2.Width - 3 - Me.StateIcon1.Width - 3, 3))
                    End If
                End If

                ' Drawn last, so it lies over the image, marker and icons; EndEllipsis cuts text
                ' that is wider than the rectangle with an ellipsis.
                TextRenderer.DrawText(e.Graphics, MyBase.Text, Me.Font, rectangle, ForeColor, BackColor, TextFormatFlags.EndEllipsis)
            Catch ex As System.Exception
            End Try
        End Sub

        ''' <summary>
        ''' Writes the preset through the public colour properties, so each assignment invalidates
        ''' the control. Custom changes nothing, so switching from a preset to Custom keeps that
        ''' preset's colours.
        ''' </summary>
        Private Sub SetLabelStyle()
            ' label color scheme
            Select Case m_style
                Case Styles.Gray
                    MarkerColor = Color.LightSlateGray
                    GradientColorOne = Color.LightSteelBlue
                    GradientColorTwo = Color.LightSlateGray
                Case Styles.Yellow
                    MarkerColor = Color.FromArgb(&HFFFFC080)
                    GradientColorOne = Color.FromArgb(&HFFFFFFC0)
                    GradientColorTwo = Color.Wheat
                Case Styles.Green
                    MarkerColor = Color.DarkSeaGreen
                    GradientColorOne = Color.FromArgb(&HFFC0FFC0)
                    GradientColorTwo = Color.DarkSeaGreen
                Case Styles.GreenLight
                    MarkerColor = Color.FromArgb(&HFFC0E2AF)
                    GradientColorOne = Color.FromArgb(&HFFF0FFE1)
                    GradientColorTwo = Color.FromArgb(&HFFC0E2AF)
                Case Styles.Red
                    MarkerColor = Color.IndianRed
                    GradientColorOne = Color.FromArgb(&HFFFFC0C0)
                    GradientColorTwo = Color.IndianRed
                Case Styles.Blue
                    MarkerColor = Color.SteelBlue
                    ' Blue and Orange derive some stops from base colours through
                    ' RGBHSL.ModifyBrightness instead of fixed literals.
                    GradientColorOne = RGBHSL.ModifyBrightness(Color.SteelBlue, 1.77)
                    GradientColorTwo = Color.SteelBlue
                Case Styles.Orange
                    MarkerColor = Color.FromArgb(&HFFF58A42)
                    GradientColorOne = RGBHSL.ModifyBrightness(Color.FromArgb(&HFFF5B942), 1.2)
                    GradientColorTwo = RGBHSL.ModifyBrightness(Color.FromArgb(&HFFF5AA42), 0.8)
                Case Styles.Custom
            End Select
        End Sub


        ''' <summary>
        ''' Runs after the base handler. Any cursor other than WaitCursor, including one assigned
        ''' directly to Cursor, is replaced by StandardCursor on the next mouse move; a wait cursor
        ''' set elsewhere stays.
        ''' </summary>
        Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Me.Cursor <> Cursors.WaitCursor Then
                Cursor = StandardCursor
            End If
        End Sub
#End Region
    End Class

End Namespace
