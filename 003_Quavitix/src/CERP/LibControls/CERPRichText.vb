' Wraps a RichTextBoxEx named Textbox in a user control with a SplitContainer and a Janus GridEX,
' and exposes many of the textbox's settings as pass-through properties. Textbox events are passed
' on outward as RTF-prefixed events, and the key events first call overridable hooks. The
' constructor sets Tahoma 9 pt fonts and collapses the second split panel, and OnResize adjusts
' the first panel's minimum size while that panel stays collapsed. Formatting commands arrive as
' strings at OnToolBarCommandClick and act on the current selection.
Imports Quavitix.CERP.LibControls.RichText
Imports Quavitix.CERP.LibSystem
Imports System.ComponentModel

Namespace CERP.LibControls
Partial Public Class CERPRichText
    Implements CERP.LibSystem.IAppearanceCustom
    Implements IReadOnlyAwareControl

#Region "Enum"

#End Region

#Region "Declaration.Events"
    ''' <summary>
    ''' Key events forward the textbox as sender, the mouse event passes only its arguments, and the
    ''' focus and selection events carry no data.
    ''' </summary>
    Public Event RTFKeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
    Public Event RTFKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    Public Event RTFGotFocus()
    Public Event RTFLostFocus()
    Public Event RTFMouseClick(ByVal e As MouseEventArgs)
    Public Event RTFSelectionChanged()

    Friend WithEvents TimerStyle As System.Windows.Forms.Timer
    ''' <summary>
    ''' Defaults to 1 pixel on every side and is only stored and returned by InnerPadding.
    ''' </summary>
    Private m_InnerPadding As System.Windows.Forms.Padding = New System.Windows.Forms.Padding(1)

    ''' <summary>
    ''' Holds information on whether or not the toolbar should be displayed
    ''' </summary>
    Dim m_toolbar_visible As Boolean = False
#End Region

#Region "GridFootnotes Declaration"
#End Region


#Region "Appearance Declaration"
    Private m_autoappearance As Boolean = True
    <Obsolete("This property is obsolete.")>
    Public Property OfficeColorScheme As Object
    <Obsolete("This property is obsolete.")>
    Public Property OfficeCustomColor As Object
#End Region
#Region "Toolbar visibility"
    ''' <summary>
    ''' Changes the toolbar visibility and level.
    ''' </summary>
    ''' <value>Set True whether to show the toolbar.</value>
    ''' <returns>Returns True if toolbar is visible.</returns>
    ''' <remarks>RichTextbox toolbar will be hidden by default.
    ''' Setting to true will show the toobar.</remarks>
    <Obsolete("This property is obsolete.")>
    Public Property ToolBarVisible() As Boolean
        Get
            Return m_toolbar_visible
        End Get
        Set(ByVal value As Boolean)
            ' The flag is stored before ToggleToolbar runs, so the repaint it requests sees the
            ' new value.
            m_toolbar_visible = value
            ToggleToolbar()
        End Set
    End Property
#End Region
#Region "ReadOnly Property "
#End Region
#Region "Inner Padding"
    Public Property InnerPadding As System.Windows.Forms.Padding
        Get
            Return m_InnerPadding
        End Get
        Set(value As System.Windows.Forms.Padding)
            m_InnerPadding = value
        End Set
    End Property
#End Region
#Region "CERPContainer Exposed"
    ''' <summary>
    ''' These three properties keep no state of their own, so their values live in CerpContainer.
    ''' </summary>
    Public Property InnerBorderCustomColor() As Color
        Get
            Return CerpContainer.InnerBorderCustomColor
        End Get
        Set(ByVal Color As Color)
            CerpContainer.InnerBorderCustomColor = Color
        End Set
    End Property

    Public Property InnerBorderWidth() As Integer
        Get
            Return CerpContainer.InnerBorderWidth
        End Get
        Set(ByVal Value As Integer)
            CerpContainer.InnerBorderWidth = Value
        End Set
    End Property

    Public Property innerBorderOfficeColor() As Boolean
        Get
            Return CerpContainer.InnerBorderOfficeColor
        End Get
        Set(ByVal Value As Boolean)
            CerpContainer.InnerBorderOfficeColor = Value
        End Set
    End Property
#End Region

#Region "RichTextbox / TextBox Exposed property "
#Region "Controls"

    ''' <summary>
    ''' Alias for the textbox of this user control.
    ''' You may use this to set the contents or changed properties of
    ''' the RichTextBox
    ''' </summary>
    Public ReadOnly Property RichTextBox() As RichTextBoxEx
        Get
            ' Returns the same instance as Textbox, so code here uses RichTextBox and Textbox
            ' interchangeably.
            Return Textbox
        End Get
    End Property
#End Region


    Public Property AcceptsTab() As Boolean
        Get
            Return RichTextBox.AcceptsTab
        End Get
        Set(ByVal value As Boolean)
            RichTextBox.AcceptsTab = value
        End Set
    End Property

    Public Property ScrollBars() As RichTextBoxScrollBars
        Get
            Return Textbox.ScrollBars
        End Get
        Set(ByVal value As RichTextBoxScrollBars)
            Textbox.ScrollBars = value
        End Set
    End Property

    ''' <summary>
    ''' Overridden so that drag-and-drop is set on the inner textbox rather than on the user control
    ''' itself.
    ''' </summary>
    Public Overrides Property AllowDrop() As Boolean
        Get
            Return Textbox.AllowDrop
        End Get
        Set(ByVal value As Boolean)
            Textbox.AllowDrop = value
        End Set
    End Property

    Public Property EnableAutoDragDrop() As Boolean
        Get
            Return Textbox.EnableAutoDragDrop
        End Get
        Set(ByVal value As Boolean)
            Textbox.EnableAutoDragDrop = value
        End Set
    End Property

    ''' <summary>
    ''' DefaultValue only affects designer serialization and does not set the textbox's initial
    ''' value.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
       Public Property ShortcutsEnabled() As Boolean
        Get
            Return Textbox.ShortcutsEnabled
        End Get
        Set(ByVal value As Boolean)
            Textbox.ShortcutsEnabled = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
    Public Property PlainTextMode() As Boolean
        Get
            Return Textbox.PlainTextMode
        End Get
        Set(ByVal value As Boolean)
            Textbox.PlainTextMode = value
        End Set
    End Property

    Public Property Rtf() As String
        Get
            Return RichTextBox.Rtf
        End Get
        Set(ByVal value As String)
            ' If the RichTextBox rejects the value as RTF, the same string is assigned as plain
            ' text, so the setter itself does not throw for malformed RTF.
            Try
                RichTextBox.Rtf = value
            Catch ex As Exception
                RichTextBox.Text = value 'prevent exceptions , put a text instead
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Shadows hides the base Text, so code holding this control as a plain Control or UserControl
    ''' reaches the base property, not the textbox text.
    ''' </summary>
    Public Shadows Property Text() As String
        Get
            Return RichTextBox.Text
        End Get
        Set(ByVal value As String)
            RichTextBox.Text = value
        End Set
    End Property
#End Region

#Region "Private Methods "
#Region "System.Evenhandlers"
    ''' <summary>
    ''' Set focus to the textbox if the CERPRichText control
    ''' itself fires a gotfocus event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CERPRichText_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' Wired to Enter despite its name, so when focus enters the user control, it moves on to
        ' the inner textbox and keystrokes land there.
        Textbox.Focus()
    End Sub

    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent RTFGotFocus()
    End Sub

    Private Sub TextBox_Lost(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent RTFLostFocus()
    End Sub
    Private Sub TextBox_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Textbox.KeyUp
        ' The overridable hook runs before the public event with the same KeyEventArgs, so Handled
        ' or SuppressKeyPress set by a derived class is already visible to subscribers.
        OnRTFKeyUp(e)
        RaiseEvent RTFKeyUp(sender, e)
    End Sub
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Textbox.KeyDown
        OnRTFKeyDown(e)
        RaiseEvent RTFKeyDown(sender, e)
    End Sub
    ''' <summary>
    ''' Both key hooks are empty here, so derived classes override them to react to keys.
    ''' </summary>
    Protected Overridable Sub OnRTFKeyDown(e As KeyEventArgs)
    End Sub
    Protected Overridable Sub OnRTFKeyUp(e As KeyEventArgs)
    End Sub

    Private Sub TextBox_LinkClicked(ByVal sender As Object, ByVal e As LinkClickedEventArgs)
        ' Process.Start hands the link text to the operating system, which opens it with whatever
        ' handler is registered for it.
        Process.Start(e.LinkText)
    End Sub

    Private Sub TextBox_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        RaiseEvent RTFMouseClick(e)
    End Sub
    Private Sub TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Textbox.TextChanged
        ' Calling the base OnTextChanged makes this control's own TextChanged event fire whenever
        ' the inner textbox text changes.
        MyBase.OnTextChanged(e)
    End Sub
#End Region

#Region "Toobar Toggle and Rendering"
    ''' <summary>
    ''' Shows or hides the toolbar
    ''' </summary>
    Private Sub ToggleToolbar()
        ' Both branches call Invalidate, so whatever the flag's value, the only effect is a
        ' repaint.
        If m_toolbar_visible Then
            Invalidate()
        Else
            Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Does the action when toolbar is clicked
    ''' </summary>
    ''' <param name="cmd"></param>
    Protected Overridable Sub OnToolBarCommandClick(ByVal cmd As String)

        ' SelectionFont is Nothing when the selection spans several fonts, and then Tahoma 9
        ' Regular is used as the base for the toggle.
        Dim font As Font = Textbox.SelectionFont
        If font Is Nothing Then
            font = New Font("Tahoma", 9, FontStyle.Regular)
        End If

        ' Commands not listed here change nothing, but the font read above is still disposed.
        Select Case cmd
            Case "format_bold"
                ' Xor flips only the bold bit, so Bold|Italic becomes Italic and Regular becomes
                ' Bold. The Using block disposes f once it has been assigned.
                Using f As New Font(font.FontFamily, font.Size, font.Style Xor FontStyle.Bold)
                    Textbox.SelectionFont = f
                End Using
            Case "format_italic"
                Using f As New Font(font.FontFamily, font.Size, font.Style Xor FontStyle.Italic)
                    Textbox.SelectionFont = f
                End Using
            Case "format_underlined"
                Using f As New Font(font.FontFamily, font.Size, font.Style Xor FontStyle.Underline)
                    Textbox.SelectionFont = f
                End Using
            Case "format_bullet"
                Textbox.SelectionBullet = Not Textbox.SelectionBullet
            Case "format_indent_plus"
                ' The indent moves in steps of 20 pixels. For example, 30 goes to 50 with plus.
                Dim i = Textbox.SelectionIndent
                i += 20
                Textbox.SelectionIndent = i
            Case "format_indent_minus"
                Dim i = Textbox.SelectionIndent
                ' With minus, 30 goes to 10, and another minus gives -10, which is clamped to 0.
                i -= 20
                If i < 0 Then i = 0
                Textbox.SelectionIndent = i
        End Select
        ' Disposes the font read at the start, whether it came from the selection or from the
        ' fallback.
        If font IsNot Nothing Then font.Dispose()
    End Sub


    Private Sub Textbox_SelectionChanged(sender As Object, e As EventArgs) _
        Handles Textbox.SelectionChanged
        RaiseEvent RTFSelectionChanged()
    End Sub
#End Region

#Region "Appearance Setting"
#End Region
#End Region

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Both the control font and the selection font are set, so newly typed text starts in
        ' Tahoma 9 pt.
        RichTextBox.Font = New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point)
        RichTextBox.SelectionFont = New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point)
        ' Keeps the selection highlighted after the textbox loses focus.
        Textbox.HideSelection = False

        ToggleToolbar()
        ' Collapsing Panel2 leaves only Panel1 shown in the split container, and OnResize checks
        ' this flag.
        SplitContainer.Panel2Collapsed = True

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Empty overridable hooks; the gridFootNotes handlers below pass their events straight to
    ''' them.
    ''' </summary>
    Protected Overridable Sub GridFootNotesCellEdited(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs)

    End Sub
    Protected Overridable Sub GridFootNotesMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub


    Private Sub gridFootNotes_CellEdited(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gridFootNotes.CellEdited
        GridFootNotesCellEdited(sender, e)
    End Sub

    Private Sub gridFootNotes_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gridFootNotes.MouseUp
        GridFootNotesMouseUp(sender, e)
    End Sub

    Protected Overrides Sub OnResize(e As System.EventArgs)
        MyBase.OnResize(e)

        ' While Panel2 is collapsed, each resize sets Panel1MinSize to 1 and then 2, leaving it at
        ' 2.
        If SplitContainer.Panel2Collapsed Then
            SplitContainer.Panel1MinSize = 1
            SplitContainer.Panel1MinSize = 2
        End If
    End Sub

    ''' <summary>
    ''' The appearance callbacks are empty, and bDontStyle is neither read nor changed, so derived
    ''' classes must override them to do anything.
    ''' </summary>
    Public Overridable Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements LibSystem.IAppearanceCustom.OnSetAppearance
        'Not Used So Far. N/A
    End Sub

    Public Overridable Sub OnSetAppearanceFinished() Implements LibSystem.IAppearanceCustom.OnSetAppearanceFinished

    End Sub
    Public Property ShowBorder() As Boolean
        Get
            ' Any style other than None reads as True, so FixedSingle also reports a visible
            ' border.
            Return Me.Textbox.BorderStyle <> BorderStyle.None
        End Get
        Set(ByVal Value As Boolean)
            ' Setting True always applies Fixed3D, so a FixedSingle border becomes Fixed3D after
            ' being set back to True.
            If Value = True Then
                Me.Textbox.BorderStyle = BorderStyle.Fixed3D
            Else
                Me.Textbox.BorderStyle = BorderStyle.None
            End If
        End Set
    End Property

#Region "IReadOnlyAwareControl Implementation"


    ''' <summary>
    ''' Only makes the textbox read-only, and no member here sets it back to editable.
    ''' </summary>
    Public Sub SetReadOnly() Implements IReadOnlyAwareControl.SetReadOnly
        Textbox.ReadOnly = True
    End Sub

#End Region
End Class
End Namespace
