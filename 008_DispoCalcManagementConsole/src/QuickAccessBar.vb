''' <summary>
''' Shows a horizontal strip of small image buttons and reports clicks on them as a ButtonClick
''' event that carries the key given to AddButton. Each AddButton call places one
''' QuickAccessBarButton at the running x position m_left, advances it by 26 pixels and widens the
''' bar to fit. ClearButtons detaches, removes and disposes every button and resets the position, so
''' the bar can be refilled. QuickAccessBarButton paints itself, clearing to a slightly brighter
''' color while the mouse is over it.
''' </summary>
Public Class QuickAccessBar
    Private m_buttons As New List(Of QuickAccessBarButton)()
    ''' <summary>
    ''' X position for the next button: an 8 pixel margin, then 26 per button (22 wide plus a 4
    ''' pixel gap).
    ''' </summary>
    Private m_left As Int32 = 8
    ''' <summary>
    ''' Shows each button's text (AddButton's lbl) as its tooltip, as the Janus quick access bar does. ShowAlways: Mono
    ''' shows a tooltip otherwise only while the bar itself holds the focus.
    ''' </summary>
    Private m_tooltip As ToolTip

    Public Delegate Sub ButtonClickEventHandler(key As String)
    Public Event ButtonClick As ButtonClickEventHandler

    Public Sub New()
        InitializeComponent()
        components = New System.ComponentModel.Container()
        m_tooltip = New ToolTip(components) With {.ShowAlways = True}

        ' Equal minimum and maximum heights lock the bar at 30 pixels, so a 22 pixel button at Top
        ' 5 leaves 3 pixels below it.
        MaximumSize = New Size(10000, 30)
        MinimumSize = New Size(10, 30)
        Height = 30
    End Sub

    Public Sub ClearButtons()
        For Each button As QuickAccessBarButton In m_buttons
            RemoveHandler button.Click, AddressOf ButtonClickInternal
            Controls.Remove(button)
            ' Both AddButton overloads give each button a new bitmap, so disposing it here does
            ' not touch the caller's icon or bitmap.
            button.Image.Dispose()
            button.Dispose()
        Next
        m_buttons.Clear()
        m_left = 8
    End Sub

    Public Sub AddButton(key As String, lbl As String, ico As Icon)
        Dim button As New QuickAccessBarButton()
        button.Tag = key
        button.Top = 5
        button.Left = m_left
        ' The resized Icon is only needed until ToBitmap has produced its own bitmap, so it can be
        ' disposed at once.
        Using resizedIcon As New Icon(ico, 16, 16)
            button.Image = resizedIcon.ToBitmap()
        End Using
        m_tooltip.SetToolTip(button, lbl)
        AddHandler button.Click, AddressOf ButtonClickInternal
        m_buttons.Add(button)
        Controls.Add(button)

        m_left += 26

        ' The width is recomputed from the count. For example, three buttons give 3 * 26 + 8 = 86;
        ' the last button starts at 60 and ends at 82.
        Width = (m_buttons.Count * 26) + 8
    End Sub

    Public Sub AddButton(key As String, lbl As String, img As Bitmap)
        Dim resized As Bitmap = New Bitmap(16, 16)
        Dim button As New QuickAccessBarButton()
        button.BackColor = BackColor
        button.Tag = key
        button.Top = 5
        button.Left = m_left
        Using g As Graphics = Graphics.FromImage(resized)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(img, 0, 0, 16, 16)
        End Using
        button.Image = resized
        m_tooltip.SetToolTip(button, lbl)
        AddHandler button.Click, AddressOf ButtonClickInternal
        m_buttons.Add(button)
        Controls.Add(button)

        m_left += 26

        Width = (m_buttons.Count * 26) + 8
    End Sub

    Private Sub ButtonClickInternal(sender As Object, e As EventArgs)
        ' Tag holds the key string stored by AddButton.
        RaiseEvent ButtonClick(CType(sender, QuickAccessBarButton).Tag.ToString())
    End Sub

End Class

Public Class QuickAccessBarButton
    Inherits Control
    Private m_Hover As Boolean = False
    Property Image As Image

    Public ReadOnly Property HoverColor As Color
        Get
            Return Quavitix.CERP.LibSystem.RGBHSL.ModifyBrightness(BackColor, 1.05)
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.UserPaint, True)
        ' With Opaque and AllPaintingInWmPaint set, the background is not erased first, so OnPaint
        ' must clear the whole surface itself.
        SetStyle(ControlStyles.Opaque, True)
        DoubleBuffered = True
        MinimumSize = New Size(22, 22)
        MaximumSize = New Size(22, 22)
        Size = New Size(22, 22)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Call the OnPaint method of the base class.
        MyBase.OnPaint(e)

        ' Do your own painting, using values set in the base class.
        If m_Hover Then
            e.Graphics.Clear(HoverColor)
        Else
            e.Graphics.Clear(BackColor)
        End If
        ' Drawing the 16x16 image at offset 3 centres it in the 22x22 button.
        e.Graphics.DrawImage(Image, New Point(3, 3))

    End Sub

    ' Show mouse move
    Protected Overrides Sub OnMouseMove(e As Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)
        ' Invalidating only on the first move after entering avoids a repaint on every mouse move.
        If m_Hover = False Then
            m_Hover = True
            Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        If m_Hover Then
            m_Hover = False
            ' Refresh repaints at once, so the hover color goes away as soon as the mouse leaves.
            Refresh()
        End If
    End Sub

    Private Sub InitializeComponent()
        SuspendLayout()
        ResumeLayout(False)
    End Sub
End Class
