' Stand-in for the Janus WinForms controls: Janus.Windows.UI (format styles) and Janus.Windows.UI.Dock (docked panels).
Imports System.ComponentModel

Namespace Janus.Windows.UI

    ''' <summary>Stand-in: looks of a Janus UI element (only kept, partly applied by the owner).</summary>
    Public Class FormatStyle
        Public Property BackColor As Color
        Public Property BackColorGradient As Color
        Public Property BackgroundGradientMode As BackgroundGradientMode
        Public Property ForeColor As Color
        Public Property FontBold As TriState
        Public Property FontItalic As TriState
        Public Property FontUnderline As TriState
        Public Property FontSize As Single
        Public Property FontName As String
        Public Property Font As Font
        Public Property Alpha As Integer
        Public Property BackColorAlphaMode As Object
        Public Property TextAlignment As Object
        Public Property BorderColor As Color
        Public Property Blend As Single
        Public Property BackgroundImage As Image
        Public Property BackgroundImageDrawMode As Object
    End Class

End Namespace

Namespace Janus.Windows.UI.Dock

    Public Class PanelPadding
        Public Property Bottom As Integer
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property All As Integer
            Get
                Return If(Left = Right AndAlso Left = Top AndAlso Left = Bottom, Left, -1)
            End Get
            Set(value As Integer)
                Left = value : Right = value : Top = value : Bottom = value
            End Set
        End Property
    End Class

    ''' <summary>Stand-in: keeps the panels of a form; their docking comes from the designer's panel info.</summary>
    Public Class UIPanelManager
        Inherits Component
        Implements ISupportInitialize
        Private m_info As New Dictionary(Of Guid, Object())
        Public Sub New()
            Panels = New UIPanelCollection(Me, Nothing)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub
        Public ReadOnly Property Panels As UIPanelCollection
        Public Property ContainerControl As ContainerControl
        ''' <summary>
        ''' These option properties, and the others on the manager, are only stored: in this stub
        ''' panels cannot be dragged, dropped or auto-hidden, unlike Janus, which applies these
        ''' settings to its docked panels.
        ''' </summary>
        Public Property AllowPanelDrag As Boolean = True
        Public Property AllowPanelDrop As Boolean = True
        Public Property AllowAutoHideAnimation As Boolean
        Public Property AutoHideButtonVisible As Boolean
        Public Property PanelPadding As New PanelPadding
        Public Property SplitterSize As Integer = 4
        Public Property VisualStyle As PanelVisualStyle
        Public Property OfficeColorScheme As Janus.Windows.UI.OfficeColorScheme
        Public Property DefaultPanelSettings As New UIPanelSettings
        Public Property BackColorAutoHideStrip As Color
        Public Property Tag As Object

        Public Sub BeginPanelInfo()
            m_info.Clear()
        End Sub
        Public Sub AddDockPanelInfo(id As Guid, dock As PanelDockStyle, size As Size, visible As Boolean)
            m_info(id) = New Object() {dock, size, visible}
        End Sub
        Public Sub AddDockPanelInfo(id As Guid, groupStyle As PanelGroupStyle, dock As PanelDockStyle, selected As Boolean, size As Size, visible As Boolean)
            m_info(id) = New Object() {dock, size, visible}
        End Sub
        ''' <summary>
        ''' This overload, the next AddDockPanelInfo overload and every AddFloatingPanelInfo
        ''' overload have empty bodies. Info for panels inside a group and for floating panels is
        ''' therefore dropped, and EndPanelInfo never floats a panel or sizes it within its group,
        ''' unlike Janus, which lays these panels out too.
        ''' </summary>
        Public Sub AddDockPanelInfo(id As Guid, groupId As Guid, size As Integer, visible As Boolean)
        End Sub
        Public Sub AddDockPanelInfo(id As Guid, groupId As Guid, size As Integer, selected As Boolean, visible As Boolean)
        End Sub
        Public Sub AddFloatingPanelInfo(id As Guid, location As Point, size As Size, visible As Boolean)
        End Sub
        Public Sub AddFloatingPanelInfo(id As Guid, groupStyle As PanelGroupStyle, selected As Boolean, location As Point, size As Size, visible As Boolean)
        End Sub
        Public Sub AddFloatingPanelInfo(id As Guid, groupId As Guid, visible As Boolean)
        End Sub
        Public Sub AddFloatingPanelInfo(id As Guid, groupId As Guid, size As Integer, visible As Boolean)
        End Sub
        ''' <summary>Docks each panel as the panel info says.</summary>
        Public Sub EndPanelInfo()
            For Each p As UIPanelBase In Panels
                Dim inf As Object() = Nothing
                If m_info.TryGetValue(p.Id, inf) Then
                    Dim ds = CType(inf(0), PanelDockStyle)
                    Dim sz = CType(inf(1), Size)
                    p.Dock = UIPanelBase.ToDock(ds)
                    ' Only the panel's extent across its docked edge is applied, and no splitter
                    ' is added, so SplitterSize has no effect in this stub. Janus, by contrast,
                    ' lets docked panels be resized with splitters.
                    If ds = PanelDockStyle.Left OrElse ds = PanelDockStyle.Right Then p.Width = sz.Width Else If ds <> PanelDockStyle.Fill Then p.Height = sz.Height
                    p.Visible = CBool(inf(2))
                End If
            Next
        End Sub
        Public ReadOnly Property TabbedMdiSettings As New TabbedMdiSettings
        ''' <summary>
        ''' The style and rightToLeft arguments are ignored here. The color comes from the instance
        ''' overload, which maps a few PanelColors to system colors and all others to
        ''' SystemColors.Control, whereas Janus picks the colors for the given visual style.
        ''' </summary>
        Public Shared Function GetDefaultColor(c As PanelColors, style As PanelVisualStyle, rightToLeft As Boolean) As Color
            Return New UIPanelManager().GetDefaultColor(c)
        End Function
        Public Function GetDefaultColor(c As PanelColors) As Color
            Select Case c
                Case PanelColors.ActiveCaption : Return SystemColors.ActiveCaption
                Case PanelColors.Border, PanelColors.PanelBorder, PanelColors.TasksPaneItemBorder : Return SystemColors.ControlDark
                Case PanelColors.LightControl, PanelColors.HighlightSecondary : Return SystemColors.ControlLight
                Case Else : Return SystemColors.Control
            End Select
        End Function
        Public Event MdiTabMouseUp As EventHandler(Of MdiTabMouseEventArgs)
        Public Property TabbedMdi As Boolean
        Private m_mdiTabs As TabControl
        ''' <summary>Shows a tab for each MDI child of the form above its MDI area.</summary>
        Private Sub ShowMdiTabs(f As Form)
            ' The MDI tabs here are a plain WinForms TabControl docked above the MDI client.
            ' TabbedMdiSettings such as ShowCloseButton, AllowDrag and MaxTabSize are never read,
            ' unlike Janus, which applies them to its MDI tabs.
            m_mdiTabs = New TabControl With {.Dock = DockStyle.Top, .Height = 24}
            f.Controls.Add(m_mdiTabs)
            ' the MDI children show in front of a panel docked to fill the same area
            Dim mc = f.Controls.OfType(Of MdiClient).FirstOrDefault
            If mc IsNot Nothing Then mc.BringToFront()
            AddHandler f.MdiChildActivate, Sub() SyncMdiTabs(f)
            AddHandler m_mdiTabs.SelectedIndexChanged, Sub()
                                                           Dim c = TryCast(m_mdiTabs.SelectedTab?.Tag, Form)
                                                           If c IsNot Nothing AndAlso c IsNot f.ActiveMdiChild Then c.Activate()
                                                       End Sub
            AddHandler m_mdiTabs.MouseUp, Sub(s, e)
                                              For i = 0 To m_mdiTabs.TabCount - 1
                                                  If m_mdiTabs.GetTabRect(i).Contains(e.Location) Then RaiseEvent MdiTabMouseUp(Me, New MdiTabMouseEventArgs(e, New MdiTab(CType(m_mdiTabs.TabPages(i).Tag, Form))))
                                              Next
                                          End Sub
        End Sub
        Private Sub SyncMdiTabs(f As Form)
            For Each p In m_mdiTabs.TabPages.Cast(Of TabPage).Where(Function(t) Not f.MdiChildren.Contains(CType(t.Tag, Form))).ToList
                m_mdiTabs.TabPages.Remove(p)
            Next
            For Each c In f.MdiChildren.Where(Function(m) Not m_mdiTabs.TabPages.Cast(Of TabPage).Any(Function(t) t.Tag Is m))
                Dim p As New TabPage(c.Text) With {.Tag = c}
                AddHandler c.TextChanged, Sub() p.Text = c.Text
                AddHandler c.FormClosed, Sub() m_mdiTabs.TabPages.Remove(p)
                m_mdiTabs.TabPages.Add(p)
            Next
            Dim a = m_mdiTabs.TabPages.Cast(Of TabPage).FirstOrDefault(Function(t) t.Tag Is f.ActiveMdiChild)
            If a IsNot Nothing Then m_mdiTabs.SelectedTab = a
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim f = If(TryCast(ContainerControl, Form), Panels.Cast(Of UIPanelBase).Select(Function(p) p.FindForm).FirstOrDefault(Function(x) x IsNot Nothing))
            If TabbedMdi AndAlso m_mdiTabs Is Nothing AndAlso f IsNot Nothing AndAlso f.IsMdiContainer Then ShowMdiTabs(f)
        End Sub
    End Class

    ''' <summary>Stand-in: the tab of an MDI child.</summary>
    Public Class MdiTab
        Public Sub New(form As Form)
            Me.Form = form
        End Sub
        Public ReadOnly Property Form As Form
    End Class

    Public Class TabbedMdiSettings
        Public Property AllowDrag As Boolean
        Public Property MaxTabSize As Integer
        Public Property ShowCloseButton As Boolean
        Public Property TabCaptionTrimming As StringTrimming
        Public Property UseFormIcons As Boolean
    End Class

    Public Class UIPanelSettings
        Public Property CaptionStyle As PanelCaptionStyle
        Public Property InnerAreaStyle As PanelInnerAreaStyle
        Public Property TabStateStyles As Object
        Public Property CaptionFormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property InnerContainerFormatStyle As New Janus.Windows.UI.FormatStyle
    End Class

    Public Class UIPanelCollection
        Inherits System.Collections.ObjectModel.Collection(Of UIPanelBase)
        Private m_manager As UIPanelManager
        Private m_group As UIPanelGroup
        Friend Sub New(manager As UIPanelManager, group As UIPanelGroup)
            m_manager = manager : m_group = group
        End Sub
        Default Public Overloads ReadOnly Property Item(key As String) As UIPanelBase
            Get
                Return Me.FirstOrDefault(Function(p) p.Name = key OrElse p.Key = key)
            End Get
        End Property
        Protected Overrides Sub InsertItem(index As Integer, item As UIPanelBase)
            MyBase.InsertItem(index, item)
            item.PanelManager = If(m_manager, If(m_group Is Nothing, Nothing, m_group.PanelManager))
            If m_group IsNot Nothing Then m_group.AddPanel(item)
        End Sub
    End Class

    ''' <summary>Stand-in: a panel with a caption bar (hidden when CaptionVisible is False) above its inner area.</summary>
    Public Class UIPanelBase
        Inherits Panel
        Implements ISupportInitialize
        Protected m_caption As New Label With {.Dock = System.Windows.Forms.DockStyle.Top, .Height = 20, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ActiveCaption, .ForeColor = SystemColors.ActiveCaptionText}
        Private m_captionVisible As Janus.Windows.UI.InheritableBoolean
        Private m_closed As Boolean
        Public Sub New()
            Controls.Add(m_caption)
        End Sub
        Public Property Id As Guid
        Public Property Key As String
        Public Property PanelManager As UIPanelManager
        Public Property ActiveCaptionMode As ActiveCaptionMode
        Public Property BorderCaption As Janus.Windows.UI.InheritableBoolean
        Public Property BorderPanel As Janus.Windows.UI.InheritableBoolean
        Public Property CaptionStyle As PanelCaptionStyle
        Public Property CaptionFormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property CaptionDisplayMode As Object
        Public Property CloseButtonVisible As Janus.Windows.UI.InheritableBoolean
        Public Property AutoHideButtonVisible As Janus.Windows.UI.InheritableBoolean
        Public Property AllowFloat As Janus.Windows.UI.InheritableBoolean
        Public Property AutoHide As Boolean
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property ToolTipText As String
        Public Property TabStateStyles As Object
        Public Property InnerContainerFormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property DockStyle As PanelDockStyle
            Get
                Select Case Dock
                    Case System.Windows.Forms.DockStyle.Fill : Return PanelDockStyle.Fill
                    Case System.Windows.Forms.DockStyle.Left : Return PanelDockStyle.Left
                    Case System.Windows.Forms.DockStyle.Right : Return PanelDockStyle.Right
                    Case System.Windows.Forms.DockStyle.Bottom : Return PanelDockStyle.Bottom
                End Select
                Return PanelDockStyle.Top
            End Get
            Set(value As PanelDockStyle)
                Dock = ToDock(value)
            End Set
        End Property
        Friend Shared Function ToDock(ds As PanelDockStyle) As System.Windows.Forms.DockStyle
            Select Case ds
                Case PanelDockStyle.Fill : Return System.Windows.Forms.DockStyle.Fill
                Case PanelDockStyle.Left : Return System.Windows.Forms.DockStyle.Left
                Case PanelDockStyle.Right : Return System.Windows.Forms.DockStyle.Right
                Case PanelDockStyle.Bottom : Return System.Windows.Forms.DockStyle.Bottom
            End Select
            Return System.Windows.Forms.DockStyle.Top
        End Function
        Public Property CaptionVisible As Janus.Windows.UI.InheritableBoolean
            Get
                Return m_captionVisible
            End Get
            Set(value As Janus.Windows.UI.InheritableBoolean)
                m_captionVisible = value
                m_caption.Visible = value <> Janus.Windows.UI.InheritableBoolean.False
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value : m_caption.Text = value
            End Set
        End Property
        Public Property Closed As Boolean
            Get
                Return m_closed
            End Get
            Set(value As Boolean)
                m_closed = value : Visible = Not value
            End Set
        End Property
        Public Sub Close()
            Closed = True
        End Sub
        Public ReadOnly Property ParentGroup As UIPanelGroup
            Get
                Dim p = Parent
                While p IsNot Nothing AndAlso Not TypeOf p Is UIPanelGroup
                    p = p.Parent
                End While
                Return CType(p, UIPanelGroup)
            End Get
        End Property
        ''' <summary>Shows the panel (selecting it in its group) and focuses it.</summary>
        Public Sub Activate()
            Closed = False
            If ParentGroup IsNot Nothing Then ParentGroup.SelectedPanel = Me
            Focus()
        End Sub
        Public Sub Show()
            Closed = False
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UIPanel
        Inherits UIPanelBase
        Private m_inner As UIPanelInnerContainer
        Public Property InnerAreaStyle As PanelInnerAreaStyle
        Public Property InnerContainer As UIPanelInnerContainer
            Get
                Return m_inner
            End Get
            Set(value As UIPanelInnerContainer)
                If m_inner IsNot Nothing Then Controls.Remove(m_inner)
                m_inner = value
                If value IsNot Nothing Then
                    value.Dock = System.Windows.Forms.DockStyle.Fill
                    Controls.Add(value)
                    value.BringToFront()
                End If
            End Set
        End Property
    End Class

    Public Class UIPanelInnerContainer
        Inherits Panel
    End Class

    ''' <summary>Stand-in: a group of panels, shown as tabs (GroupStyle Tab) or stacked.</summary>
    Public Class UIPanelGroup
        Inherits UIPanelBase
        Private m_tabs As New TabControl With {.Dock = System.Windows.Forms.DockStyle.Fill}
        Public Sub New()
            Panels = New UIPanelCollection(Nothing, Me)
            Controls.Add(m_tabs)
            m_tabs.BringToFront()
        End Sub
        Public ReadOnly Property Panels As UIPanelCollection
        Public Property GroupStyle As PanelGroupStyle
        Public Property StaticGroup As Boolean
        Public Property TabDisplayMode As TabDisplayMode
        Public Property TabScrollButtons As TabScrollButtons
        Public Property SelectedPanel As UIPanelBase
            Get
                If m_tabs.SelectedTab Is Nothing OrElse m_tabs.SelectedTab.Controls.Count = 0 Then Return Nothing
                Return TryCast(m_tabs.SelectedTab.Controls(0), UIPanelBase)
            End Get
            Set(value As UIPanelBase)
                If value IsNot Nothing AndAlso value.Parent IsNot Nothing Then m_tabs.SelectedTab = TryCast(value.Parent, TabPage)
            End Set
        End Property
        ''' <summary>
        ''' Each added panel gets its own tab page whatever GroupStyle holds, unlike Janus, where
        ''' GroupStyle decides whether a group shows its panels as tabs or stacks them.
        ''' </summary>
        Friend Sub AddPanel(p As UIPanelBase)
            Dim page As New TabPage(p.Text)
            p.Dock = System.Windows.Forms.DockStyle.Fill
            page.Controls.Add(p)
            m_tabs.TabPages.Add(page)
            AddHandler p.TextChanged, Sub() page.Text = p.Text
        End Sub
    End Class

    Public Class MdiTabMouseEventArgs
        Inherits MouseEventArgs
        Public Sub New(e As MouseEventArgs)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
        End Sub
        Public Sub New(e As MouseEventArgs, tab As MdiTab)
            Me.New(e)
            Me.Tab = tab
        End Sub
        Public ReadOnly Property Tab As MdiTab
    End Class

End Namespace
