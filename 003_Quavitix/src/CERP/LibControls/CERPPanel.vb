' A panel built from an inner content container and a button on its right side, with an optional
' border painted in the outer padding. SetBorder sets that outer padding from the border style,
' width and button visibility, while the public Padding and AutoScroll are passed through to the
' content area. OnPaintBackground draws the border to match, and OnResize keeps the button at the
' right edge. Clicks and mouse events from the inner parts are re-raised by the panel, and a
' designer exposes the content area for child controls.
Imports System.ComponentModel
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
<Designer(GetType(CERPPanelDesigner))>
Partial Public Class CERPPanel
    Inherits UserControl
    Implements Quavitix.CERP.LibSystem.IAppearanceCustom

    Private m_ebstyle As EnhancedBorderStyles = EnhancedBorderStyles.Office
    Private m_ebwidth As Integer = 1
    Private m_ebcolor As Color = Color.Black
    ''' <summary>
    ''' Cached button visibility read by SetBorder; taken from the button after InitializeComponent
    ''' and kept in step by PanelButtonVisible.
    ''' </summary>
    Private m_pbvisible As Boolean

    Public Enum EnhancedBorderStyles
        None = 0
        Office = 1
        Custom = 2
        ' The name the callers use: a line in EnhancedBorderColor.
        Line = Custom
    End Enum

    Public Sub New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        If Environment.OSVersion.Version.Major < 6 Then
            Me.SetStyle(ControlStyles.UserPaint, True)
        End If
        InitializeComponent()
        ' Must run before SetBorder, which sizes the right padding from this value.
        m_pbvisible = PanelButton.Visible

        SetBorder()

    End Sub

    ' Elemente nach außen weiterleiten

    Overloads Property Padding() As Padding
        Get
            Return PanelContent.Padding
        End Get
        Set(value As Padding)
            PanelContent.Padding = value
        End Set
    End Property

    Overloads Property AutoScroll() As Boolean
        Get
            Return PanelContent.AutoScroll
        End Get
        Set(value As Boolean)
            PanelContent.AutoScroll = value
        End Set
    End Property

    Property EnhancedBorderStyle() As EnhancedBorderStyles
        Get
            Return m_ebstyle
        End Get
        Set(ByVal value As EnhancedBorderStyles)
            m_ebstyle = value
            SetBorder()
        End Set
    End Property

    Property EnhancedBorderWidth() As Integer
        Get
            Return m_ebwidth
        End Get
        Set(ByVal Value As Integer)
            m_ebwidth = Value
            SetBorder()
        End Set
    End Property

    Property EnhancedBorderColor() As Color
        Get
            Return m_ebcolor
        End Get
        Set(ByVal Value As Color)
            m_ebcolor = Value
            SetBorder()
        End Set
    End Property

    Property PanelButtonVisible() As Boolean
        Get
            Return m_pbvisible
        End Get
        Set(ByVal Value As Boolean)
            m_pbvisible = Value
            PanelButton.Visible = Value
            SetBorder()
        End Set
    End Property

    Public Overrides Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As Color)
            ' Keeps the panel and its content area in the same colour.
            MyBase.BackColor = value
            PanelContent.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Serializing the contents lets the designer save the child controls placed inside the content
    ''' area.
    ''' </summary>
    <ComponentModel.Category("Appearance")> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Content() As System.Windows.Forms.ContainerControl
        Get
            Return PanelContent
        End Get
    End Property

    Protected Sub SetBorder()
        Select Case m_ebstyle
            Case EnhancedBorderStyles.None
                MyBase.Padding = New Padding(0)
                Me.Invalidate()
            Case EnhancedBorderStyles.Office, EnhancedBorderStyles.Custom
                ' The right side also reserves room for the visible button; with width 1 and a
                ' 20-pixel button the padding is 1,1,20,1.
                MyBase.Padding = New Padding(m_ebwidth, m_ebwidth, If(PanelButtonVisible, m_ebwidth + PanelButton.Width - 1, m_ebwidth), m_ebwidth)
                Me.Invalidate()
        End Select
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(e)
        ' The pen width is doubled because the stroke is centred on the client bounds and half of
        ' it is clipped, leaving m_ebwidth pixels visible, matching the padding SetBorder sets;
        ' None draws nothing.
        Select Case m_ebstyle
            Case EnhancedBorderStyles.Office
                Dim mypen As Pen
                mypen = Nothing
                If CERPAppearance.BaseStyle = LibSystem.CERPAppearance.BaseStyles.M3 Then
                    mypen = New Pen(Color.FromArgb(255, 139, 160, 188), m_ebwidth * 2)
                Else
                    mypen = New Pen(CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.ActiveCaption), m_ebwidth * 2)
                End If
                Dim myrect = New Rectangle(0, 0, ClientSize.Width, ClientSize.Height)
                e.Graphics.DrawRectangle(mypen, myrect)
                mypen.Dispose()
            Case EnhancedBorderStyles.Custom
                Dim mypen = New Pen(m_ebcolor, m_ebwidth * 2)
                Dim myrect = New Rectangle(0, 0, ClientSize.Width, ClientSize.Height)
                e.Graphics.DrawRectangle(mypen, myrect)
                mypen.Dispose()
        End Select
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' Pins the button to the right edge at full height, inside the right padding reserved by
        ' SetBorder.
        PanelButton.Left = Me.Size.Width - PanelButton.Width
        PanelButton.Top = 0
        PanelButton.Height = Me.Height
    End Sub

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        ' Styles only the button through the shared appearance settings.
        LibSystem.CERPAppearance.Set(PanelButton, False)
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub

    Protected Overrides Sub OnPreviewKeyDown(e As PreviewKeyDownEventArgs)
        MyBase.OnPreviewKeyDown(e)
    End Sub

    Public Event ButtonClicked(sender As Object, e As EventArgs)

    Private Sub PanelButton_Click(sender As Object, e As EventArgs) Handles PanelButton.Click
        OnButtonClicked(sender, e)
    End Sub

    Protected Overridable Sub OnButtonClicked(sender As Object, e As EventArgs)
        ' Raises with the panel as sender, not the button, so handlers see the panel.
        RaiseEvent ButtonClicked(Me, New EventArgs)
    End Sub

    Private Sub PanelContent_MouseDown(sender As Object, e As MouseEventArgs) Handles PanelContent.MouseDown
        ' Forwarded so MouseDown handlers attached to the panel also fire for clicks that land on
        ' the content area.
        OnMouseDown(e)
    End Sub

    Private Sub PanelContent_MouseUp(sender As Object, e As MouseEventArgs) Handles PanelContent.MouseUp
        Me.OnMouseUp(e)
    End Sub

    Private Sub PanelContent_MouseDoubleCLick(sender As Object, e As MouseEventArgs) Handles PanelContent.MouseDoubleClick
        Me.OnMouseDoubleClick(e)
    End Sub
End Class

Public Class CERPPanelDesigner
    Inherits System.Windows.Forms.Design.ParentControlDesigner


    Public Sub New()

    End Sub

    Public Overrides Sub Initialize(component As ComponentModel.IComponent)
        MyBase.Initialize(component)

        If TypeOf (Me.Control) Is CERPPanel Then
            ' Enables design mode on the content area under the name Content, so controls dropped
            ' on the panel in the designer go into that inner container.
            Me.EnableDesignMode(CType(Me.Control, Quavitix.CERP.LibControls.CERPPanel).Content(), "Content")
        End If
    End Sub
End Class
End Namespace
