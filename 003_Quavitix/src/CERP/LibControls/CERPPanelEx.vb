' Provides WinForms controls: a panel with optional fill and border colors and an optional
' Syncfusion overlay scroller, a panel with a gradient background, a transparent control, and a
' tree view with separator rows and right-click handling. In CERPPanelEx, the CustomScrollbar
' setter attaches the scroller and starts a 50 ms timer. Each Timer1_Tick then shows or hides the
' scroll thumb from the cursor position, and Dispose stops the timer and detaches the frame.
' CERPTreeView cuts flicker by skipping background erase and by compositing, and raises
' ShowContextMenu on right clicks. Its nested TreeNode stores a key/value entry and enumerates its
' own child nodes.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
    Public Class CERPPanelEx
        Inherits Panel
        ''' <summary>
        ''' Fill color for OnPaint; Color.Empty, the default, means no fill is drawn.
        ''' </summary>
        Private _panelColor As Color
        ''' <summary>
        ''' Border color for OnPaint; Color.Empty means no border is drawn.
        ''' </summary>
        Private _borderColor As Color
        ''' <summary>
        ''' Backing value of CustomScrollbar; Timer1_Tick checks it on every tick, so a tick after
        ''' the scroller is turned off does nothing.
        ''' </summary>
        Private _customscrollbar As Boolean = False
        Private _customscrollbarautohide As Boolean = True
        Friend WithEvents ScrollersFrame1 As Syncfusion.Windows.Forms.ScrollersFrame
        Private components As System.ComponentModel.IContainer
        Friend WithEvents Timer1 As System.Windows.Forms.Timer
        ''' <summary>
        ''' Read by ScrollToControl; when True, focusing a child control leaves the scroll position
        ''' unchanged.
        ''' </summary>
        Private _suppressfocusscroll As Boolean = False
        ''' <summary>
        ''' Exposes the timer that polls the cursor; while it is stopped, the thumb keeps whatever
        ''' look the last tick gave it.
        ''' </summary>
        Public ReadOnly Property Timer As System.Windows.Forms.Timer
            Get
                Return Timer1
            End Get
        End Property
        Public Property PanelColor() As Color
            Get
                Return _panelColor
            End Get
            Set(ByVal Value As Color)
                _panelColor = Value
            End Set
        End Property
        Public Property BorderColor() As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal Value As Color)
                _borderColor = Value
            End Set
        End Property
        Public Property SuppressFocusScroll As Boolean
            Get
                Return _suppressfocusscroll
            End Get
            Set(value As Boolean)
                _suppressfocusscroll = value
            End Set
        End Property
        ''' <summary>
        ''' Setting True attaches the scroller with its metro style and starts polling; setting
        ''' False detaches it and stops the timer. Setting True again reapplies the style and
        ''' restarts the timer.
        ''' </summary>
        Public Property CustomScrollbar As Boolean
            Get
                Return _customscrollbar
            End Get
            Set(value As Boolean)
                _customscrollbar = value
                If _customscrollbar Then
                    'apply changes here
                    ScrollersFrame1.AttachedTo = Me
                    ScrollersFrame1.VisualStyle = Syncfusion.Windows.Forms.ScrollBarCustomDrawStyles.MetroTouch
                    ScrollersFrame1.MetroThumbSize = New Size(8, 8)
                    ScrollersFrame1.VerticallSmallChange = 20
                    ' At 50 ms the cursor is checked about 20 times a second.
                    Timer1.Interval = 50
                    Timer1.Start()
                Else
                    ScrollersFrame1.AttachedTo = Nothing
                    Timer1.Stop()
                End If
            End Set
        End Property
        Public Property CustomScrollbarAutoHide As Boolean
            Get
                Return _customscrollbarautohide
            End Get
            Set(value As Boolean)
                _customscrollbarautohide = value
            End Set
        End Property
        ''' <summary>
        ''' InitializeComponent runs first so ScrollersFrame1 and Timer1 exist before any property
        ''' setter, such as CustomScrollbar, touches them.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            InitializeComponent()
            MyBase.DoubleBuffered = True
            ' With UserPaint and AllPaintingInWmPaint, OnPaint does all the painting; ResizeRedraw
            ' repaints the whole panel on resize so the border follows the new edges.
            MyBase.SetStyle(ControlStyles.OptimizedDoubleBuffer Or
            ControlStyles.AllPaintingInWmPaint Or
            ControlStyles.ResizeRedraw Or
            ControlStyles.UserPaint, True)
            UpdateStyles()
        End Sub
        ''' <summary>
        ''' Returning the current AutoScrollPosition tells the base panel to stay where it is
        ''' instead of scrolling to the focused child.
        ''' </summary>
        Protected Overrides Function ScrollToControl(activeControl As Control) As System.Drawing.Point
            If _suppressfocusscroll Then
                Return Me.AutoScrollPosition 'do not scroll automatically
            Else
                Return MyBase.ScrollToControl(activeControl)
            End If
        End Function
        ''' <summary>
        ''' The timer is stopped and disposed first so no tick runs against a detached or disposed
        ''' frame; the Finally block makes sure base disposal still runs if any of these steps
        ''' throws.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                Timer1.Stop()
                Timer1.Dispose()
                ScrollersFrame1.DetachFrame()
                If disposing And Not components Is Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim ClientRect As Rectangle
            ' Width and height are one less than the control so the border's right and bottom
            ' edges fall inside it; for a 100x50 panel the rectangle is 0,0,99,49 and the border
            ' sits at x=99 and y=49.
            ClientRect = New Rectangle(0, 0, MyBase.Width - 1, MyBase.Height - 1)
            ' The fill is drawn after the base paint and before the border, so the border stays on
            ' top of it.
            If PanelColor.Equals(Color.Empty) = False Then
                Using brush As New SolidBrush(_panelColor)
                    g.FillRectangle(brush, ClientRect)
                End Using
            End If
            If BorderColor.Equals(Color.Empty) = False Then
                Using pen As New Pen(BorderColor)
                    g.DrawRectangle(pen, ClientRect)
                End Using
            End If
        End Sub
        Private Sub InitializeComponent()
            Dim metroColorTable1 As Syncfusion.Windows.Forms.MetroColorTable = New Syncfusion.Windows.Forms.MetroColorTable()
            Me.ScrollersFrame1 = New Syncfusion.Windows.Forms.ScrollersFrame()
            Me.Timer1 = New System.Windows.Forms.Timer()
            Me.SuspendLayout()
            '
            'ScrollersFrame1
            '
            Me.ScrollersFrame1.CustomRender = Nothing
            Me.ScrollersFrame1.MetroColorScheme = CType(-1, Syncfusion.Windows.Forms.MetroColorScheme)
            Me.ScrollersFrame1.MetroThumbSize = New System.Drawing.Size(0, 0)
            metroColorTable1.ArrowChecked = System.Drawing.Color.FromArgb(CType(CType(147, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(152, Byte), Integer))
            metroColorTable1.ArrowInActive = System.Drawing.Color.White
            metroColorTable1.ArrowNormal = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer))
            metroColorTable1.ArrowNormalBackGround = System.Drawing.Color.Empty
            metroColorTable1.ArrowPushed = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(90, Byte), Integer))
            metroColorTable1.ArrowPushedBackGround = System.Drawing.Color.Empty
            metroColorTable1.ScrollerBackground = System.Drawing.Color.White
            metroColorTable1.ThumbChecked = System.Drawing.Color.FromArgb(CType(CType(147, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(152, Byte), Integer))
            metroColorTable1.ThumbInActive = System.Drawing.Color.White
            metroColorTable1.ThumbNormal = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(198, Byte), Integer))
            metroColorTable1.ThumbPushed = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(90, Byte), Integer))
            metroColorTable1.ThumbPushedBorder = System.Drawing.Color.Empty
            Me.ScrollersFrame1.ScrollMetroColorTable = metroColorTable1
            Me.ScrollersFrame1.ShowMetroArrowButton = True
            Me.ScrollersFrame1.SizeGripperVisibility = Syncfusion.Windows.Forms.SizeGripperVisibility.Auto
            Me.ResumeLayout(False)

        End Sub

        Private Sub CERPPanelEx_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        End Sub


        Private Sub CERPPanelEx_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        End Sub
        ''' <summary>
        ''' MouseLeave is passed on only when the cursor is really outside the client area; a leave
        ''' caused by moving onto a child control inside the panel is swallowed.
        ''' </summary>
        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            If ClientRectangle.Contains(PointToClient(Cursor.Position)) Then
            Else : MyBase.OnMouseLeave(e)
            End If
        End Sub

        ''' <summary>
        ''' The hit rectangle is the client area widened by the scroller width on both sides; a
        ''' 200-wide panel with an 8-wide scroller tests x from -8 to 208. Inside it the thumb uses
        ''' the ArrowNormal color with arrows shown. Outside it, with auto-hide on, the thumb turns
        ''' transparent and the arrows are hidden.
        ''' </summary>
        Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
            ' An ObjectDisposedException during teardown is caught and ignored, so a late tick
            ' ends quietly.
            Try
                If _customscrollbar Then
                    Dim rect As Rectangle = Me.ClientRectangle
                    rect.Inflate(New Size(ScrollersFrame1.VerticalScroller.Width, 0))
                    'most panels will not have a horizontal scrollbar.
                    'only vertical scrollbar is considered here.
                    If rect.Contains(Me.PointToClient(Cursor.Position)) Then
                        ' Each branch writes and refreshes only when the color differs, so the
                        ' scroller repaints once per state change rather than every 50 ms.
                        If ScrollersFrame1.ScrollMetroColorTable.ThumbNormal <> ScrollersFrame1.ScrollMetroColorTable.ArrowNormal Then
                            ScrollersFrame1.ScrollMetroColorTable.ThumbNormal = ScrollersFrame1.ScrollMetroColorTable.ArrowNormal
                            ScrollersFrame1.ShowMetroArrowButton = True 'default option to show the "thumb" (arrow show when this option is set to true)
                            ScrollersFrame1.VerticalScroller.Refresh()
                        End If
                    Else
                        If _customscrollbarautohide Then
                            'hide the thumb portion when not expressly using the scrollbar
                            If ScrollersFrame1.ScrollMetroColorTable.ThumbNormal <> Color.Transparent Then
                                ScrollersFrame1.ScrollMetroColorTable.ThumbNormal = Color.Transparent
                                ScrollersFrame1.ShowMetroArrowButton = False 'the thumb collapses when this is set to true
                                ScrollersFrame1.VerticalScroller.Refresh()
                            End If
                        Else
                            If ScrollersFrame1.ScrollMetroColorTable.ThumbNormal <> ScrollersFrame1.ScrollMetroColorTable.ArrowNormal Then
                                ScrollersFrame1.ScrollMetroColorTable.ThumbNormal = ScrollersFrame1.ScrollMetroColorTable.ArrowNormal
                                ScrollersFrame1.ShowMetroArrowButton = True 'show the thumb
                                ScrollersFrame1.VerticalScroller.Refresh()
                            End If
                        End If
                    End If
                End If
            Catch ex As ObjectDisposedException
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' When BackgroundGradient is True, the background is a linear gradient from BackColor at the
    ''' top-left to the color RGBHSL.ModifyBrightness returns for BackColor and 0.7, reaching it at
    ''' the bottom-right.
    ''' </summary>
    Public Class CERPPanelGradient
        Inherits Panel
        Private m_paintbackgradient As Boolean
        Public Sub New()
        End Sub
        Public Property BackgroundGradient As Boolean
            Get
                Return m_paintbackgradient
            End Get
            Set(ByVal value As Boolean)
                m_paintbackgradient = value
                ' Invalidate makes a change of the flag appear at once rather than on the next
                ' unrelated repaint.
                Me.Invalidate()
            End Set
        End Property
        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If m_paintbackgradient Then
                Dim startColor As Color = Me.BackColor
                Dim endColor As Color = RGBHSL.ModifyBrightness(startColor, 0.7)
                ' The gradient spans the whole client area and only the clip rectangle is filled,
                ' so each repainted region matches the rest of the background.
                Using brsh As New LinearGradientBrush(New PointF(Me.ClientRectangle.Left, Me.ClientRectangle.Top), New Point(Me.ClientRectangle.Right, Me.ClientRectangle.Bottom), startColor, endColor)
                    e.Graphics.FillRectangle(brsh, e.ClipRectangle) 'draw elements after drawing background.
                End Using
            Else
                MyBase.OnPaintBackground(e)
            End If
        End Sub
    End Class
    ' 1 ********************start Class code*******************
    Public Class CERPTransparentControl
        Inherits Control

        ' Fields
        Private Const WS_EX_TRANSPARENT As Integer = &H20

        ' Methods
        Public Sub New()
            ' SupportsTransparentBackColor must be set before BackColor is made transparent;
            ' WinForms rejects a transparent BackColor without it.
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            UpdateStyles()
            BackColor = Color.Transparent
        End Sub

        ' Properties
        Protected Overrides ReadOnly Property CreateParams() As CreateParams
            Get
                Dim createParams1 As CreateParams = MyBase.CreateParams
                ' WS_EX_TRANSPARENT is added to the extended style, and the empty
                ' OnPaintBackground draws nothing, so whatever lies beneath the control stays
                ' visible.
                createParams1.ExStyle = createParams1.ExStyle Or WS_EX_TRANSPARENT
                Return createParams1
            End Get
        End Property

        ' Methods
        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        End Sub


    End Class
    ' 1 ********************end Class code*******************

    Public Class CERPTreeView
        Inherits TreeView
        Private Const WM_PRINTCLIENT As Integer = &H318
        ''' <summary>
        ''' When True, a node mouse click with any button, not only the right one, makes that node
        ''' the SelectedNode.
        ''' </summary>
        Public Property SelectNodeOnRightClick As Boolean = False
        Public Property ContextMenuOnRightClick As Boolean = True
        ''' <summary>
        ''' Raised by OnNodeMouseClick for right clicks while ContextMenuOnRightClick is True; the
        ''' handler gets the clicked node.
        ''' </summary>
        Public Event ShowContextMenu(node As System.Windows.Forms.TreeNode)
        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            If System.Environment.OSVersion.Version.Major < 6 Then
                'for windows xp, need to set also the UserPaint style for speed
                'we cannot set userpaint in vista or so windows always paints backgound when UserPaint is true
                SetStyle(ControlStyles.UserPaint, True)
            End If
            InitializeComponent()
            ' Drag-and-drop is enabled on every instance.
            Me.AllowDrop = True
        End Sub
        Protected Overrides Sub WndProc(ByRef m As Message)
            'REM: eliminates the background erase message because
            'there is no point in doing this when using doublebuffering.
            Const WM_ERASEBKGND As Integer = &H14

            ' Dropping WM_ERASEBKGND keeps the background from being cleared before each paint.
            If m.Msg = WM_ERASEBKGND Then
                Return
            End If
            MyBase.WndProc(m)

        End Sub


        Protected Overrides ReadOnly Property CreateParams As CreateParams
            Get
                'REM: just like overriding onpaintbackground you
                'REM: need to do this if you want to use doublebuffering
                'REM: on controls that are natively doublebuffered.
                Dim cp As CreateParams = MyBase.CreateParams
                'WS_EX_COMPOSITED
                cp.ExStyle = cp.ExStyle Or &H2000000
                Return cp
            End Get
        End Property
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            'REM: for Original windowsXP and Maybe Windows2000
            Const PRF_CLIENT As Integer = &H4

            ' UserPaint is set only on OS major versions below 6. In that case the native tree
            ' draws its client area into the paint Graphics through WM_PRINTCLIENT. The HDC taken
            ' from the Graphics must be released before the Graphics can be used again.
            If Me.GetStyle(ControlStyles.UserPaint) = True Then
                Dim m As New Message
                m.HWnd = Me.Handle
                m.Msg = WM_PRINTCLIENT
                m.WParam = e.Graphics.GetHdc()
                m.LParam = CType(PRF_CLIENT, IntPtr)
                ' DefWndProc sends the message straight to the default window procedure, past the
                ' WndProc override above.
                Me.DefWndProc(m)
                e.Graphics.ReleaseHdc(m.WParam)
            End If
            '*****************************************************************************************************************************************************************

            ' REM: now for other version of windows (I think windows 7 let this event pass, so you get the original drawing with backgound)
            'REM :Window 7 does notdraw backgound because of this, but if your control and parents aren't of type Control then no controlPaintWill paint your background
            'REM :in other words,if your control's parent is a panel then on Window 7 without overriding,your background won't apear
            MyBase.OnPaint(e)
            '*****************************************************************************************************************************************************************
        End Sub
        ''' <summary>
        ''' Takes effect only when DrawMode lets the control owner-draw. Nodes whose text is exactly
        ''' "SEPARATOR" become a light gray line across the middle of the row, with an optional
        ''' centered header. Other nodes are drawn the default way.
        ''' </summary>
        Protected Overrides Sub OnDrawNode(e As DrawTreeNodeEventArgs)
            MyBase.OnDrawNode(e)
            If e.Node.Text = "SEPARATOR" Then
                ' ItemHeight / 2 is a Double, and CType rounds it to even; with ItemHeight 21 and
                ' Bounds.Bottom 60 the line sits at y = 60 - 10 = 50.
                e.Graphics.DrawLine(Pens.LightGray, e.Node.Bounds.Left - 16, e.Node.Bounds.Bottom - CType((Me.ItemHeight / 2), Integer), Me.ClientSize.Width - 15, e.Node.Bounds.Bottom - CType((Me.ItemHeight / 2), Integer))
                Dim sections As SortedList = Nothing
                If Not e.Node.Tag Is Nothing Then
                    ' A separator's Tag must be Nothing or a SortedList; any other type throws
                    ' InvalidCastException here.
                    sections = CType(e.Node.Tag, SortedList)
                End If
                Dim hdr As String = ""
                If sections IsNot Nothing Then
                    ' A missing "sectiontext" key yields Nothing, which becomes an empty string;
                    ' the text is trimmed, so blank text draws no header.
                    hdr = IIf(sections("sectiontext") Is Nothing, "", sections("sectiontext")).ToString().Trim()
                End If
                If hdr.Length > 0 Then
                    Dim stringFormat = New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    Dim rectf As New RectangleF(5.0F, e.Node.Bounds.Top, Me.ClientSize.Width - 15, Me.ItemHeight)
                    Dim headerFont As New Font("Segoe UI", 9.0F, FontStyle.Regular)
                    Dim sizeTitle As SizeF = e.Graphics.MeasureString(hdr, headerFont)
                    ' With ClientSize.Width 215 the text area is 200 wide; text 60 wide gives a
                    ' margin of (200-60)/2+4 = 74. The blanking box then spans x 69 to 139,
                    ' covering the centered text at 75 to 135.
                    Dim maringHorizontal As Single = (rectf.Width - sizeTitle.Width) / 2.0F + 4.0F
                    Dim rect As New RectangleF(rectf.Left + maringHorizontal - 10.0F, rectf.Top, sizeTitle.Width + 10.0F, rectf.Height)
                    ' The window-colored box hides the separator line behind the header text.
                    e.Graphics.FillRectangle(SystemBrushes.Window, rect)
                    e.Graphics.DrawString(hdr, headerFont, Brushes.Gray, rectf, stringFormat)
                    headerFont.Dispose()
                End If
            Else
                ' Non-separator nodes are drawn the standard way.
                e.DrawDefault = True
            End If

        End Sub
        ''' <summary>
        ''' The base call runs first, so NodeMouseClick handlers see the selection as it was before
        ''' this override changes it.
        ''' </summary>
        Protected Overrides Sub OnNodeMouseClick(e As TreeNodeMouseClickEventArgs)
            MyBase.OnNodeMouseClick(e)
            If SelectNodeOnRightClick Then Me.SelectedNode = e.Node
            If e.Button = Windows.Forms.MouseButtons.Right AndAlso ContextMenuOnRightClick Then RaiseEvent ShowContextMenu(e.Node)
        End Sub

        ''' <summary>
        ''' A tree node that carries an ObjectID, a GUID and a key/value entry, and also serves as
        ''' an IDictionaryEnumerator over its own child nodes.
        ''' </summary>
        Public Class TreeNode
            Inherits System.Windows.Forms.TreeNode
            Implements IDictionaryEnumerator
            ' Simple node information.
            Public Property ObjectID As Integer
            Public Property GUID As String
            ''' <summary>
            ''' Holds NodeKey and NodeValue; its Key starts as Nothing, so reading NodeKey before it
            ''' is set fails when ToString is called on it.
            ''' </summary>
            Private nodeEntry As DictionaryEntry
            ' Enumerator to expose the Node collection.
            Private enumerator As IEnumerator

            ' Get enumerator for Node collection.
            Public Sub New()
                ' The enumerator is taken from this node's child collection on the first MoveNext or Current
                ' after construction or Reset. MoveNext, Current and Reset walk the children.
                ' Key, Value and Entry return the node's own entry whatever the enumerator position.
                enumerator = Nothing
            End Sub

            ' Simple Node key object.
            Public Property NodeKey() As String
                Get
                    Return nodeEntry.Key.ToString()
                End Get

                Set(ByVal Value As String)
                    nodeEntry.Key = Value
                End Set
            End Property

            ' Simple Node value object.
            Public Property NodeValue() As Object
                Get
                    Return nodeEntry.Value
                End Get

                Set(ByVal Value As Object)
                    nodeEntry.Value = Value
                End Set
            End Property

            ' Return node like a Dictionary Entry.
            Public Overridable ReadOnly Property Entry() As DictionaryEntry Implements IDictionaryEnumerator.Entry
                Get
                    Return nodeEntry
                End Get
            End Property

            ' Advance to next Node.
            Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                ' The child enumerator is created lazily, so after Reset the next MoveNext starts
                ' again at the first child.
                If enumerator Is Nothing Then enumerator = Nodes.GetEnumerator()
                Return enumerator.MoveNext()
            End Function

            ' Get current Node.
            Public Overridable ReadOnly Property Current() As Object Implements IEnumerator.Current
                Get
                    ' Current creates the enumerator too if needed, so it may be read before the
                    ' first MoveNext.
                    If enumerator Is Nothing Then enumerator = Nodes.GetEnumerator()
                    Return enumerator.Current
                End Get
            End Property

            ' Get current node key.
            Public Overridable ReadOnly Property Key() As Object Implements IDictionaryEnumerator.Key
                Get
                    Return nodeEntry.Key
                End Get
            End Property

            ' Get current node value.
            Public Overridable ReadOnly Property Value() As Object Implements IDictionaryEnumerator.Value
                Get
                    Return nodeEntry.Value
                End Get
            End Property

            ' Reset enumerator.
            Public Overridable Sub Reset() Implements IEnumerator.Reset
                ' Clearing the field drops the old enumerator; a fresh one is taken from the Nodes
                ' collection on the next MoveNext or Current.
                enumerator = Nothing
            End Sub
        End Class


    End Class


End Namespace
