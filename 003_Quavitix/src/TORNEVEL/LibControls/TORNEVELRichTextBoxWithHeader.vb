' Joins a header label and a rich text control so a form can treat them as one control. The
' gradient, border, text and cursor settings are kept only on lblHeader, and this class holds no
' copy of them. Mouse clicks from both inner controls are raised again with this control as the
' sender.
Namespace TORNEVEL.LibControls
''' <summary>
''' Wraps a gradient header label and a TORNEVELRichText in one container; the header properties
''' below only pass through to lblHeader.
''' </summary>
Public Class TORNEVELRichTextBoxWithHeader

    ''' <summary>
    ''' Raised from lblHeader's MouseClick, so handlers receive the wrapper as sender and never the
    ''' inner label.
    ''' </summary>
    Public Event HeaderClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event RTFMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    ''' <summary>
    ''' Returns the encapsulate richtextbox
    ''' </summary>
    Public ReadOnly Property RichTextBox() As RichTextBox
        Get
            ' Reaches the box through the wrapped control's Textbox member, so callers change the
            ' embedded box itself.
            Return rtfTextbox.Textbox
        End Get
    End Property

    ''' <summary>
    ''' Returns the Encapsulated TORNEVELRichText Control
    ''' </summary>
    Public ReadOnly Property TORNEVELRichText() As TORNEVELRichText
        Get
            Return rtfTextbox
        End Get
    End Property

    'Header control
    Public Property GradientColorOne() As Color
        Get
            Return lblHeader.GradientColorOne
        End Get
        Set(ByVal value As Color)
            lblHeader.GradientColorOne = value
        End Set
    End Property

    Public Property GradientColorTwo() As Color
        Get
            Return lblHeader.GradientColorTwo
        End Get
        Set(ByVal value As Color)
            lblHeader.GradientColorTwo = value
        End Set
    End Property

    Public Property HeaderBorderStyle() As Border3DStyle
        Get
            Return lblHeader.BorderStyle
        End Get
        Set(ByVal value As Border3DStyle)
            lblHeader.BorderStyle = value
        End Set
    End Property

    Public Property GradientMode() As Drawing2D.LinearGradientMode
        Get
            Return lblHeader.GradientMode
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            lblHeader.GradientMode = value
        End Set
    End Property

    Public Property HeaderText() As String
        Get
            Return lblHeader.Text
        End Get
        Set(ByVal value As String)
            lblHeader.Text = Value
            ' Repaints the whole wrapper, not just the label, after the header text changes.
            Me.Invalidate()
        End Set
    End Property

    Public Property HeaderCursor() As Cursor
        Get
            Return lblHeader.Cursor
        End Get
        Set(ByVal value As Cursor)
            lblHeader.Cursor = value
        End Set
    End Property

    Private Sub lblHeader_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblHeader.MouseClick
        RaiseEvent HeaderClick(Me, e)
    End Sub

    ''' <summary>
    ''' The inner event passes only the mouse arguments and no sender, so this handler takes one
    ''' parameter and supplies Me when it raises the event.
    ''' </summary>
    Private Sub rtfTextbox_RTFMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtfTextbox.RTFMouseClick
        RaiseEvent RTFMouseClick(Me, e)
    End Sub
End Class
End Namespace
