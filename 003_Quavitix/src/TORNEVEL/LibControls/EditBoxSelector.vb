' Defines a read-only edit box with a hand cursor that stands for one selected database record,
' plus a label with an underline drawn beneath it. The edit button, the right-click menu,
' double-click and the F4, Delete and Enter keys all lead to InvokeSelectItem, InvokeDeleteItem or
' InvokeOpenItem. Each of these checks its permission flag and ButtonEnabled, runs an overridable
' hook, then raises the matching event. The status stored by SetText decides whether open and
' delete are offered and whether typed keys go into the token search buffer. The shared Update
' overloads store an ID and turn it into display text.
Imports System.ComponentModel

Namespace TORNEVEL.LibControls
Public Class EditBoxSelector
    Inherits Janus.Windows.GridEX.EditControls.EditBox
    Implements Quavitix.CERP.LibSystem.IAppearanceCustom

#Region "Structure"
    ''' <summary>
    ''' Valid shows record text in the valid font and HotTrack colour; Invalid shows a placeholder
    ''' in the standard font and GrayText, hides open and delete, and enables token search typing.
    ''' </summary>
    Public Enum TextTypes
        Valid = 1
        Invalid = 2
    End Enum

    ''' <summary>
    ''' Holds the four commands and the single "ctxselect" menu built once in Initialize; MakeMenu
    ''' changes only their text and visibility each time the menu is shown.
    ''' </summary>
    Protected mCommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Protected mIsDeleteable As Boolean = True
    Protected mIsEditable As Boolean = True
    Protected mIsSelectable As Boolean = True
    ''' <summary>
    ''' Caption for the "select" entry, copied onto the menu by MakeMenu just before it is shown, so
    ''' a change takes effect on the next menu.
    ''' </summary>
    Protected mSelectCommandText As String = My.Resources.GlobalStrings.select_string

#End Region

#Region "Member fields"
    ''' <summary>
    ''' Starts at 0, which is neither Valid nor Invalid, so until SetText runs the control behaves
    ''' as non-invalid: the menu offers open and delete, and Delete and Enter act.
    ''' </summary>
    Protected m_status As TextTypes
    Protected m_selectonclick As Boolean = True
    Protected m_openondoubleclick As Boolean = True

    ''' <summary>
    ''' These flags record that Initialize created the fonts, and Dispose frees only fonts whose
    ''' flag is set.
    ''' </summary>
    Protected m_isfontnormalloaded As Boolean = False
    Protected m_isfontvalidloaded As Boolean = False
#End Region

#Region "Events"

    ''' <summary>
    ''' Shown as Valid text by the data-table Update overload when no row matches the ID, and by the
    ''' other overload when the display value is Nothing.
    ''' </summary>
    Public Property MessageIfNotFound As String = My.Resources.GlobalStrings.unknown
    ''' <summary>
    ''' Shown when the record exists but its display text is empty or only whitespace.
    ''' </summary>
    Public Property MessageIfDisplaymemberEmpty As String = My.Resources.GlobalStrings.no_name

    Public Event OpenItem(sender As Object)
    Public Event SelectItem(sender As Object)
    Public Event DeleteItem(sender As Object)


    '   |  This is used to store the Database Code Number (ID)
    '   |  of the object.  If the object is a new object and has
    '   |  no Database Code Number published, setting ObjectID to 0
    '   |  should suffice.
    '
    Public Property ObjectID As Integer

    '   |  This is used to store the fonts used to
    '   |  visualize different types of information.
    '   |
    Private Property FontStandard As Font

    Private Property FontValid As Font

    Public Property IsTokenSearch As Boolean = False '   |  Indicates whether keystrokes should be considered to be input.
    ''' <summary>
    ''' Collects characters typed in token search mode; F4, Delete, Enter and Backspace reset it to
    ''' empty.
    ''' </summary>
    Protected m_inputbuffer As String = ""

    ''' <summary>
    ''' Raised with the whole buffer after each accepted key, not just the last character.
    ''' </summary>
    Public Event TokenSearch(sender As Object, token As String)

#End Region

#Region "Properties"
    Public Property IsDeleteable() As Boolean
        Get
            Return mIsDeleteable
        End Get
        Set(ByVal Value As Boolean)
            mIsDeleteable = Value
        End Set
    End Property

    Public Property IsEditable() As Boolean
        Get
            Return mIsEditable
        End Get
        Set(ByVal Value As Boolean)
            mIsEditable = Value
        End Set
    End Property

    Public Property IsSelectable() As Boolean
        Get
            Return mIsSelectable
        End Get
        Set(ByVal Value As Boolean)
            mIsSelectable = Value
        End Set
    End Property

    Public Property SelectCommandText() As String
        Get
            Return mSelectCommandText
        End Get
        Set(ByVal Value As String)
            mSelectCommandText = Value
        End Set
    End Property

    Public Property SelectOnClick As Boolean
        Get
            Return m_selectonclick
        End Get
        Set(value As Boolean)
            m_selectonclick = value
        End Set
    End Property

    Public Property OpenOnDoubleClick As Boolean
        Get
            Return m_openondoubleclick
        End Get
        Set(value As Boolean)
            m_openondoubleclick = value
        End Set
    End Property
#End Region

#Region "Constructors"
    Public Sub New()

        ' Initialize must run here, because every handler below uses mCommandManager and would
        ' fail on Nothing.
        Initialize()

    End Sub
#End Region

#Region "Methods"
    '   |  This method is used to initialize the same control.
    '   |
    Protected Sub Initialize()

        '   |  Draws the control as read only, with a hand cursor (finger)
        '   |  that follows the mouse pointer wherever it goes on the control.
        '   |
        Me.ReadOnly = True
        ' The cursor is set on both the control and its inner TextBox, since the inner box covers
        ' most of the surface and has its own cursor.
        Me.Cursor = Cursors.Hand
        MyBase.TextBox.Cursor = Cursors.Hand
        ' An empty ContextMenu on the inner TextBox stops the standard edit menu, so right-clicks
        ' show only the command menu built below.
        MyBase.TextBox.ContextMenu = New ContextMenu

        mCommandManager = New Janus.Windows.UI.CommandBars.UICommandManager
        ' Every menu entry reaches CommandClick, which dispatches on the command key, so the keys
        ' used here must match the cases there.
        AddHandler mCommandManager.CommandClick, AddressOf CommandClick

        '   |  Add these commands to the command manager
        '   |
        mCommandManager.Commands.Add(New Janus.Windows.UI.CommandBars.UICommand("select", My.Resources.GlobalStrings.select_item))
        mCommandManager.Commands.Add(New Janus.Windows.UI.CommandBars.UICommand("delete", My.Resources.GlobalStrings.remove_item))
        mCommandManager.Commands.Add(New Janus.Windows.UI.CommandBars.UICommand("open", My.Resources.GlobalStrings.open_item))

        '   |  Add the separator command
        '   |
        mCommandManager.Commands.Add(New Janus.Windows.UI.CommandBars.UICommand("sep01", ""))
        ' The separator sits between open and delete in the menu assembled below, giving the order
        ' select, open, separator, delete.
        mCommandManager.Commands("sep01").CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator

        '   |  Create the menu
        '
        mCommandManager.ContextMenus.Add(New Janus.Windows.UI.CommandBars.UIContextMenu("ctxselect"))
        mCommandManager.ContextMenus("ctxselect").Commands.Add(mCommandManager.Commands("select"))
        mCommandManager.ContextMenus("ctxselect").Commands.Add(mCommandManager.Commands("open"))
        mCommandManager.ContextMenus("ctxselect").Commands.Add(mCommandManager.Commands("sep01"))
        mCommandManager.ContextMenus("ctxselect").Commands.Add(mCommandManager.Commands("delete"))

        '   |  Handle the creation of the fonts.
        '
        If FontStandard Is Nothing Then
            ' The two fonts are created identically; they stay separate objects so one can be
            ' restyled without changing the other.
            FontStandard = New Font("Segoe UI", 8, FontStyle.Regular)
            m_isfontnormalloaded = True
        End If
        If FontValid Is Nothing Then
            FontValid = New Font("Segoe UI", 8, FontStyle.Regular)
            m_isfontvalidloaded = True
        End If

    End Sub

    Protected Overrides Sub OnButtonClick(ByVal editButton As Janus.Windows.GridEX.EditControls.EditButton)
        MyBase.OnButtonClick(editButton)

        ' With SelectOnClick on, the button selects directly and no menu appears; with it off, the
        ' button opens the same menu as a right-click.
        If (m_selectonclick) Then
            If (mIsSelectable) Then InvokeSelectItem()
        Else
            Call MakeMenu()
            ShowMenu()
        End If

    End Sub

    Protected Sub MakeMenu()

        mCommandManager.ContextMenus("ctxselect").Commands("select").Text = mSelectCommandText

        ' An empty or unknown value offers only select, and only if selectable. A valid record
        ' shows each entry according to its own flag, so IsDeleteable False hides delete while
        ' select and open stay.
        If (m_status = TextTypes.Invalid) Then

            mCommandManager.ContextMenus("ctxselect").Commands("delete").Visible = Janus.Windows.UI.InheritableBoolean.False
            mCommandManager.ContextMenus("ctxselect").Commands("open").Visible = Janus.Windows.UI.InheritableBoolean.False

            If Not (mIsSelectable) Then
                mCommandManager.ContextMenus("ctxselect").Commands("select").Visible = Janus.Windows.UI.InheritableBoolean.False
            Else
                mCommandManager.ContextMenus("ctxselect").Commands("select").Visible = Janus.Windows.UI.InheritableBoolean.True
            End If

        Else

            mCommandManager.ContextMenus("ctxselect").Commands("select").Visible = Janus.Windows.UI.InheritableBoolean.True

            If Not (mIsDeleteable) Then
                mCommandManager.ContextMenus("ctxselect").Commands("delete").Visible = Janus.Windows.UI.InheritableBoolean.False
            Else
                mCommandManager.ContextMenus("ctxselect").Commands("delete").Visible = Janus.Windows.UI.InheritableBoolean.True
            End If

            If Not (mIsEditable) Then
                mCommandManager.ContextMenus("ctxselect").Commands("open").Visible = Janus.Windows.UI.InheritableBoolean.False
            Else
                mCommandManager.ContextMenus("ctxselect").Commands("open").Visible = Janus.Windows.UI.InheritableBoolean.True
            End If

            If Not (mIsSelectable) Then
                mCommandManager.ContextMenus("ctxselect").Commands("select").Visible = Janus.Windows.UI.InheritableBoolean.False
            Else
                mCommandManager.ContextMenus("ctxselect").Commands("select").Visible = Janus.Windows.UI.InheritableBoolean.True
            End If

        End If

    End Sub

    Public Sub InvokeDeleteItem()

        ' ButtonEnabled is checked in all three Invoke methods, so disabling the button blocks
        ' keyboard and menu actions as well as clicks.
        If (IsDeleteable And ButtonEnabled) Then
            ' The overridable hook runs before the event, so a subclass has acted before any
            ' outside handler sees the event.
            OnDeleteItem()
            RaiseEvent DeleteItem(Me)
        End If

    End Sub

    Public Sub InvokeOpenItem()

        If (IsEditable And ButtonEnabled) Then
            OnOpenItem()
            RaiseEvent OpenItem(Me)
        End If

    End Sub

    Public Sub InvokeSelectItem()

        If (IsSelectable And ButtonEnabled) Then
            OnSelectItem()
            RaiseEvent SelectItem(Me)
        End If
    End Sub

    Protected Overridable Sub OnDeleteItem()

    End Sub

    Protected Overridable Sub OnSelectItem()

    End Sub

    Protected Overridable Sub OnOpenItem()

    End Sub

    Protected Sub ShowMenu(Optional scp As Object = Nothing)

        ' The menu is never shown while the button is disabled, even after MakeMenu has been
        ' called.
        If Not ButtonEnabled Then Return
        ' scp is handed unchanged to the menu's Show overload; Nothing uses the parameterless
        ' Show.
        If Not scp Is Nothing Then
            mCommandManager.ContextMenus.Item("ctxselect").Show(scp)
        Else
            mCommandManager.ContextMenus.Item("ctxselect").Show()
        End If

    End Sub

    Public Overridable Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearance
        ' The shared appearance settings are applied first, and the menu font is then set to
        ' FontStandard so it matches the control's text.
        Call Quavitix.CERP.LibSystem.CERPAppearance.Set(mCommandManager, False)
        If Not FontStandard Is Nothing Then mCommandManager.CommandsStateStyles.FormatStyle.Font = FontStandard
    End Sub

    Public Overridable Sub OnSetAppearanceFinished() Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearanceFinished
    End Sub

    Protected Sub CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs)

        Select Case e.Command.Key

            Case "select" : InvokeSelectItem()
            Case "delete" : InvokeDeleteItem()
            Case "open" : Call InvokeOpenItem()

        End Select

    End Sub

    Public Sub SetText(ByVal [text] As String, Optional ByVal texttype As TextTypes = TextTypes.Valid, Optional placecaretaftertext As Boolean = False)

        ' The status is stored before the text is set, and only here, so it stays in step with
        ' what the control shows.
        m_status = texttype

        ' A texttype other than Valid or Invalid still replaces the status but leaves the text,
        ' font and colour as they were.
        Select Case texttype
            Case TextTypes.Valid
                If Not FontValid Is Nothing Then TextBox.Font = FontValid
                ForeColor = SystemColors.HotTrack
                Me.Text = [text]
            Case TextTypes.Invalid

                If Not FontStandard Is Nothing Then TextBox.Font = FontStandard
                ForeColor = SystemColors.GrayText
                Me.Text = [text]
        End Select

        ' Token search passes True so the caret follows the growing buffer; for example, after
        ' "AB" SelectionStart is 2.
        If (placecaretaftertext = True) Then
            Me.TextBox.SelectionStart = Me.TextBox.Text.Length
            Me.TextBox.SelectionLength = 0
        Else
            Me.TextBox.SelectionStart = 0
            Me.TextBox.SelectionLength = 0
        End If

    End Sub

    Protected Overrides Sub OnMouseDown([me] As System.Windows.Forms.MouseEventArgs)

        ' A right-click focuses the control and shows the menu, and it is not passed on to the
        ' base class; other buttons go to the base class as usual.
        If ([me].Button = Windows.Forms.MouseButtons.Right) Then
            Me.Focus()
            Call MakeMenu()
            ShowMenu()
        Else
            MyBase.OnMouseDown([me])
        End If

    End Sub


    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)

        ' The base handler runs first, then the keys below are handled.
        MyBase.OnKeyDown(e)

        If e.KeyCode = Keys.F4 Then
            InvokeSelectItem()
            m_inputbuffer = ""
            e.Handled = True
        ElseIf e.KeyCode = Keys.Delete Then
            ' Delete and Enter do nothing to an Invalid placeholder, but they still clear the
            ' buffer and mark the key handled.
            If (m_status <> TextTypes.Invalid) Then InvokeDeleteItem()
            m_inputbuffer = ""
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            If (m_status <> TextTypes.Invalid) Then InvokeOpenItem()
            m_inputbuffer = ""
            e.Handled = True
        ElseIf e.KeyCode = Keys.Back Then
            ' Backspace clears the whole buffer rather than one character, and blanks the
            ' displayed text only while searching on an Invalid value.
            m_inputbuffer = ""
            If (IsTokenSearch AndAlso m_status = TextTypes.Invalid) Then SetText(m_inputbuffer, TextTypes.Invalid)
        ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            ' While a search token is being typed, the arrow keys are swallowed so the caret stays
            ' at the end of the buffer.
            If (IsTokenSearch AndAlso m_inputbuffer.Length > 0) Then
                e.Handled = True
            End If
        Else
            ' Handle input keys.
            If (IsTokenSearch AndAlso m_status = TextTypes.Invalid AndAlso Not e.Control AndAlso Not e.Alt) Then
                ' KeyCode is the key rather than the typed character, so a letter key
                ' appends its upper-case letter whether or not Shift is held.
                Dim key As String = ""
                If e.KeyCode >= Keys.NumPad0 AndAlso e.KeyCode <= Keys.NumPad9 Then
                    ' Number-pad keys have codes separate from the digit row, so the offset from
                    ' NumPad0 is added to '0'; NumPad7 gives 7, and the character is "7".
                    key = ChrW(AscW("0"c) + (CInt(e.KeyCode) - CInt(Keys.NumPad0)))
                ElseIf e.KeyCode = Keys.Space OrElse (e.KeyCode >= Keys.D0 AndAlso e.KeyCode <= Keys.Z) Then
                    key = Chr(e.KeyCode)
                End If
                ' Keys with no mapped character, such as F2 or Tab, leave the buffer unchanged and
                ' raise no event.
                If key.Length > 0 Then
                    m_inputbuffer &= key
                    SetText(m_inputbuffer, TextTypes.Invalid, True)
                    RaiseEvent TokenSearch(Me, m_inputbuffer)
                End If
            End If
        End If

    End Sub

    Protected Overrides Sub OnMouseDoubleClick(e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDoubleClick(e)

        ' The caret is put back at the start, so the double-click leaves no word selected.
        TextBox.SelectionStart = 0
        TextBox.SelectionLength = 0

        If m_openondoubleclick Then
            ' With OpenOnDoubleClick on, only a Valid record opens and an Invalid placeholder does
            ' nothing; with it off, the double-click selects when SelectOnClick is set.
            If (m_status = LibControls.EditBoxSelector.TextTypes.Valid) Then InvokeOpenItem()
        Else
            If (m_selectonclick) Then InvokeSelectItem()
        End If

    End Sub

    ''' <summary>
    ''' The ID is stored before lookup, so ObjectID holds it even when the text ends up as a
    ''' message. Example: id 42 filters the first table with "id=42"; the first matching row's
    ''' displaymember column, trimmed, is shown as Valid, an empty value becomes
    ''' MessageIfDisplaymemberEmpty, and no row gives MessageIfNotFound.
    ''' </summary>
    Public Shared Sub Update(ct As EditBoxSelector, id As Integer, displaymember As String, vl As CERP.LibDatabase.Sql.CERPSqlDataObject, Optional msgInvalid As String = "")

        ct.ObjectID = id

        If id = 0 Then
            ct.SetText(msgInvalid, EditBoxSelector.TextTypes.Invalid)
        Else
            ' The filter expression needs an "id" column in the first table of the data object's
            ' Dataset, and displaymember must name an existing column.
            Dim rowlist() As DataRow = vl.Dataset.Tables(0).Select("id=" & id.ToString)

            If rowlist.Length > 0 Then
                Dim theDisplayName As String = rowlist(0).Item(displaymember).ToString.Trim
                If theDisplayName.Length = 0 Then theDisplayName = ct.MessageIfDisplaymemberEmpty
                ct.SetText(theDisplayName, EditBoxSelector.TextTypes.Valid)
            Else
                ct.SetText(ct.MessageIfNotFound, EditBoxSelector.TextTypes.Valid)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rules as the other overload, but the caller supplies the display value; id 0 shows
    ''' msgInvalid as Invalid no matter what displayvalue holds.
    ''' </summary>
    Public Shared Sub Update(ct As EditBoxSelector, id As Integer, displayvalue As Object, Optional msgInvalid As String = "")

        ct.ObjectID = id

        If id = 0 Then
            ct.SetText(msgInvalid, EditBoxSelector.TextTypes.Invalid)
        Else

            If displayvalue Is Nothing Then
                ct.SetText(ct.MessageIfNotFound, EditBoxSelector.TextTypes.Valid)
            Else

                Dim theDisplayName As String = CERP.LibSystem.Conv.ToString(displayvalue, "").Trim

                ' The empty test uses the trimmed text, but the text shown is the value as
                ' converted, without trimming.
                If theDisplayName.Length > 0 Then
                    ct.SetText(CERP.LibSystem.Conv.ToString(displayvalue, ""), EditBoxSelector.TextTypes.Valid)
                Else
                    ct.SetText(ct.MessageIfDisplaymemberEmpty, EditBoxSelector.TextTypes.Valid)
                End If

            End If

        End If

    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)

        MyBase.Dispose(disposing)
        ' Fonts are freed after the base class has been disposed, and only if Initialize created
        ' them.
        If m_isfontnormalloaded Then CERP.LibSystem.Memory.DisposeObject(FontStandard)
        If m_isfontvalidloaded Then CERP.LibSystem.Memory.DisposeObject(FontValid)

        RemoveHandler mCommandManager.CommandClick, AddressOf CommandClick
        ' The menu and the command manager are disposed only on an explicit Dispose, not when
        ' called with disposing False.
        If disposing Then
            mCommandManager.ContextMenus("ctxselect").Dispose()
            mCommandManager.Dispose()
        End If
    End Sub
#End Region

End Class

''' <summary>
''' A Label that draws a line across its bottom edge in LineColor and LineStyle.
''' </summary>
Public Class LabelUnderlined

    Inherits Label

    ''' <summary>
    ''' Defaults to a solid black line until LineColor or LineStyle is set.
    ''' </summary>
    Protected m_colorLine As Color = Color.Black
    Protected m_linestyle As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid

    <EditorBrowsable(EditorBrowsableState.Always), Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Bindable(True)>
    Public Property LineColor As Color
        Get
            Return m_colorLine
        End Get
        Set(value As Color)
            m_colorLine = value
            ' Invalidate forces a repaint, so a colour change shows at once instead of waiting for
            ' the next paint.
            Invalidate()
        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Always), Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Bindable(True)>
    Public Property LineStyle As Drawing2D.DashStyle
        Get
            Return m_linestyle
        End Get
        Set(value As Drawing2D.DashStyle)
            m_linestyle = value
            ' A DashStyle such as Dash takes effect on the next paint, which Invalidate requests.
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        ' The base class paints the text first, so the line is drawn over it and is not covered.
        MyBase.OnPaint(e)

        ' Get a pen
        Using p As Pen = New Pen(m_colorLine)
            ' The pen is created per paint and disposed by Using; with a height of 20 and Top 0,
            ' the line runs at y 19 from Left to Right.
            p.DashStyle = m_linestyle
            ' The coordinates come from the client rectangle, so the line runs along the bottom row
            ' of the label. Height - 1 keeps it inside that area.
            e.Graphics.DrawLine(p, ClientRectangle.Left, ClientRectangle.Top + ClientRectangle.Height - 1, ClientRectangle.Right, ClientRectangle.Top + ClientRectangle.Height - 1)
        End Using

    End Sub
End Class
End Namespace
