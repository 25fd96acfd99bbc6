' Stand-in for the Janus WinForms controls: Janus.Windows.UI.CommandBars (command manager, tool bars, menus, context menus).
Imports System.ComponentModel

Namespace Janus.Windows.UI.CommandBars

    Public Class CommandEventArgs
        Inherits EventArgs
        Public Sub New(command As UICommand)
            Me.Command = command
        End Sub
        Public ReadOnly Property Command As UICommand
    End Class

    Public Delegate Sub CommandEventHandler(sender As Object, e As CommandEventArgs)

    Public Class UICommandCollection
        Inherits System.Collections.ObjectModel.Collection(Of UICommand)
        Friend Owner As Object
        Default Public Overloads ReadOnly Property Item(key As String) As UICommand
            Get
                Return Me.FirstOrDefault(Function(c) c.Key = key)
            End Get
        End Property
        Public Sub AddRange(commands As UICommand())
            For Each c In commands
                Add(c)
            Next
        End Sub
        Public Overloads Function Add(key As String) As UICommand
            Dim c As New UICommand(key)
            Add(c)
            Return c
        End Function
        Public Function Contains(key As String) As Boolean
            Return Item(key) IsNot Nothing
        End Function
        Public Overloads Sub Remove(key As String)
            Dim c = Item(key)
            If c IsNot Nothing Then Remove(c)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As UICommand)
            MyBase.InsertItem(index, item)
            item.Owner = Owner
            Changed()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed()
        End Sub
        Private Sub Changed()
            Dim bar = TryCast(Owner, UICommandBar)
            If bar IsNot Nothing Then bar.Rebuild()
        End Sub
    End Class

    ''' <summary>Stand-in: a command. Copies on bars and menus share the Key of a command of the manager and take
    ''' their text, image, state and sub commands from it unless set on the copy.</summary>
    Public Class UICommand
        Inherits Component
        Public Event Click As CommandEventHandler
        Private m_text As String
        Private m_image As Image
        Private m_enabled As InheritableBoolean
        Private m_visible As InheritableBoolean
        Private m_checked As InheritableBoolean
        Private m_type As CommandType
        Private m_commands As New UICommandCollection
        Friend Owner As Object
        Friend Items As New List(Of ToolStripItem)
        Public Sub New()
            m_commands.Owner = Me
        End Sub
        Public Sub New(key As String)
            Me.New()
            Me.Key = key
        End Sub
        Public Sub New(key As String, text As String)
            Me.New(key)
            m_text = text
        End Sub
        Public Sub New(key As String, text As String, type As CommandType)
            Me.New(key, text)
            m_type = type
        End Sub
        Public Property Key As String
        Public Property Name As String
        Public Property Tag As Object
        Public Property ToolTipText As String
        Public Property Shortcut As Shortcut
        Public Property ImageIndex As Integer = -1
        Public Property ImageKey As String
        Public Property Icon As Icon
        Public Property CommandStyle As CommandStyle
        Public Property CategoryName As String
        Public Property IsEditableControl As InheritableBoolean
        Public Property ShowTextInContainers As InheritableBoolean
        Public Property MergeType As CommandMergeType
        Public Property MergeOrder As Integer
        Public Property DropDownButtonStyle As DropDownButtonStyle
        Public Property TextImageRelation As TextImageRelation
        Public Property Control As Control
        Public Property ControlWidth As Integer
        Public Property SuperTipSettings As New Janus.Windows.Common.SuperTipSettings
        Public Property StateStyles As Object
        Public Property Description As String
        Public Property PopupSettings As Object

        Public ReadOnly Property CommandManager As UICommandManager
            Get
                Dim o = Owner
                While o IsNot Nothing
                    If TypeOf o Is UICommandManager Then Return CType(o, UICommandManager)
                    If TypeOf o Is UICommand Then o = CType(o, UICommand).Owner : Continue While
                    If TypeOf o Is UICommandBar Then Return CType(o, UICommandBar).CommandManager
                    If TypeOf o Is UIContextMenu Then Return CType(o, UIContextMenu).CommandManager
                    Exit While
                End While
                Return Nothing
            End Get
        End Property
        ''' <summary>The command of the manager with this Key (itself when it is that one).</summary>
        Friend ReadOnly Property Master As UICommand
            Get
                Dim m = CommandManager
                If m Is Nothing OrElse Owner Is m Then Return Me
                Dim c = m.Commands(Key)
                Return If(c, Me)
            End Get
        End Property
        Public Property Text As String
            Get
                If m_text Is Nothing AndAlso Master IsNot Me Then Return Master.Text
                Return If(m_text, "")
            End Get
            Set(value As String)
                m_text = value : Update()
            End Set
        End Property
        Public Property Image As Image
            Get
                If m_image Is Nothing AndAlso Master IsNot Me Then Return Master.Image
                If m_image Is Nothing AndAlso Icon IsNot Nothing Then Return Icon.ToBitmap
                Return m_image
            End Get
            Set(value As Image)
                m_image = value : Update()
            End Set
        End Property
        Public Property Enabled As InheritableBoolean
            Get
                If m_enabled = InheritableBoolean.Default AndAlso Master IsNot Me Then Return Master.Enabled
                Return m_enabled
            End Get
            Set(value As InheritableBoolean)
                m_enabled = value : Update()
            End Set
        End Property
        Public Property IsEnabled As Boolean
            Get
                Return Enabled <> InheritableBoolean.False
            End Get
            Set(value As Boolean)
                Enabled = If(value, InheritableBoolean.True, InheritableBoolean.False)
            End Set
        End Property
        Public Property Visible As InheritableBoolean
            Get
                If m_visible = InheritableBoolean.Default AndAlso Master IsNot Me Then Return Master.Visible
                Return m_visible
            End Get
            Set(value As InheritableBoolean)
                m_visible = value : Update()
            End Set
        End Property
        Public Property Checked As InheritableBoolean
            Get
                If m_checked = InheritableBoolean.Default AndAlso Master IsNot Me Then Return Master.Checked
                Return m_checked
            End Get
            Set(value As InheritableBoolean)
                m_checked = value : Update()
            End Set
        End Property
        Public ReadOnly Property IsChecked As Boolean
            Get
                Return Checked = InheritableBoolean.True
            End Get
        End Property
        Public Property CommandType As CommandType
            Get
                If m_type = CommandType.Command AndAlso Master IsNot Me Then Return Master.CommandType
                Return m_type
            End Get
            Set(value As CommandType)
                m_type = value
            End Set
        End Property
        Public ReadOnly Property Commands As UICommandCollection
            Get
                If m_commands.Count = 0 AndAlso Master IsNot Me Then Return Master.Commands
                Return m_commands
            End Get
        End Property
        Public Sub InvokeOnClick()
            PerformClick()
        End Sub
        Public Sub PerformClick()
            Dim m = CommandManager
            If m IsNot Nothing Then m.RaiseCommandClick(Me) Else OnClick(New CommandEventArgs(Me))
        End Sub
        Friend Sub OnClick(e As CommandEventArgs)
            RaiseEvent Click(Me, e)
        End Sub
        ''' <summary>Brings the items that show this command (and the copies of its key) up to date.</summary>
        Private Sub Update()
            Dim m = CommandManager
            If m IsNot Nothing AndAlso Master Is Me Then
                m.UpdateKey(Key)
            Else
                UpdateItems()
            End If
        End Sub
        Friend Sub UpdateItems()
            For Each it In Items
                it.Text = Text
                If CommandType <> CommandType.Separator Then
                    it.Image = Image
                    it.Enabled = IsEnabled
                    it.Visible = Visible <> InheritableBoolean.False
                    it.ToolTipText = If(ToolTipText, Master.ToolTipText)
                    If TypeOf it Is ToolStripMenuItem Then CType(it, ToolStripMenuItem).Checked = IsChecked
                    If TypeOf it Is ToolStripButton Then CType(it, ToolStripButton).Checked = IsChecked
                End If
            Next
        End Sub
        ''' <summary>Makes a menu or tool bar item for this command.</summary>
        Friend Function CreateItem(inMenu As Boolean) As ToolStripItem
            Dim it As ToolStripItem
            Select Case CommandType
                Case CommandType.Separator : it = New ToolStripSeparator
                Case CommandType.Label : it = New ToolStripLabel
                Case CommandType.TextBoxCommand, CommandType.TextBox : it = New ToolStripTextBox
                Case CommandType.ControlContainer
                    If Control IsNot Nothing Then it = New ToolStripControlHost(Control) Else it = New ToolStripLabel
                Case Else
                    If inMenu OrElse Commands.Count > 0 Then
                        Dim mi As New ToolStripMenuItem
                        Dim sc = If(Shortcut <> Shortcut.None, Shortcut, Master.Shortcut)
                        If sc <> Shortcut.None Then mi.ShortcutKeys = CType(sc, Keys)
                        If Commands.Count > 0 Then
                            mi.DropDownItems.Add(New ToolStripSeparator)
                            AddHandler mi.DropDownOpening, Sub()
                                                               mi.DropDownItems.Clear()
                                                               For Each c In Commands
                                                                   mi.DropDownItems.Add(c.CreateItem(True))
                                                               Next
                                                           End Sub
                        End If
                        it = mi
                    Else
                        it = New ToolStripButton
                    End If
                    If CommandStyle = CommandStyle.Image OrElse CommandStyle = CommandStyle.ImageOnly Then it.DisplayStyle = ToolStripItemDisplayStyle.Image
                    If Commands.Count = 0 Then AddHandler it.Click, Sub() PerformClick()
            End Select
            Items.Add(it)
            UpdateItems()
            Return it
        End Function
    End Class

    Public Class UICommandCategory
        Inherits Component
        Public Property Key As String
        Public Property Name As String
        Public Property Text As String
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>Stand-in: holds the commands, bars and context menus of a form and raises CommandClick.</summary>
    Public Class UICommandManager
        Inherits Component
        Implements ISupportInitialize
        Public Event CommandClick As CommandEventHandler
        Private m_edit As New UIContextMenu
        Public Sub New()
            Commands.Owner = Me
            m_edit.CommandManager = Me
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub
        Public ReadOnly Property Commands As New UICommandCollection
        Public ReadOnly Property CommandBars As New UICommandBarCollection(Me)
        Public ReadOnly Property ContextMenus As New UIContextMenuCollection(Me)
        Public ReadOnly Property Categories As New List(Of UICommandCategory)
        Public Property ContainerControl As Control
        Public Property TopRebar As UIRebar
        Public Property BottomRebar As UIRebar
        Public Property LeftRebar As UIRebar
        Public Property RightRebar As UIRebar
        Public Property Id As Guid
        Public Property VisualStyle As VisualStyle
        Public Property Office2007ColorScheme As Object
        Public Property OfficeColorScheme As Object
        Public Property UseCompatibleTextRendering As Boolean
        Public Property ShowShadowUnderMenus As Boolean
        Public Property SettingsKey As String
        Public Property ImageList As ImageList
        Public Property AllowMerge As Boolean
        Public Property AllowCustomize As InheritableBoolean
        Public Property ShowAddRemoveButton As InheritableBoolean
        Public Property ShowCustomizeButton As InheritableBoolean
        Public Property ShowQuickCustomizeMenu As Boolean
        Public Property LockCommandBars As Boolean
        Public Property CommandsStateStyles As New CommandsStateStyles
        Public Property CommandBarsFormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property PopupSettings As New PopupSettings
        Public ReadOnly Property EditContextMenu As UIContextMenu
            Get
                Return m_edit
            End Get
        End Property
        Public Shared Function GetUIVersionString() As String
            ' This stub returns the version of the assembly that holds it, not the version of the
            ' Janus UI library that the real method reports.
            Return GetType(UICommandManager).Assembly.GetName.Version.ToString
        End Function
        Public Sub SetContextMenu(ctl As Control, menu As UIContextMenu)
            ctl.ContextMenuStrip = menu
        End Sub
        Public Function GetContextMenu(ctl As Control) As UIContextMenu
            Return TryCast(ctl.ContextMenuStrip, UIContextMenu)
        End Function
        ''' <summary>
        ''' This stub has an empty body, so none of the other manager's commands or bars are merged
        ''' into this one, whereas the Janus UICommandManager merges them into its own bars.
        ''' </summary>
        Public Sub MergeCommandManager(other As UICommandManager)
        End Sub
        ''' <summary>
        ''' This stub has an empty body, so it undoes nothing, whereas the Janus UICommandManager
        ''' removes what an earlier merge of that manager added.
        ''' </summary>
        Public Sub UnMergeCommandManager(other As UICommandManager)
        End Sub
        Friend Sub RaiseCommandClick(cmd As UICommand)
            Dim e As New CommandEventArgs(cmd)
            cmd.OnClick(e)
            If cmd.Master IsNot cmd Then cmd.Master.OnClick(e)
            RaiseEvent CommandClick(Me, e)
        End Sub
        Friend Sub UpdateKey(key As String)
            Dim all As New List(Of UICommand)
            For Each b In CommandBars
                Collect(b.Commands, all)
            Next
            For Each m In ContextMenus
                Collect(m.Commands, all)
            Next
            Collect(Commands, all)
            For Each c In all
                If c.Key = key Then c.UpdateItems()
            Next
        End Sub
        Private Shared Sub Collect(cs As UICommandCollection, all As List(Of UICommand))
            For Each c In cs
                If all.Contains(c) Then Continue For
                all.Add(c)
                Collect(c.Commands, all)
            Next
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CommandsStateStyles
        Public Property FormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property HotFormatStyle As New Janus.Windows.UI.FormatStyle
        Public Property PressedFormatStyle As New Janus.Windows.UI.FormatStyle
    End Class

    Public Class PopupSettings
        Public Property ShowShadow As Boolean
        Public Property ImageSize As Size
        Public Property AnimationType As Object
    End Class

    Public Class UICommandBarCollection
        Inherits System.Collections.ObjectModel.Collection(Of UICommandBar)
        Private m_manager As UICommandManager
        Friend Sub New(m As UICommandManager)
            m_manager = m
        End Sub
        Default Public Overloads ReadOnly Property Item(key As String) As UICommandBar
            Get
                Return Me.FirstOrDefault(Function(b) b.Key = key)
            End Get
        End Property
        Public Sub AddRange(bars As UICommandBar())
            For Each b In bars
                Add(b)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As UICommandBar)
            MyBase.InsertItem(index, item)
            If m_manager IsNot Nothing Then item.CommandManager = m_manager
        End Sub
    End Class

    Public Class UIContextMenuCollection
        Inherits System.Collections.ObjectModel.Collection(Of UIContextMenu)
        Private m_manager As UICommandManager
        Friend Sub New(m As UICommandManager)
            m_manager = m
        End Sub
        Default Public Overloads ReadOnly Property Item(key As String) As UIContextMenu
            Get
                Return Me.FirstOrDefault(Function(b) b.Key = key)
            End Get
        End Property
        Public Sub AddRange(menus As UIContextMenu())
            For Each b In menus
                Add(b)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As UIContextMenu)
            MyBase.InsertItem(index, item)
            item.CommandManager = m_manager
        End Sub
    End Class

    ''' <summary>Stand-in: a tool bar (or menu bar) showing its commands as tool strip items.</summary>
    Public Class UICommandBar
        Inherits ToolStrip
        Implements ISupportInitialize
        Private m_manager As UICommandManager
        Private m_init As Boolean
        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            Commands.Owner = Me
            GripStyle = ToolStripGripStyle.Hidden
            Dock = DockStyle.Top
        End Sub
        Public ReadOnly Property Commands As New UICommandCollection
        Public Property Key As String
        Public Property RowIndex As Integer
        Public Property CommandBarType As CommandBarType
        Public Property AllowClose As InheritableBoolean
        Public Property AllowCustomize As InheritableBoolean
        Public Property FloatingLocation As Point
        Public Property FloatingSize As Size
        Public Property DockPosition As Object
        Public Property ShowAddRemoveButton As InheritableBoolean
        Public Property ShowCustomizeButton As InheritableBoolean
        Public Property View As Object
        Public Property Wrappable As InheritableBoolean
        Public Property FullRow As Boolean
        Public Property IsStaticGroup As Boolean
        Public Property MergeRowOrder As Integer
        Public Property ImageSize As Size
        Public Property Office2007ColorScheme As Object
        Public Property VisualStyle As Object
        Public Property CommandManager As UICommandManager
            Get
                Return m_manager
            End Get
            Set(value As UICommandManager)
                m_manager = value : Rebuild()
            End Set
        End Property
        Friend Sub Rebuild()
            If m_init Then Return
            Items.Clear()
            For Each c In Commands
                Items.Add(c.CreateItem(False))
            Next
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_init = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_init = False : Rebuild()
        End Sub
    End Class

    ''' <summary>Stand-in: a context menu showing its commands; a click raises the manager's CommandClick.</summary>
    Public Class UIContextMenu
        Inherits ContextMenuStrip
        Implements ISupportInitialize
        Public Event CommandClick As CommandEventHandler
        Public Sub New()
            Commands.Owner = Me
            Items.Add(New ToolStripSeparator)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub
        Public Sub New(manager As UICommandManager, key As String)
            Me.New()
            CommandManager = manager : Me.Key = key
        End Sub
        Public Sub New(key As String)
            Me.New()
            Me.Key = key
        End Sub
        Public ReadOnly Property Commands As New UICommandCollection
        Public Property CommandManager As UICommandManager
        Public Property Key As String
        Public Property ShowTooltips As Boolean
        Public Property VisualStyle As Object
        Protected Overrides Sub OnOpening(e As CancelEventArgs)
            Items.Clear()
            For Each c In Commands
                Dim it = c.CreateItem(True)
                AddHandler it.Click, Sub() RaiseEvent CommandClick(Me, New CommandEventArgs(c))
                Items.Add(it)
            Next
            MyBase.OnOpening(e)
            If Commands.Count = 0 Then e.Cancel = True
        End Sub
        Public Overloads Sub Show()
            Show(Cursor.Position)
        End Sub
        Public Overloads Sub Show(ctl As Control)
            Show(ctl, ctl.PointToClient(Cursor.Position))
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Stand-in: the strip along a form's edge that holds command bars.</summary>
    Public Class UIRebar
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property CommandBars As New List(Of UICommandBar)
        ''' <summary>Fits the strip to the bars it holds.</summary>
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim n = Controls.Cast(Of Control).Where(Function(c) c.Visible)
            If Dock = DockStyle.Top OrElse Dock = DockStyle.Bottom Then
                Dim h = n.Sum(Function(c) c.Height)
                If Height <> h Then Height = h
            ElseIf Dock = DockStyle.Left OrElse Dock = DockStyle.Right Then
                Dim w = If(n.Any, n.Max(Function(c) c.Width), 0)
                If Width <> w Then Width = w
            End If
        End Sub
        Public Property CommandManager As UICommandManager
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
