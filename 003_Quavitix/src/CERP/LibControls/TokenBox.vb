' Shows a sorted set of tokens as small focusable child controls inside PanelContent and rebuilds
' all of those controls from the token list on every change. UpdateTokens lays them out left to
' right, wrapping to new rows or dropping the rest on overflow, then resizes the content panel and
' the box itself. Child mouse and focus events feed back through m_currentkey: focusing a token
' records its key, and each Perform method resolves a null token to that current token before
' raising the public event. SuspendUpdate and ResumeUpdate let a caller batch many additions into
' a single rebuild.
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class TokenBox
    Inherits CERPPanel

    ''' <summary>
    ''' Keyed and sorted by key, so tokens appear in key order rather than insertion order.
    ''' </summary>
    Private m_tokens As New SortedList(Of String, TokenBoxToken)
    ''' <summary>
    ''' While set, UpdateTokens returns at once and the displayed controls stay as they were.
    ''' </summary>
    Private m_suspended As Boolean = False
    ''' <summary>
    ''' Height floor for PanelContent, captured once in the constructor.
    ''' </summary>
    Private m_initialheight As Integer = 0
    ''' <summary>
    ''' Written by OnTokenGotFocus from the focused control's Tag and read by GetCurrentToken.
    ''' </summary>
    Private m_currentkey As String = ""
    '#Region "#Events"
    Public Event TokenDoubleClick(sender As Object, e As TokenEventArgs)
    Public Event TokenMouseUp(sender As Object, e As TokenMouseEventArgs)
    Public Event TokenMouseDown(sender As Object, e As TokenMouseEventArgs)
    Public Event TokenDrag(sender As Object, e As TokenEventArgs)
    '#End Region

    '#Region "#Properties"

    Public Property TokenBorderStyle() As BorderStyle
    Public Property TokenBackColor() As Color
    Public Property TokenForeColor() As Color
    Public Property TokenBackColorFocus() As Color
    Public Property TokenForeColorFocus() As Color
    Public Property TokenDelimiter() As String
    Public Property MultiLine() As Boolean
    Public Property ShowButtonOnOverflow() As Boolean
    Public Property TokenBoxItemDialogCaption() As String

    ''' <summary>
    ''' Returns the live list, so direct edits through it are not displayed until UpdateTokens runs.
    ''' </summary>
    Public ReadOnly Property Tokens() As SortedList(Of String, TokenBoxToken)
        Get
            Return m_tokens
        End Get
    End Property

    Public Property AllowDrag As Boolean

    '#End Region

    '#Region "Initialize"
    Public Sub New()
        TokenBorderStyle = BorderStyle.None
        TokenBackColor = SystemColors.Window
        TokenForeColor = SystemColors.ControlText
        TokenBackColorFocus = SystemColors.Highlight
        TokenForeColorFocus = SystemColors.HighlightText
        TokenDelimiter = ""
        MultiLine = True
        ShowButtonOnOverflow = False
        TokenBoxItemDialogCaption = "Elemente"
        AllowDrag = False
        PanelContent.Dock = DockStyle.Top
        PanelContent.Height = 19
        ' Taken after the height of 19 is set, so a box with no tokens keeps one row's height.
        m_initialheight = PanelContent.Height
    End Sub

    '#End Region

    '#Region "TokenHandling"
    Public Sub ClearTokens()
        m_tokens.Clear()
        UpdateTokens()
    End Sub
    ''' <summary>
    ''' SortedList.Add throws on a duplicate key, and unless updates are suspended every call
    ''' rebuilds all token controls.
    ''' </summary>
    Public Sub AddToken(ByVal ctt As TokenBoxToken)
        m_tokens.Add(ctt.Key, ctt)
        UpdateTokens()
    End Sub

    Public Function AddToken(ByVal key As String, ByVal caption As String, Optional ByVal ObjectType As Object = Nothing, Optional ByVal ObjectID As Object = Nothing, Optional ByVal TokenData As Object = Nothing, Optional ByVal image As System.Drawing.Image = Nothing) As TokenBoxToken
        Dim tok As New TokenBoxToken(key, caption, ObjectType, ObjectID, TokenData, image, "")
        AddToken(tok)
        Return tok
    End Function
    Public Sub SuspendUpdate()
        m_suspended = True
    End Sub
    ''' <summary>
    ''' Passing False clears the flag but leaves the display unchanged until the next UpdateTokens
    ''' call.
    ''' </summary>
    Public Sub ResumeUpdate(Optional ByVal forceImmediateUpdate As Boolean = True)
        m_suspended = False
        If forceImmediateUpdate = True Then UpdateTokens()
    End Sub

    Public Sub UpdateTokens()
        If m_suspended = True Then Exit Sub
        ' Saved before the controls are rebuilt, so the scroll position can be restored after the
        ' panel height changes.
        Dim Sc As Point = PanelContent.AutoScrollPosition
        ' Paired with the matching call near the end of the method, around the whole rebuild.
        CERPControlHelper.SetLock(Me.Handle, True)
        ClearTokenControls()
        ' Hidden first and shown again only when a single-line layout overflows below.
        If ShowButtonOnOverflow = True Then PanelButtonVisible = False
        Dim xpad As Integer = 5
        Dim ypad As Integer = 1
        Dim x As Integer = xpad
        Dim y As Integer = ypad
        Dim previousheight As Integer = 0
        Dim controlheight As Integer
        For Each tok As TokenBoxToken In m_tokens.Values
            ' Left padding is 18 with an image and 2 without it, which leaves room to draw the
            ' image before the caption.
            Dim towidth As Integer = 2
            If tok.Image IsNot Nothing Then
                towidth = 18
            End If
            Dim t As New TokenBoxTokenControl
            With t
                .AutoSize = True
                .Location = New Point(x, y)
                .Text = tok.Caption + TokenDelimiter
                .Tag = tok.Key
                .BackColor = TokenBackColor
                .ForeColor = TokenForeColor
                .BackColorFocus = TokenBackColorFocus
                .ForeColorFocus = TokenForeColorFocus
                .Font = Font
                .Padding = New System.Windows.Forms.Padding(towidth, 2, 1, 2)
                .TabStop = True
            End With
            ' For example, text measuring 13 pixels high gives 13 + 2 + 2 = 17, and the next lines
            ' force a minimum height of 17.
            Dim theight As Integer = TextRenderer.MeasureText(t.Text, t.Font).Height + t.Padding.Top + t.Padding.Bottom
            Dim twidth As Integer = TextRenderer.MeasureText(t.Text, t.Font).Width + t.Padding.Left + t.Padding.Right
            t.Width = twidth
            t.Height = If(theight < 17, 17, theight)
            AddHandler t.MouseDown, AddressOf OnTokenMouseDownInternal
            AddHandler t.MouseUp, AddressOf OnTokenMouseUpInternal
            AddHandler t.DoubleClick, AddressOf OnTokenMouseDoubleClickInternal
            AddHandler t.GotFocus, AddressOf OnTokenGotFocus
            PanelContent.Controls.Add(t)
            ' The check runs after the token is placed, e.g. panel width 200, x = 150, width 60
            ' gives 210 > 200. A token wider than the panel on its own is still placed on its new
            ' row without a second check.
            If t.Left + t.Width > PanelContent.Width Then
                ' In single-line mode the overflowing token and every later one are left out, and
                ' the loop ends.
                If MultiLine = False Then
                    PanelContent.Controls.Remove(t)
                    t.Dispose()
                    If ShowButtonOnOverflow Then PanelButtonVisible = True
                    SetBorder()
                    OnResize(New EventArgs)
                    Exit For
                Else
                    ' Wraps to a new row, stepping y by this token's height plus ypad.
                    x = xpad
                    y += t.Height + ypad
                    t.Location = New Point(x, y)
                End If
            End If
            ' Only the last token's height is kept, so the total height assumes the final row is
            ' as tall as this token.
            previousheight = t.Height
            x += t.Width + xpad
        Next
        ' One row gives 1 + 17 + 1 = 19, equal to the initial height. Above 100 the height is
        ' capped and the content has to scroll.
        controlheight = y + previousheight + ypad
        If controlheight > 100 Then
            controlheight = 100
        End If

        PanelContent.Height = If(controlheight < m_initialheight, m_initialheight, controlheight)
        PanelContent.AutoScrollPosition = Sc
        ' AutoScrollPosition reads back negative offsets, hence -Sc.Y, clamped into the
        ' scrollbar's current range.
        PanelContent.VerticalScroll.Value = Math.Max(PanelContent.VerticalScroll.Minimum, Math.Min(-Sc.Y, PanelContent.VerticalScroll.Maximum))
        ' The outer control is sized to fit the content panel plus one pixel.
        Height = PanelContent.Top + PanelContent.Height + 1
        CERPControlHelper.SetLock(Me.Handle, False)
        If Me.Parent IsNot Nothing Then Me.Parent.Invalidate()
    End Sub

    Protected Sub ClearTokenControls()
        ' Handlers are detached and the controls disposed after Controls.Clear, which removes
        ' them without disposing them.
        Dim oldControls(PanelContent.Controls.Count - 1) As Control
        ' The copy is taken because Clear leaves the collection empty, and the controls are still
        ' needed for disposal.
        PanelContent.Controls.CopyTo(oldControls, 0)
        For Each ctrl As Control In PanelContent.Controls
            RemoveHandler ctrl.MouseUp, AddressOf OnTokenMouseUpInternal
            RemoveHandler ctrl.MouseDown, AddressOf OnTokenMouseDownInternal
            RemoveHandler ctrl.GotFocus, AddressOf OnTokenGotFocus
            RemoveHandler ctrl.DoubleClick, AddressOf OnTokenMouseDoubleClickInternal
        Next

        PanelContent.Controls.Clear()
        For Each ctrl As Control In oldControls
            ctrl.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Returns Nothing for an unknown key instead of throwing.
    ''' </summary>
    Public Function GetToken(ByVal key As String) As TokenBoxToken
        If m_tokens.ContainsKey(key) Then
            Return m_tokens(key)
        Else
            Return Nothing
        End If
    End Function
    Public Function GetCurrentToken() As TokenBoxToken
        If m_tokens.ContainsKey(m_currentkey) Then
            Return m_tokens(m_currentkey)
        Else
            Return Nothing
        End If
    End Function

    '#End Region


    '#Region "#EventHandler"
    Private Sub OnTokenMouseUpInternal(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' The sender is ignored, so the event reports whichever token last received focus.
        PerformTokenMouseUp(Nothing, e.Button)
    End Sub

    ''' <summary>
    ''' The control with the sender's Tag is focused and DoEvents is called, so OnTokenGotFocus can
    ''' update m_currentkey before the Perform calls below read it.
    ''' </summary>
    Private Sub OnTokenMouseDownInternal(ByVal sender As Object, ByVal e As MouseEventArgs)
        If sender IsNot Nothing AndAlso TypeOf sender Is TokenBoxTokenControl Then
            Dim x As String = Conv.ToString(CType(sender, TokenBoxTokenControl).Tag, "")
            For Each ctrl As Control In PanelContent.Controls
                If Conv.ToString(ctrl.Tag, "") = x Then
                    ctrl.Focus()
                    Application.DoEvents()
                    Exit For
                End If
            Next
        End If
        ' Priority is double click, then drag, then plain mouse down. With AllowDrag on, a single
        ' left click raises TokenDrag and never TokenMouseDown.
        If e.Clicks > 1 AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
            PerformTokenMouseDoubleClick(Nothing)
        ElseIf AllowDrag = True AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
            PerformTokenDrag(Nothing)
        Else
            PerformTokenMouseDown(Nothing, e.Button)
        End If
    End Sub

    Private Sub OnTokenMouseDoubleClickInternal(ByVal sender As Object, ByVal e As EventArgs)
        PerformTokenMouseDoubleClick(Nothing)
    End Sub

    ''' <summary>
    ''' When reached through a Perform method the sender is the TokenBox itself, so the box takes
    ''' focus before the event is raised.
    ''' </summary>
    Protected Sub OnTokenMouseDown(ByVal sender As Object, ByVal e As TokenMouseEventArgs)
        CType(sender, Control).Focus()
        RaiseEvent TokenMouseDown(sender, e)
    End Sub

    Protected Sub OnTokenMouseUp(ByVal sender As Object, ByVal e As TokenMouseEventArgs)
        RaiseEvent TokenMouseUp(sender, e)
    End Sub

    Protected Sub OnTokenMouseDoubleClick(ByVal sender As Object, ByVal e As TokenEventArgs)
        RaiseEvent TokenDoubleClick(sender, e)
    End Sub

    Protected Sub OnTokenDrag(ByVal sender As Object, ByVal e As TokenEventArgs)
        RaiseEvent TokenDrag(sender, e)
    End Sub


    Protected Sub OnTokenGotFocus(ByVal sender As Object, ByVal e As EventArgs)
        m_currentkey = Conv.ToString(CType(sender, TokenBoxTokenControl).Tag, "")
    End Sub

    ''' <summary>
    ''' A null token falls back to the current token, and no event is raised if neither resolves.
    ''' The sender is always this TokenBox.
    ''' </summary>
    Public Sub PerformTokenMouseDoubleClick(ByVal token As TokenBoxToken)
        Dim t = If(token Is Nothing, GetCurrentToken(), token)
        If t IsNot Nothing Then
            Dim ea As New TokenEventArgs(t)
            OnTokenMouseDoubleClick(Me, ea)
        End If
    End Sub
    Public Sub PerformTokenMouseDown(ByVal token As TokenBoxToken,
                                     ByVal button As Windows.Forms.MouseButtons)
        Dim t = If(token Is Nothing, GetCurrentToken(), token)
        If t IsNot Nothing Then
            Dim ea As New TokenMouseEventArgs(t, button)
            OnTokenMouseDown(Me, ea)
        End If
    End Sub
    Public Sub PerformTokenMouseUp(ByVal token As TokenBoxToken,
                                   ByVal button As Windows.Forms.MouseButtons)
        Dim t = If(token Is Nothing, GetCurrentToken(), token)
        If t IsNot Nothing Then
            Dim ea As New TokenMouseEventArgs(t, button)
            OnTokenMouseUp(Me, ea)
        End If
    End Sub


    Public Sub PerformTokenDrag(ByVal token As TokenBoxToken)
        Dim t = If(token Is Nothing, GetCurrentToken(), token)
        If t IsNot Nothing Then
            Dim ea As New TokenEventArgs(t)
            OnTokenDrag(Me, ea)
        End If
    End Sub
    '#End Region

    '#Region "internal Event handlers"
    Protected Overrides Sub OnButtonClicked(sender As Object, e As EventArgs)
        ' Opens the item dialog modally, owned by the parent form, with this box handed to it.
        MyBase.OnButtonClicked(sender, e)
        Dim fTI As WinTokenBoxItems = New WinTokenBoxItems
        fTI.TokenBox = Me
        fTI.ShowDialog(ParentForm)
    End Sub

    '#End Region

    Private Sub PanelContent_Paint(sender As Object, e As PaintEventArgs) Handles PanelContent.Paint

    End Sub
End Class
End Namespace
