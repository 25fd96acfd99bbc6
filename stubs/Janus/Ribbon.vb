' Stand-in for the Janus WinForms controls: Janus.Windows.Ribbon (ribbon with tabs, groups and commands, status bar).
Imports System.ComponentModel

Namespace Janus.Windows.Ribbon

    ''' <summary>Stand-in: looks of a ribbon element (kept only).</summary>
    Public Class RibbonFormatStyle
        Public Property FontBold As Boolean?
        Public Property ForeColor As Color
    End Class

    Public Class CommandEventArgs
        Inherits EventArgs
        Public Sub New(command As CommandBase)
            Me.Command = command
        End Sub
        Public ReadOnly Property Command As CommandBase
    End Class

    Public Class CommandCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(command As CommandBase)
            Me.Command = command
        End Sub
        Public ReadOnly Property Command As CommandBase
    End Class

    Public Class DropDownClosingEventArgs
        Inherits CommandCancelEventArgs
        Public Sub New(command As CommandBase)
            MyBase.New(command)
        End Sub
    End Class

    Public Class CommandCollection
        Inherits System.Collections.ObjectModel.Collection(Of CommandBase)
        Friend Owner As Object
        Default Public Overloads ReadOnly Property Item(key As String) As CommandBase
            Get
                Return Me.FirstOrDefault(Function(c) c.Key = key)
            End Get
        End Property
        Public Sub AddRange(commands As CommandBase())
            For Each c In commands
                Add(c)
            Next
        End Sub
        Public Overloads Function Contains(key As String) As Boolean
            Return Item(key) IsNot Nothing
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As CommandBase)
            MyBase.InsertItem(index, item)
            ' a list without owner (GetAllCommands) leaves the command where it is
            If Owner IsNot Nothing Then item.Owner = Owner
            RibbonOf(Owner)?.Rebuild()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RibbonOf(Owner)?.Rebuild()
        End Sub
        Friend Shared Function RibbonOf(o As Object) As Ribbon
            While o IsNot Nothing
                If TypeOf o Is Ribbon Then Return CType(o, Ribbon)
                If TypeOf o Is RibbonGroup Then o = CType(o, RibbonGroup).Tab : Continue While
                If TypeOf o Is CommandBase Then o = CType(o, CommandBase).Owner : Continue While
                If TypeOf o Is RibbonTab Then o = CType(o, RibbonTab).Ribbon : Continue While
                If TypeOf o Is RibbonStatusBar Then Return CType(o, RibbonStatusBar).Ribbon
                Exit While
            End While
            Return Nothing
        End Function
    End Class

    ''' <summary>Stand-in: a ribbon command, shown as a tool strip item; a click raises Click and the ribbon's CommandClick.</summary>
    Public Class CommandBase
        Inherits Component
        Public Event Click As EventHandler(Of CommandEventArgs)
        Private m_text As String = ""
        Private m_enabled As Boolean = True
        Private m_visible As Boolean = True
        Private m_image As Image
        Friend Owner As Object
        Friend Items As New List(Of ToolStripItem)
        Public Sub New()
            Commands.Owner = Me
        End Sub
        Public ReadOnly Property Commands As New CommandCollection
        Public Property Key As String
        Public Property Name As String
        Public Property Tag As Object
        Public Property ToolTipText As String
        Public Property SizeStyle As CommandSizeStyle
        Public Property Style As CommandStyle
        Public Property LargeImage As Image
        ''' <summary>
        ''' ImageIndex and LargeImageIndex are only stored in this stub. The tool strip items take
        ''' their picture from Image or LargeImage, so a command that sets only an index shows no
        ''' image. Janus draws the image at that index from the image list.
        ''' </summary>
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property DropDownButtonStyle As DropDownButtonStyle
        Public Property MergeType As CommandMergeType
        ''' <summary>
        ''' SuperTipSettings are kept but never shown; the items show only the plain ToolTipText,
        ''' whereas Janus shows the super tip on hover.
        ''' </summary>
        Public Property SuperTipSettings As New Janus.Windows.Common.SuperTipSettings
        Public Property ShortcutKeys As Keys
        Public Property Text As String
            Get
                Return m_text
            End Get
            Set(value As String)
                m_text = value : UpdateItems()
            End Set
        End Property
        Public Property Image As Image
            Get
                Return If(m_image, LargeImage)
            End Get
            Set(value As Image)
                m_image = value : UpdateItems()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return m_enabled
            End Get
            Set(value As Boolean)
                m_enabled = value : UpdateItems()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return m_visible
            End Get
            Set(value As Boolean)
                m_visible = value : UpdateItems()
            End Set
        End Property
        Public ReadOnly Property Ribbon As Ribbon
            Get
                Return CommandCollection.RibbonOf(Owner)
            End Get
        End Property
        Public Sub InvokeOnClick()
            PerformClick()
        End Sub
        Public Overridable Sub PerformClick()
            OnClick(New CommandEventArgs(Me))
        End Sub
        Protected Overridable Sub OnClick(e As CommandEventArgs)
            RaiseEvent Click(Me, e)
            Dim o = Owner
            While TypeOf o Is CommandBase
                o = CType(o, CommandBase).Owner
            End While
            If TypeOf o Is RibbonStatusBar Then CType(o, RibbonStatusBar).RaiseCommandClick(e) Else Ribbon?.RaiseCommandClick(e)
        End Sub
        Friend Overridable Sub OnDropDownOpening(e As CommandCancelEventArgs)
            Ribbon?.RaiseDropDownOpening(e)
        End Sub
        Friend Overridable Sub OnDropDownClosing(e As DropDownClosingEventArgs)
            Ribbon?.RaiseDropDownClosing(e)
        End Sub
        Friend Overridable Sub UpdateItems()
            For Each it In Items
                If Not TypeOf it Is ToolStripControlHost Then it.Text = Text
                it.Image = Image
                it.Enabled = m_enabled
                it.Visible = m_visible
                it.ToolTipText = ToolTipText
            Next
        End Sub
        Friend Overridable Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As ToolStripItem
            If Commands.Count > 0 Then
                Dim mi As ToolStripDropDownItem = If(inMenu, CType(New ToolStripMenuItem, ToolStripDropDownItem), New ToolStripDropDownButton)
                AddHandler mi.DropDownOpening, Sub() OnDropDownOpening(New CommandCancelEventArgs(Me))
                AddHandler mi.DropDownClosed, Sub() OnDropDownClosing(New DropDownClosingEventArgs(Me))
                For Each c In Commands
                    mi.DropDownItems.Add(c.CreateItem(True))
                Next
                it = mi
            ElseIf inMenu Then
                it = New ToolStripMenuItem
            Else
                it = New ToolStripButton With {.TextImageRelation = If(SizeStyle = CommandSizeStyle.Large, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)}
            End If
            If Commands.Count = 0 Then AddHandler it.Click, Sub() PerformClick()
            Items.Add(it)
            UpdateItems()
            Return it
        End Function
    End Class

    Public Class ButtonCommand
        Inherits CommandBase
        Private m_checked As Boolean
        Public Sub New()
        End Sub
        Public Sub New(key As String, text As String)
            Me.Key = key : Me.Text = text
        End Sub
        Public Property Checked As Boolean
            Get
                Return m_checked
            End Get
            Set(value As Boolean)
                m_checked = value : UpdateItems()
            End Set
        End Property
        Public Property CheckOnClick As Boolean
        Public Property IsChecked As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property
        Friend Overrides Sub UpdateItems()
            MyBase.UpdateItems()
            For Each it In Items
                If TypeOf it Is ToolStripButton Then CType(it, ToolStripButton).Checked = m_checked
                If TypeOf it Is ToolStripMenuItem Then CType(it, ToolStripMenuItem).Checked = m_checked
            Next
        End Sub
    End Class

    Public Class DropDownCommand
        Inherits ButtonCommand
        Public Sub New()
        End Sub
        Public Sub New(key As String, text As String)
            MyBase.New(key, text)
        End Sub
        Public Event DropDownOpening As EventHandler(Of CommandCancelEventArgs)
        Public Event DropDownClosing As EventHandler(Of DropDownClosingEventArgs)
        Friend Overrides Sub OnDropDownOpening(e As CommandCancelEventArgs)
            RaiseEvent DropDownOpening(Me, e)
            MyBase.OnDropDownOpening(e)
        End Sub
        Friend Overrides Sub OnDropDownClosing(e As DropDownClosingEventArgs)
            RaiseEvent DropDownClosing(Me, e)
            MyBase.OnDropDownClosing(e)
        End Sub
    End Class

    Public Class CheckBoxCommand
        Inherits CommandBase
        Public Event CheckedChanged As EventHandler(Of CommandEventArgs)
        Private m_checked As Boolean
        ''' <summary>The check box the command shows (its Text, colours ...).</summary>
        Public ReadOnly Property CheckBox As New Janus.Windows.EditControls.UICheckBox
        Public Property Checked As Boolean
            Get
                Return m_checked
            End Get
            Set(value As Boolean)
                If value = m_checked Then Return
                m_checked = value : UpdateItems()
                RaiseEvent CheckedChanged(Me, New CommandEventArgs(Me))
            End Set
        End Property
        ''' <summary>A click toggles the check box, which the command reports by CheckedChanged (not by the ribbon's CommandClick).</summary>
        Protected Overrides Sub OnClick(e As CommandEventArgs)
            Checked = Not Checked
        End Sub
        Friend Overrides Sub UpdateItems()
            MyBase.UpdateItems()
            For Each it In Items
                If TypeOf it Is ToolStripButton Then CType(it, ToolStripButton).Checked = m_checked
                If TypeOf it Is ToolStripMenuItem Then CType(it, ToolStripMenuItem).Checked = m_checked
            Next
        End Sub
    End Class

    Public Class SeparatorCommand
        Inherits CommandBase
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As New ToolStripSeparator
            Items.Add(it)
            Return it
        End Function
    End Class

    Public Class LabelCommand
        Inherits CommandBase
        Public Sub New()
        End Sub
        Public Sub New(key As String, text As String)
            Me.Key = key : Me.Text = text
        End Sub
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As New ToolStripLabel
            Items.Add(it)
            UpdateItems()
            Return it
        End Function
    End Class

    Public Class ContainerControlCommand
        Inherits CommandBase
        Public Property Control As Control
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As ToolStripItem = If(Control Is Nothing, CType(New ToolStripLabel, ToolStripItem), New ToolStripControlHost(Control))
            Items.Add(it)
            Return it
        End Function
    End Class

    ''' <summary>Stand-in: a box of commands shown side by side.</summary>
    Public Class CommandBox
        Inherits CommandBase
        Public Property BoxStyle As BoxStyle
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim ts As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.None, .AutoSize = True, .BackColor = Color.Transparent}
            For Each c In Commands
                ts.Items.Add(c.CreateItem(False))
            Next
            Dim it As New ToolStripControlHost(ts)
            Items.Add(it)
            Return it
        End Function
    End Class

    ''' <summary>Stand-in: a combo box on the ribbon.</summary>
    Public Class ComboBoxCommand
        Inherits CommandBase
        Public ReadOnly Property ComboBox As New Janus.Windows.EditControls.UIComboBox
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            If ControlWidth > 0 Then ComboBox.Width = ControlWidth
            Dim it As New ToolStripControlHost(ComboBox)
            Items.Add(it)
            Return it
        End Function
    End Class

    Public Class RibbonGroup
        Inherits CommandBase
        Implements Janus.Windows.Common.IImageListProvider
        Friend Tab As RibbonTab
        Public ReadOnly Property DialogButtonSuperTipSettings As New Janus.Windows.Common.SuperTipSettings
        Public ReadOnly Property ImageList As ImageList Implements Janus.Windows.Common.IImageListProvider.ImageList
            Get
                Return Tab?.Ribbon?.ImageList
            End Get
        End Property
        Private m_enabled As Boolean = True
        ''' <summary>Enables or disables all commands of the group.</summary>
        Public Shadows Property Enabled As Boolean
            Get
                Return m_enabled
            End Get
            Set(value As Boolean)
                m_enabled = value
                For Each c In Commands
                    c.Enabled = value
                Next
            End Set
        End Property
        Public Property DialogButtonVisible As Boolean
        Public Property CommandsStyle As Object
        Public Property BoxStyle As BoxStyle
    End Class

    Public Class RibbonGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonGroup)
        Friend Tab As RibbonTab
        Default Public Overloads ReadOnly Property Item(key As String) As RibbonGroup
            Get
                Return Me.FirstOrDefault(Function(g) g.Key = key)
            End Get
        End Property
        Public Sub AddRange(groups As RibbonGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As RibbonGroup)
            MyBase.InsertItem(index, item)
            item.Tab = Tab
            Tab.Ribbon?.Rebuild()
        End Sub
    End Class

    Public Class RibbonTab
        Inherits Component
        Friend Ribbon As Ribbon
        Friend Page As New TabPage
        Private m_visible As Boolean = True
        Public Sub New()
            Groups.Tab = Me
        End Sub
        Public ReadOnly Property Groups As New RibbonGroupCollection
        Public Property Key As String
        Public Property Name As String
        Public Property Tag As Object
        Public Property Text As String
            Get
                Return Page.Text
            End Get
            Set(value As String)
                Page.Text = value
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return m_visible
            End Get
            Set(value As Boolean)
                m_visible = value
                Ribbon?.Rebuild()
            End Set
        End Property
        Public ReadOnly Property Selected As Boolean
            Get
                Return Ribbon IsNot Nothing AndAlso Ribbon.SelectedTab Is Me
            End Get
        End Property
    End Class

    Public Class RibbonTabCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonTab)
        Friend Ribbon As Ribbon
        Default Public Overloads ReadOnly Property Item(key As String) As RibbonTab
            Get
                Return Me.FirstOrDefault(Function(t) t.Key = key)
            End Get
        End Property
        Public Sub AddRange(tabs As RibbonTab())
            For Each t In tabs
                Add(t)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As RibbonTab)
            MyBase.InsertItem(index, item)
            item.Ribbon = Ribbon
            Ribbon.Rebuild()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Ribbon.Rebuild()
        End Sub
    End Class

    ''' <summary>Stand-in: a ribbon shown as a tab control; each tab holds a tool strip with the commands of its groups.</summary>
    Public Class Ribbon
        Inherits UserControl
        Implements ISupportInitialize
        Public Event CommandClick As EventHandler(Of CommandEventArgs)
        Public Event SelectedTabChanged As EventHandler
        Public Event BackstageOpening As CancelEventHandler
        Public Event BackstageOpened As EventHandler
        Public Event BackstageClosing As CancelEventHandler
        Public Event BackstageClosed As EventHandler
        Public Event QuickAccessCommandAdded As EventHandler(Of CommandEventArgs)
        Public Event QuickAccessCommandRemoved As EventHandler(Of CommandEventArgs)
        Public Event CommandDropDownOpening As EventHandler(Of CommandCancelEventArgs)
        Public Event CommandDropDownClosing As EventHandler(Of DropDownClosingEventArgs)
        Friend m_tabs As New TabControl With {.Dock = DockStyle.Fill}
        Private m_init As Boolean
        Private m_lastPage As TabPage
        Public Sub New()
            Tabs.Ribbon = Me
            BackstageCommands.Owner = Me
            BackstageMenu = New BackstageMenu(Me)
            Dock = DockStyle.Top
            Height = 100
            Controls.Add(m_tabs)
            AddHandler m_tabs.Selecting, Sub(s, e)
                                             If e.TabPage Is BackstageMenu.Page Then
                                                 Dim c As New CancelEventArgs
                                                 RaiseEvent BackstageOpening(Me, c)
                                                 e.Cancel = c.Cancel
                                             ElseIf m_lastPage Is BackstageMenu.Page Then
                                                 Dim c As New CancelEventArgs
                                                 RaiseEvent BackstageClosing(Me, c)
                                                 e.Cancel = c.Cancel
                                             End If
                                         End Sub
            AddHandler m_tabs.SelectedIndexChanged, Sub()
                                                        If m_lastPage Is BackstageMenu.Page Then RaiseEvent BackstageClosed(Me, EventArgs.Empty)
                                                        m_lastPage = m_tabs.SelectedTab
                                                        If m_lastPage IsNot Nothing AndAlso m_lastPage Is BackstageMenu.Page Then RaiseEvent BackstageOpened(Me, EventArgs.Empty)
                                                        RaiseEvent SelectedTabChanged(Me, EventArgs.Empty)
                                                    End Sub
        End Sub
        Public ReadOnly Property Tabs As New RibbonTabCollection
        Public ReadOnly Property BackstageCommands As New CommandCollection
        Public ReadOnly Property BackstageMenu As BackstageMenu
        Public Property BackstageMenuData As String
        Public Property HandlesTitleBar As Boolean
        ''' <summary>All commands of the tabs, groups and drop downs.</summary>
        Public Function GetAllCommands() As CommandCollection
            Dim all As New CommandCollection
            Dim add As Action(Of CommandCollection) = Sub(cs)
                                                          For Each c In cs
                                                              all.Add(c)
                                                              add(c.Commands)
                                                          Next
                                                      End Sub
            For Each t In Tabs
                For Each g In t.Groups
                    add(g.Commands)
                Next
            Next
            add(BackstageCommands)
            Return all
        End Function
        Friend Sub RaiseDropDownOpening(e As CommandCancelEventArgs)
            RaiseEvent CommandDropDownOpening(Me, e)
        End Sub
        Friend Sub RaiseDropDownClosing(e As DropDownClosingEventArgs)
            RaiseEvent CommandDropDownClosing(Me, e)
        End Sub
        Public Property HelpButton As New ButtonCommand
        Public Property SuperTipComponent As New Janus.Windows.Common.JanusSuperTip
        Public Property AllowMinimize As Boolean
        ''' <summary>
        ''' EnableGlassEffect, VisualStyle, Office2007ColorScheme, AllowMinimize and Minimized are
        ''' only stored in this stub and change nothing on screen; in Janus they change how the
        ''' ribbon is drawn and whether it is collapsed.
        ''' </summary>
        Public Property EnableGlassEffect As Boolean
        Public Property OfficeScrollBarStyle As OfficeScrollBarStyle
        Public Property ShowCaptionBar As Boolean
        Public Property TabStripHeight As Integer
        Public Property VisualStyle As VisualStyle
        Public Property Office2007ColorScheme As OfficeColorScheme
        Public Property ControlBoxMode As ControlBoxMode
        Public Property ImageList As ImageList
        Public Property LargeImageList As ImageList
        Public Property Minimized As Boolean
        Public Property SelectedTab As RibbonTab
            Get
                Return Tabs.FirstOrDefault(Function(t) t.Page Is m_tabs.SelectedTab)
            End Get
            Set(value As RibbonTab)
                If value IsNot Nothing Then m_tabs.SelectedTab = value.Page
            End Set
        End Property
        Friend Sub RaiseCommandClick(e As CommandEventArgs)
            RaiseEvent CommandClick(Me, e)
        End Sub
        Friend Sub Rebuild()
            If m_init Then Return
            Dim sel = m_tabs.SelectedTab
            m_tabs.TabPages.Clear()
            If BackstageCommands.Count > 0 Then m_tabs.TabPages.Add(BackstageMenu.Build())
            For Each t In Tabs
                If Not t.Visible Then Continue For
                t.Page.Controls.Clear()
                Dim ts As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .ImageScalingSize = New Size(24, 24)}
                For Each g In t.Groups
                    If Not g.Visible Then Continue For
                    If ts.Items.Count > 0 Then ts.Items.Add(New ToolStripSeparator)
                    For Each c In g.Commands
                        ts.Items.Add(c.CreateItem(False))
                    Next
                Next
                t.Page.Controls.Add(ts)
                m_tabs.TabPages.Add(t.Page)
            Next
            If sel IsNot Nothing AndAlso m_tabs.TabPages.Contains(sel) Then m_tabs.SelectedTab = sel
        End Sub
        ''' <summary>Takes in the other ribbon's tabs, groups and commands by Key (a command of the same key is replaced).</summary>
        Public Sub MergeRibbon(other As Ribbon)
            For Each t In other.Tabs.ToList
                Dim mt = Tabs(t.Key)
                If mt Is Nothing Then other.Tabs.Remove(t) : Tabs.Add(t) : Continue For
                For Each g In t.Groups.ToList
                    Dim mg = mt.Groups(g.Key)
                    If mg Is Nothing Then mt.Groups.Add(g) : Continue For
                    For Each c In g.Commands.ToList
                        Dim old = mg.Commands(c.Key)
                        If old Is Nothing Then mg.Commands.Add(c) Else mg.Commands.Insert(mg.Commands.IndexOf(old), c) : mg.Commands.Remove(old)
                    Next
                Next
            Next
            Rebuild()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_init = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_init = False : Rebuild()
        End Sub
    End Class

    ''' <summary>Stand-in: the page of a backstage tab.</summary>
    Public Class BackstageTabControl
        Inherits Panel
    End Class

    ''' <summary>Stand-in: a backstage command that shows its page in the backstage view when clicked.</summary>
    Public Class BackstageTab
        Inherits CommandBase
        Public Property TabPage As BackstageTabControl
        Public Property Font As Font
        Protected Overrides Sub OnClick(e As CommandEventArgs)
            Dim r = Ribbon
            If r IsNot Nothing Then r.BackstageMenu.SelectedTab = Me
            MyBase.OnClick(e)
        End Sub
    End Class

    ''' <summary>Stand-in: the File (backstage) view, shown as the ribbon's first tab with its commands on the left.</summary>
    Public Class BackstageMenu
        Private m_ribbon As Ribbon
        Private m_selected As BackstageTab
        Friend Page As New TabPage
        Private m_content As New Panel With {.Dock = DockStyle.Fill}
        Friend Sub New(r As Ribbon)
            m_ribbon = r
            Text = "File"
        End Sub
        Public Property Key As String
        Public ReadOnly Property Commands As CommandCollection
            Get
                Return m_ribbon.BackstageCommands
            End Get
        End Property
        Public Property Text As String
            Get
                Return Page.Text
            End Get
            Set(value As String)
                Page.Text = value
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return Page.BackColor
            End Get
            Set(value As Color)
                Page.BackColor = value
            End Set
        End Property
        Public Property Selected As Boolean
            Get
                Return m_ribbon.m_tabs.SelectedTab Is Page
            End Get
            Set(value As Boolean)
                If value Then
                    m_ribbon.m_tabs.SelectedTab = Page
                ElseIf Selected AndAlso m_ribbon.m_tabs.TabCount > 1 Then
                    m_ribbon.m_tabs.SelectedIndex = 1
                End If
            End Set
        End Property
        Public Sub Hide()
            Selected = False
        End Sub
        Public Property SelectedTab As BackstageTab
            Get
                Return m_selected
            End Get
            Set(value As BackstageTab)
                m_selected = value
                m_content.Controls.Clear()
                If value IsNot Nothing AndAlso value.TabPage IsNot Nothing Then
                    value.TabPage.Dock = DockStyle.Fill
                    m_content.Controls.Add(value.TabPage)
                End If
            End Set
        End Property
        Friend Function Build() As TabPage
            Page.Controls.Clear()
            Dim ts As New ToolStrip With {.Dock = DockStyle.Left, .LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow, .GripStyle = ToolStripGripStyle.Hidden, .Width = 140}
            For Each c In m_ribbon.BackstageCommands
                ts.Items.Add(c.CreateItem(False))
            Next
            Page.Controls.Add(m_content)
            Page.Controls.Add(ts)
            Return Page
        End Function
    End Class

    Public Class StatusBarPanel
        Inherits ButtonCommand
        Private m_icon As Icon
        Public Shadows Property Icon As Icon
            Get
                Return m_icon
            End Get
            Set(value As Icon)
                m_icon = value
                Image = If(value Is Nothing, Nothing, value.ToBitmap)
            End Set
        End Property
        Public Property Width As Integer = 100
        Public Property AutoSize As Object
        Public Property Alignment As Object
        Public Property PanelBorder As Object
        Friend Overrides Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As New ToolStripStatusLabel With {.AutoSize = False, .Width = Width}
            Items.Add(it)
            UpdateItems()
            Return it
        End Function
    End Class

    ''' <summary>Stand-in: a status strip showing its panels.</summary>
    Public Class RibbonStatusBar
        Inherits StatusStrip
        Implements ISupportInitialize
        Public Sub New()
            LeftPanelCommands.Owner = Me
            RightPanelCommands.Owner = Me
        End Sub
        Public ReadOnly Property LeftPanelCommands As New CommandCollection
        Public ReadOnly Property RightPanelCommands As New CommandCollection
        ''' <summary>
        ''' VisualStyle and Office2007ColorScheme are only stored here and leave the status strip's
        ''' look unchanged, unlike Janus, which draws the status bar in that style.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public Property Office2007ColorScheme As OfficeColorScheme
        Public Property ImageList As ImageList
        Public Property SuperTipComponent As New Janus.Windows.Common.JanusSuperTip
        Public Event CommandClick As EventHandler(Of CommandEventArgs)
        Friend Property Ribbon As Ribbon
        Friend Sub RaiseCommandClick(e As CommandEventArgs)
            RaiseEvent CommandClick(Me, e)
        End Sub
        ''' <summary>
        ''' BeginInit does nothing, and only EndInit fills the strip from the two panel lists. A
        ''' panel added to LeftPanelCommands or RightPanelCommands after EndInit stays hidden until
        ''' EndInit runs again. The Janus status bar shows panels added at run time.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Items.Clear()
            For Each c In LeftPanelCommands
                Items.Add(c.CreateItem(False))
            Next
            Items.Add(New ToolStripStatusLabel With {.Spring = True})
            For Each c In RightPanelCommands
                Items.Add(c.CreateItem(False))
            Next
        End Sub
    End Class

    ''' <summary>Stand-in: draws the Office frame on a form (nothing under Mono).</summary>
    Public Class OfficeFormAdorner
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property Form As Form
        Public Property VisualStyle As VisualStyle
        Public Property Office2007ColorScheme As OfficeColorScheme
        Public Property Office2007CustomColor As Color
        Public Property DocumentName As String
        Public Property TitleBarFont As Font
    End Class

End Namespace
