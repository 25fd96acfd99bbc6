' A read-only Janus edit box that shows a chosen value as text and lets the user act on it through
' clicks, its ellipsis button or a context menu of select, open and clear commands. SetValue
' stores the value and its display text, and UpdateStatus uses IsValidValue to show either that
' text in the valid colour or the empty message in grey, and to show or hide the ellipsis button.
' Each gesture maps to a UserActions value that PerformAction carries out, either raising
' CommandClicked with a command key or showing the menu built by InitializeMenu. Menu picks come
' back through CommandManager_CommandClick into PerformAction.
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.UI.CommandBars
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace CERP.LibControls
    Partial Public Class EditBoxChooser
        Inherits EditBox
        Implements IAppearanceCustom

#Region "Fields, Properties, Types and Enumerators"
        'Fields and Properties
        Protected m_msgEmpty As String = "Kein Element ausgewählt"
        ''' <summary>
        ''' Menu texts. UpdateMenu copies the open and select texts into the matching commands, and
        ''' copies the title text only to a command keyed "title" if one exists.
        ''' </summary>
        Protected m_msgOpen As String = "Element öffnen"
        Protected m_msgSelect As String = "Element auswählen"
        Protected m_msgMenutitle As String = "Auswahlfeld"
        ''' <summary>
        ''' The value that IsValidValue tests. It changes only through SetValue or a clear action.
        ''' </summary>
        Protected m_value As Object = Nothing
        ''' <summary>
        ''' Text shown while the value counts as valid. A clear action resets m_value but leaves
        ''' this text as it is.
        ''' </summary>
        Protected m_text As String = ""
        Protected m_display As String = ""
        ''' <summary>
        ''' By default both Nothing and DBNull count as no value.
        ''' </summary>
        Protected m_valueemptystate As ValueEmptyStates = ValueEmptyStates.ValueNothingOrDbNull

        ''' <summary>
        ''' These are set in the constructor with the same bold font for both states, so only the
        ''' fore colour tells valid and empty apart.
        ''' </summary>
        Protected m_fontValid As Font
        Protected m_forecolorValid As Color
        Protected m_forecolorInvalid As Color
        Protected m_fontInvalid As Font

        ''' <summary>
        ''' Defaults: left and right clicks open the context menu, the ellipsis button raises
        ''' "select", and a double click does nothing.
        ''' </summary>
        Protected m_actionDoubleclick As UserActions = UserActions.None
        Protected m_actionLeftclick As UserActions = UserActions.ShowContextMenu
        Protected m_actionRightclick As UserActions = UserActions.ShowContextMenu
        Protected m_actionButtonclick As UserActions = UserActions.ExecuteSelectCommand

        ''' <summary>
        ''' PerformAction reads these three flags each time it builds the menu. m_locked also hides
        ''' the ellipsis button and blocks "select".
        ''' </summary>
        Protected m_showopen As Boolean = True
        Protected m_canDelete As Boolean = True
        Protected m_locked As Boolean = False

        'Types
        Public Enum UserActions
            ''' <summary>
            ''' Actions that can be bound to a gesture and then run by PerformAction.
            ''' </summary>
            None = 0
            ShowContextMenu = 1
            ExecuteSelectCommand = 2
            ExecuteOpenCommand = 3
            ExecuteClearCommand = 4
        End Enum

        ''' <summary>
        ''' IsValidValue matches these values exactly with Select Case. A combined value such as 3
        ''' matches no case, so every value then counts as valid.
        ''' </summary>
        Public Enum ValueEmptyStates
            ValueNothing = 1
            ValueDbNull = 2
            ValueNothingOrDbNull = 4
        End Enum


        'Events
        Public Delegate Sub CommandClickedEventHandler(ByVal sender As Object, ByVal cmd As String)


        ''' <summary>
        ''' Raised with "open", "select" or "clear", or with the key of the only visible menu
        ''' command when PerformAction runs it directly.
        ''' </summary>
        Public Event CommandClicked As CommandClickedEventHandler

#End Region

#Region "Properties"

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property EditBoxChooserShowOpen() As Boolean
            Get
                Return m_showopen
            End Get
            Set(ByVal value As Boolean)
                m_showopen = value
            End Set
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property EditBoxChooserLocked() As Boolean
            Get
                Return m_locked
            End Get
            Set(ByVal value As Boolean)
                m_locked = value
                UpdateStatus()
            End Set
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property EditBoxChooserCanDelete() As Boolean
            Get
                Return m_canDelete
            End Get
            Set(ByVal value As Boolean)
                m_canDelete = value
            End Set
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property ActionDoubleClick() As UserActions
            Get
                Return m_actionDoubleclick
            End Get
            Set(ByVal value As UserActions)
                m_actionDoubleclick = value
            End Set
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property ActionButtonClick() As UserActions
            Get
                Return m_actionButtonclick
            End Get
            Set(ByVal value As UserActions)
                m_actionButtonclick = value
            End Set
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property ActionLeftCLick() As UserActions
            Get
                Return m_actionLeftclick
            End Get
            Set(ByVal value As UserActions)
                m_actionLeftclick = value
            End Set
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property ActionRightClick() As UserActions
            Get
                Return m_actionRightclick
            End Get
            Set(ByVal value As UserActions)
                m_actionRightclick = value
            End Set
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property ValueEmptyState() As ValueEmptyStates
            Get
                Return m_valueemptystate
            End Get
            Set(ByVal value As ValueEmptyStates)
                m_valueemptystate = value
            End Set
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public ReadOnly Property Value() As Object
            Get
                Return m_value
            End Get
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property MsgOpen() As String
            Get
                Return m_msgOpen
            End Get
            Set(ByVal value As String)
                m_msgOpen = value
                UpdateMenu()
            End Set
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property MsgSelect() As String
            Get
                Return m_msgSelect
            End Get
            Set(ByVal value As String)
                m_msgSelect = value
                UpdateMenu()
            End Set
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property MsgEmptyValue() As String
            Get
                Return m_msgEmpty
            End Get
            Set(ByVal value As String)
                m_msgEmpty = value
            End Set
        End Property

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)>
        <System.ComponentModel.Browsable(True)>
        <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        <System.ComponentModel.Bindable(True)>
        Public Property MsgMenuTitle() As String
            Get
                Return m_msgMenutitle
            End Get
            Set(ByVal value As String)
                m_msgMenutitle = value
                UpdateMenu()
            End Set
        End Property
#End Region

#Region "Constructors and Initializers"

        ''' <summary>
        ''' ReadOnly stops typing, so the text always comes from SetValue or the empty message. A
        ''' plain ContextMenu is assigned in place of the default one.
        ''' </summary>
        Public Sub New()
            InitializeComponent()

            Me.[ReadOnly] = True
            Me.ContextMenu = New ContextMenu()

            ' The hand cursor marks the text area as clickable, because OnMouseUp turns clicks
            ' there into actions.
            Me.TextBox.Cursor = Cursors.Hand
            AddHandler Me.TextBox.GotFocus, AddressOf Me.TextBoxGotFocus

            m_fontValid = New System.Drawing.Font("Tahoma", 8.0F, System.Drawing.FontStyle.Bold)
            m_fontInvalid = New System.Drawing.Font("Tahoma", 8.0F, System.Drawing.FontStyle.Bold)
            m_forecolorValid = SystemColors.Highlight
            m_forecolorInvalid = SystemColors.GrayText

            ' InitializeMenu runs before UpdateStatus, so the commands exist before the first
            ' status refresh.
            InitializeMenu()
            UpdateStatus()
        End Sub

        Protected Sub InitializeMenu()
            ' PerformAction reads this menu as ContextMenus(0) and walks its commands in this
            ' order (select, open, clear) when it looks for a single visible one.
            Dim cm As UIContextMenu = New UIContextMenu(Me.CommandManager, "commands")
            Dim cmd As UICommand = New UICommand("select", "Element auswählen")
            cm.Commands.Add(cmd)
            cmd = New UICommand("open", "Element öffnen")
            cm.Commands.Add(cmd)
            cmd = New UICommand("clear", "Element entfernen")
            cm.Commands.Add(cmd)
            ' This replaces the hard-coded select and open texts with the current message fields.
            ' The "clear" text is not covered by UpdateMenu.
            UpdateMenu()
        End Sub

        Protected Sub TextBoxGotFocus(ByVal sender As Object, ByVal e As EventArgs)

        End Sub

#End Region

#Region "Functions and Procedures"

        ''' <summary>
        ''' Example: SetValue(42, "Item 42") shows "Item 42" in the highlight colour.
        ''' SetValue(DBNull.Value) under the default empty state shows m_msgEmpty in grey. Without a
        ''' text argument a valid value shows as blank.
        ''' </summary>
        Public Sub SetValue(ByVal value As Object, Optional ByVal text As String = "")
            m_value = value
            m_text = text

            UpdateStatus()
        End Sub

        ''' <summary>
        ''' The checks on CommandManager and on each key let the property setters call this before
        ''' the menu exists without an error.
        ''' </summary>
        Protected Sub UpdateMenu()
            If Me.CommandManager IsNot Nothing Then
                If Me.CommandManager.Commands.Count > 0 Then
                    If Me.CommandManager.Commands.Contains("title") Then Me.CommandManager.Commands("title").Text = m_msgMenutitle
                    If Me.CommandManager.Commands.Contains("open") Then Me.CommandManager.Commands("open").Text = m_msgOpen
                    If Me.CommandManager.Commands.Contains("select") Then Me.CommandManager.Commands("select").Text = m_msgSelect
                End If
            End If
        End Sub

        ''' <summary>
        ''' Under ValueDbNull only DBNull counts as empty and Nothing is valid. Under ValueNothing
        ''' only Nothing counts as empty and DBNull is valid. Under ValueNothingOrDbNull both count
        ''' as empty.
        ''' </summary>
        Public Function IsValidValue() As Boolean
            Dim ret As Boolean = True

            Select Case m_valueemptystate
                Case ValueEmptyStates.ValueDbNull
                    If m_value IsNot Nothing Then
                        If IsDBNull(m_value) Then ret = False
                    End If
                Case ValueEmptyStates.ValueNothing
                    If m_value Is Nothing Then ret = False
                Case ValueEmptyStates.ValueNothingOrDbNull
                    If m_value Is Nothing Then
                        ret = False
                    ElseIf IsDBNull(m_value) Then
                        ret = False
                    End If
            End Select

            Return ret
        End Function

        ''' <summary>
        ''' Text, colour and font follow the value. The locked flag only switches the ellipsis
        ''' button, because both branches set the same back colour.
        ''' </summary>
        Protected Sub UpdateStatus()
            Dim bvalid As Boolean = IsValidValue()

            If bvalid Then
                Me.Text = m_text
                Me.ForeColor = m_forecolorValid
                Me.Font = m_fontValid
            Else
                Me.Text = m_msgEmpty
                Me.ForeColor = m_forecolorInvalid
                Me.Font = m_fontInvalid
            End If

            If m_locked Then
                Me.ButtonStyle = EditButtonStyle.None
                Me.BackColor = System.Drawing.SystemColors.Window
            Else
                Me.ButtonStyle = EditButtonStyle.Ellipsis
                Me.BackColor = System.Drawing.SystemColors.Window
            End If
        End Sub

        ''' <summary>
        ''' The action runs before the base handler, so CommandClicked subscribers are notified
        ''' before the base class processes the button click.
        ''' </summary>
        Protected Overrides Sub OnButtonClick(ByVal editButton As EditButton)
            PerformAction(m_actionButtonclick)
            MyBase.OnButtonClick(editButton)
        End Sub

        ''' <summary>
        ''' The selection is cleared after the base handler so that the double-clicked word does not
        ''' stay highlighted.
        ''' </summary>
        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            PerformAction(m_actionDoubleclick)
            MyBase.OnDoubleClick(e)
            MyBase.SelectionStart = 0
            MyBase.SelectionLength = 0
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal [me] As System.Windows.Forms.MouseEventArgs)
            ' Only clicks left of the rightmost 20 pixels are treated as gestures. With a width of
            ' 200, a click at X=179 is handled here, while one at X=185 goes to the base class. A
            ' handled click, or a middle click in that area, returns without calling
            ' MyBase.OnMouseUp.
            If [me].X < (Me.ClientSize.Width - 20) Then
                If [me].Button = MouseButtons.Right Then
                    ' A right click passes True, so the menu is shown even when only one command
                    ' is visible.
                    PerformAction(m_actionRightclick, True)
                ElseIf [me].Button = MouseButtons.Left Then
                    PerformAction(m_actionLeftclick)
                End If

                Return
            End If
            MyBase.OnMouseUp([me])
        End Sub

        Public Sub PerformAction(ByVal action As UserActions, Optional ByVal isrightclick As Boolean = False)
            Select Case action
                Case UserActions.None
                Case UserActions.ExecuteOpenCommand
                    ' "open" is raised only when the value counts as valid.
                    If IsValidValue() Then
                        RaiseEvent CommandClicked(Me, "open")
                    End If

                Case UserActions.ExecuteSelectCommand
                    If Not m_locked Then
                        RaiseEvent CommandClicked(Me, "select")
                    End If
                Case UserActions.ShowContextMenu
                    ' Visibility is recomputed on every call from the current flags and value, so
                    ' the menu always reflects the present state.
                    If Me.m_showopen Then
                        Me.CommandManager.Commands("open").Visible = Janus.Windows.UI.InheritableBoolean.True
                    Else
                        Me.CommandManager.Commands("open").Visible = Janus.Windows.UI.InheritableBoolean.False
                    End If

                    ' This overrides the ShowOpen setting, because opening makes no sense without
                    ' a valid value.
                    If Not IsValidValue() Then Me.CommandManager.Commands("open").Visible = Janus.Windows.UI.InheritableBoolean.False

                    If m_locked Then
                        Me.CommandManager.Commands("select").Visible = Janus.Windows.UI.InheritableBoolean.False
                    Else
                        Me.CommandManager.Commands("select").Visible = Janus.Windows.UI.InheritableBoolean.True
                    End If

                    If m_canDelete Then
                        Me.CommandManager.Commands("clear").Visible = Janus.Windows.UI.InheritableBoolean.True
                    Else
                        Me.CommandManager.Commands("clear").Visible = Janus.Windows.UI.InheritableBoolean.False
                    End If

                    ' A command counts as visible unless it is explicitly False, so a Default
                    ' setting also counts.
                    Dim enabledCommands As Integer = 0
                    Dim singleCommand As UICommand = Nothing

                    For Each tmpcmd As UICommand In Me.CommandManager.ContextMenus(0).Commands
                        If Not (tmpcmd.Visible = Janus.Windows.UI.InheritableBoolean.False) Then
                            enabledCommands = enabledCommands + 1
                            singleCommand = tmpcmd
                        End If
                    Next

                    ' Example: locked, no valid value and CanDelete True leaves only "clear"
                    ' visible, so a left click clears at once without showing the menu. With no
                    ' visible command, nothing happens.
                    If enabledCommands = 1 And (Not isrightclick) Then
                        ' single command
                        If singleCommand.Key = "clear" Then
                            ' "clear" goes through ExecuteClearCommand, so the value is reset and
                            ' the display refreshed before the event is raised.
                            PerformAction(UserActions.ExecuteClearCommand)
                        Else
                            RaiseEvent CommandClicked(Me, singleCommand.Key)
                        End If
                    ElseIf enabledCommands > 0 Then
                        'many commands
                        Me.CommandManager.ContextMenus(0).Show()
                    End If

                ' Under the default empty state the display switches to the empty message. Under
                ' ValueDbNull, Nothing counts as valid, so the old m_text stays visible after
                ' clearing.
                Case UserActions.ExecuteClearCommand
                    Me.m_value = Nothing
                    UpdateStatus()

                    RaiseEvent CommandClicked(Me, "clear")
            End Select
        End Sub

        ''' <summary>
        ''' Keys are compared in lower case. Routing through PerformAction keeps the rules: "open"
        ''' still needs a valid value and "select" is still blocked while locked.
        ''' </summary>
        Private Sub CommandManager_CommandClick(ByVal sender As Object, ByVal e As CommandEventArgs) Handles CommandManager.CommandClick
            Select Case e.Command.Key.ToLower()
                Case "open"
                    PerformAction(UserActions.ExecuteOpenCommand)
                Case "select"
                    PerformAction(UserActions.ExecuteSelectCommand)
                Case "clear"
                    PerformAction(UserActions.ExecuteClearCommand)
            End Select
        End Sub

        <DllImport("user32", EntryPoint:="HideCaret")>
        Private Shared Function HideCaret(ByVal hWnd As IntPtr) As Integer
        End Function

        ''' <summary>
        ''' Applies the shared appearance only to the command manager. The bDontStyle argument is
        ''' not read.
        ''' </summary>
        Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
            Quavitix.CERP.LibSystem.CERPAppearance.Set(Me.CommandManager, False)
        End Sub

        Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
        End Sub

#End Region
    End Class
End Namespace
