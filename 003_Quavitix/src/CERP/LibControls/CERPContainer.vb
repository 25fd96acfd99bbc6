' A container control that paints a rectangular border around its client area and, unless
' UseOwnPadding is set, keeps its Padding equal to the border width so child controls sit inside
' the border. The paint handler chooses the border colour each time: from the shared appearance
' settings, or from the custom colour. Setting any border property calls Refresh, and scrolling
' invalidates, so the paint handler runs again and reapplies both border and padding.
Imports System.ComponentModel
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
<Designer("System.Windows.Forms.Design.ParentControlDesigner, System.Design", GetType(System.ComponentModel.Design.IDesigner))>
Partial Public Class CERPContainer
    Inherits UserControl

    ''' <summary>
    ''' When True, the paint handler ignores mBorderColor and takes the colour from CERPAppearance
    ''' instead.
    ''' </summary>
    Protected mUseOfficeColors As Boolean = True
    Protected mBorderColor As Color = SystemColors.Control
    Protected mBorderWidth As Integer = 1
    Protected m_autoappearance As Boolean = True
    Protected m_useownpadding As Boolean = False

    Public Property UseOwnPadding() As Boolean
        Get
            Return m_useownpadding
        End Get
        Set(ByVal value As Boolean)
            m_useownpadding = value
        End Set
    End Property

    Public Property InnerBorderOfficeColor() As Boolean
        Get
            Return mUseOfficeColors
        End Get
        Set(value As Boolean)
            mUseOfficeColors = value
            Refresh()
        End Set
    End Property

    Public Property InnerBorderCustomColor() As Color
        Get
            Return mBorderColor
        End Get
        Set(value As Color)
            mBorderColor = value
            Refresh()
        End Set
    End Property

    Public Property InnerBorderWidth() As Integer
        Get
            Return mBorderWidth
        End Get
        Set(value As Integer)
            mBorderWidth = value
            Refresh()
        End Set
    End Property

    Public Sub New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        ' On Windows versions below major version 6 the control takes over all painting itself.
        If Environment.OSVersion.Version.Major < 6 Then
            Me.SetStyle(ControlStyles.UserPaint, True)
        End If
        InitializeComponent()


    End Sub

    Private Sub CERPContainer_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim mypen As Pen
        If mUseOfficeColors Then
            If CERPAppearance.BaseStyle = LibSystem.CERPAppearance.BaseStyles.M3 Then
                ' The pen is twice the border width because the rectangle edges lie on the client
                ' bounds, so half of each stroke falls outside; width 1 gives a 2-pixel pen and
                ' one visible pixel per side.
                mypen = New Pen(Color.FromArgb(255, 139, 160, 188), mBorderWidth * 2)
            Else
                mypen = New Pen(CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.ActiveCaption), mBorderWidth * 2)
            End If
        Else
            mypen = New Pen(mBorderColor, mBorderWidth * 2)
        End If
        If mBorderWidth > 0 Then
            Dim myrect = New Rectangle(0, 0, ClientSize.Width, ClientSize.Height)
            e.Graphics.DrawRectangle(mypen, myrect)
        End If
        mypen.Dispose()

        If Not m_useownpadding Then
            Dim myp As New Padding
            ' A negative width yields zero padding, and width 3 yields padding 3 on every side.
            myp.All = If(mBorderWidth < 0, 0, mBorderWidth)
            Padding = myp
        End If
    End Sub

    Private Sub CERPContainer_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles Me.Scroll
        Me.Invalidate()
    End Sub

End Class
End Namespace
