' A ribbon-hosting window that hides the ribbon tab strip and, while the backstage menu is open,
' lets the ribbon panel fill the window by closing the content and title panels, then restores
' them when the backstage closes. Each backstage handler first calls an overridable prepare step
' that freezes painting with LockWindowUpdate, then a finished step that releases it, so
' subclasses can add work in between. Ribbon command clicks are routed with a trimmed, lower-cased
' key to OnExecuteCommand. TitleBarGadget is a fixed-size, owner-drawn caption button that paints
' a close, minimize, maximize or help glyph and highlights on hover.
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Public Class CERPWindowOffice2016ExRibbonPanel
    Inherits CERPWindowOffice2016Ex

#Region " Declarations "

    ''' <summary>
    ''' Saved when the backstage opens so that closing it restores the title panel's earlier state
    ''' instead of forcing it open.
    ''' </summary>
    Private m_paneltitle_closed As Boolean
    ''' <summary>
    ''' Size of PanelRibbon captured when the backstage opens.
    ''' </summary>
    Private m_panelribbon_height As Size

#End Region

#Region "Window Class"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.AutoScaleMode = FrameWork.GetAutoScaleMode
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Appearance"

    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)
    End Sub

#End Region

#Region "Events"

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()
        ' A zero tab strip height hides the ribbon tabs. The panel is then sized 4 pixels taller
        ' than the ribbon, so a 120-pixel ribbon gives a 124-pixel panel.
        Ribbon.TabStripHeight = 0
        PanelRibbon.Height = Ribbon.Height + 4
    End Sub

    ''' <summary>
    ''' The event args are not inspected, so opening is never cancelled here.
    ''' </summary>
    Private Sub Ribbon_BackstageOpening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Ribbon.BackstageOpening
        OnBackstageOpening()
        OnBackstageOpeningFinished()
    End Sub

    Private Sub Ribbon_BackstageClosing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Ribbon.BackstageClosing
        OnBackstageClosing()
        OnBackstageClosingFinished()
    End Sub

#End Region

#Region " Overrides "

    Protected Overridable Sub OnBackstageOpening()
        ' Painting of this window stays suspended until OnBackstageOpeningFinished passes
        ' IntPtr.Zero, so the docking changes below are not drawn step by step.
        CERPWindowOffice2016Base.LockWindowUpdate(Handle)

        ' This must be read before the title panel is closed below, otherwise the saved value
        ' would always be True.
        m_paneltitle_closed = PanelTitle.Closed
        m_panelribbon_height = PanelRibbon.Size

        ' Fill docking lets the ribbon and its backstage take over the area freed by the closed
        ' content and title panels.
        PanelRibbon.DockStyle = Janus.Windows.UI.Dock.PanelDockStyle.Fill
        PanelContent.Closed = True
        PanelTitle.Closed = True
    End Sub

    Protected Overridable Sub OnBackstageClosing()
        CERPWindowOffice2016Base.LockWindowUpdate(Handle)

        PanelRibbon.DockStyle = Janus.Windows.UI.Dock.PanelDockStyle.Top
        PanelContent.Closed = False
        PanelTitle.Closed = m_paneltitle_closed
    End Sub

    Protected Overridable Sub OnBackstageOpeningFinished()
        CERPWindowOffice2016Base.LockWindowUpdate(IntPtr.Zero)
    End Sub

    Protected Overridable Sub OnBackstageClosingFinished()
        CERPWindowOffice2016Base.LockWindowUpdate(IntPtr.Zero)
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)

        ' Without a selected backstage tab there is no page to re-lay out.
        If (Ribbon Is Nothing) OrElse (Ribbon.BackstageMenu.SelectedTab Is Nothing) Then Return
        ' Pending messages are processed first, so the reselection below works on the resized
        ' layout.
        Application.DoEvents()

        Dim c As Janus.Windows.Ribbon.BackstageTab = Ribbon.BackstageMenu.SelectedTab

        ' Selecting a throwaway tab and then the original one makes the menu select the tab again,
        ' so its page is shown anew at the new size. The temporary tab is disposed when the Using
        ' block ends.
        Using d As New Janus.Windows.Ribbon.BackstageTab

            Ribbon.BackstageMenu.SelectedTab = d
            Ribbon.BackstageMenu.SelectedTab = c

        End Using

    End Sub

    Private Overloads Sub Ribbon_CommandClick(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon.CommandClick

        ' Keys are normalized, so overrides can compare against lower-case keys regardless of
        ' spacing or case.
        OnExecuteCommand(e.Command.Key.Trim.ToLower)

    End Sub

    ''' <summary>
    ''' Does nothing by default; subclasses override it to act on ribbon commands.
    ''' </summary>
    Protected Overridable Sub OnExecuteCommand(cmd As String)

    End Sub

    ''' <summary>
    ''' Always reports False, and assignments are ignored.
    ''' </summary>
    Public Overrides Property IsCaptionAreaIcon As Boolean
        Get
            Return False
        End Get
        Set(value As Boolean)
        End Set
    End Property

#End Region


End Class

Public Class TitleBarGadget
    Inherits Control

#Region "DLL Imports"

#End Region

#Region "Enumerations"

    Enum GadgetModes
        CloseGadget = 1
        MinimizeGadget = 2
        MaximizeGadget = 3
        HelpGadget = 4
        Custom = 5
    End Enum

    Enum SizeModes
        Normal = 1
        Small = 2
    End Enum

#End Region

#Region "Declarations"

    Dim m_Hover As Boolean = False
    Dim m_Hovered As Boolean = False

    Dim m_GadgetMode As GadgetModes = GadgetModes.Custom
    Dim m_SizeMode As SizeModes = SizeModes.Normal

#End Region

#Region "Properties"

    Public Property GadgetMode As GadgetModes
        Get
            Return m_GadgetMode
        End Get
        Set(ByVal value As GadgetModes)
            m_GadgetMode = value
            Invalidate()
        End Set
    End Property

    Public Property SizeMode As SizeModes
        Get
            Return m_SizeMode
        End Get
        Set(ByVal value As SizeModes)
            m_SizeMode = value
            AdjustSize()
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The close gadget uses a fixed red; every other mode brightens BackColor by a factor of 1.05.
    ''' </summary>
    Public ReadOnly Property HoverColor As Color
        Get
            Select Case GadgetMode
                Case GadgetModes.CloseGadget
                    Return Color.FromArgb(232, 17, 35)
                Case Else
                    Return RGBHSL.ModifyBrightness(BackColor, 1.05)
            End Select
        End Get
    End Property


#End Region

#Region "Events"

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.Opaque, True)
        DoubleBuffered = True
        AdjustSize()

    End Sub
    ''' <summary>
    ''' Left empty so that form scaling does not resize the gadget, which keeps the fixed pixel
    ''' coordinates used in OnPaint in place.
    ''' </summary>
    Protected Overrides Sub ScaleControl(factor As System.Drawing.SizeF, specified As System.Windows.Forms.BoundsSpecified)

    End Sub
    ''' <summary>
    ''' The minimum and maximum sizes are equal, so the control keeps a fixed size for each mode.
    ''' </summary>
    Private Sub AdjustSize()
        Select Case m_SizeMode
            Case SizeModes.Normal
                MinimumSize = New Size(42, 31)
                MaximumSize = New Size(42, 31)
                Size = New Size(42, 29)
            Case SizeModes.Small
                MinimumSize = New Size(42, 22)
                MaximumSize = New Size(42, 22)
                Size = New Size(42, 22)
        End Select
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If m_Hover Then
            e.Graphics.Clear(HoverColor)
        Else
            e.Graphics.Clear(BackColor)
        End If


        Dim b As Brush

        ' Picks a glyph color that contrasts with the background. The weights sum to 1, so white
        ' gives 255, which is above 130 and selects black.
        If PerceivedBrightness(BackColor) > 130 Then
            b = Brushes.Black
        Else
            b = Brushes.White
        End If

        Dim addHeight As Integer = 0

        ' Small mode is 22 pixels high instead of 31, so glyphs are drawn 5 pixels higher.
        If m_SizeMode = SizeModes.Small Then
            addHeight = -5
        End If

        Using p As New Pen(b, 1)
            Select Case GadgetMode
                Case GadgetModes.CloseGadget
                    ' The cross is drawn twice, first smoothed and then aliased, with the crisp
                    ' pixels laid over the anti-aliased edges.
                    e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    e.Graphics.DrawLine(p, New Point(15, 10 + addHeight), New Point(26, 20 + addHeight))
                    e.Graphics.DrawLine(p, New Point(15, 20 + addHeight), New Point(26, 10 + addHeight))
                    e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.None
                    e.Graphics.DrawLine(p, New Point(15, 10 + addHeight), New Point(26, 20 + addHeight))
                    e.Graphics.DrawLine(p, New Point(15, 20 + addHeight), New Point(26, 10 + addHeight))
                Case GadgetModes.MinimizeGadget
                    e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    e.Graphics.DrawLine(p, 16, 17 + addHeight, 25, 17 + addHeight)

                Case GadgetModes.MaximizeGadget
                    e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    e.Graphics.DrawRectangle(p, New Rectangle(16, 10 + addHeight, 10, 10))

                Case GadgetModes.HelpGadget
                    Using img As Image = My.Resources.gadget_help
                        ' The image is placed 4 pixels left and 6 pixels up from the center.
                        e.Graphics.DrawImage(img, New PointF(Width \ 2 - 4, Height \ 2 - 6))
                    End Using
            End Select
        End Using

    End Sub

#End Region

#Region "Highlighting"

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)
        ' The control is invalidated only when the hover state changes, not on every mouse move.
        If Not m_Hover Then
            m_Hover = True
            Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        If m_Hover Then
            m_Hover = False
            ' Refresh repaints at once, so the highlight clears as soon as the pointer leaves.
            Refresh()
        End If
    End Sub

#End Region

    Private Function PerceivedBrightness(c As Color) As Long
        ' CInt widens each Byte before it is multiplied, so a value such as 255 squared (65025)
        ' does not overflow the Byte type.
        Return CLng(Math.Sqrt(CInt(c.R) * c.R * 0.241 + CInt(c.G) * c.G * 0.691 + CInt(c.B) * c.B * 0.068))
    End Function


End Class
