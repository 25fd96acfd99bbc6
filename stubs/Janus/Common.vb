' Stand-in for the Janus WinForms controls: Janus.Windows.Common (super tips, style manager, layouts).
Imports System.ComponentModel

Namespace Janus.Windows.Common

    Public Interface IImageListProvider
        ReadOnly Property ImageList As ImageList
    End Interface

    ''' <summary>Stand-in: shows the super tip of a control as a plain tool tip.</summary>
    Public Class JanusSuperTip
        Inherits Component
        Private m_tip As New ToolTip
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Property AutoPopDelay As Integer
        Public Property InitialDelay As Integer
        Public Property ImageList As ImageList
        Public Property ToolTipStyle As ToolTipStyle
        Public Property VisualStyle As Object
        Public Property Office2007ColorScheme As Object
        ''' <summary>
        ''' Only HeaderText and Text reach the plain tool tip, joined by a line break; the footer
        ''' text and the images of the settings are dropped, though the Janus super tip shows them.
        ''' </summary>
        Public Sub SetSuperTip(ctl As Control, settings As SuperTipSettings)
            m_tip.SetToolTip(ctl, If(settings Is Nothing, Nothing, settings.HeaderText & If(String.IsNullOrEmpty(settings.HeaderText), "", vbCrLf) & settings.Text))
        End Sub
        Private m_shownOn As IWin32Window
        Public Property Active As Boolean
            Get
                Return m_shownOn IsNot Nothing
            End Get
            Set(value As Boolean)
                If Not value Then HideActiveToolTip()
            End Set
        End Property
        ''' <summary>Shows the tip at the mouse over the active form.</summary>
        Public Sub Show(settings As SuperTipSettings)
            Dim f = Form.ActiveForm
            If f Is Nothing OrElse settings Is Nothing Then Return
            HideActiveToolTip()
            m_shownOn = f
            Dim p = f.PointToClient(Cursor.Position)
            m_tip.Show(If(String.IsNullOrEmpty(settings.HeaderText), "", settings.HeaderText & vbCrLf) & settings.Text, f, p.X + 16, p.Y + 16)
        End Sub
        Public Sub HideActiveToolTip()
            If m_shownOn IsNot Nothing Then m_tip.Hide(m_shownOn)
            m_shownOn = Nothing
        End Sub
        Public Function GetSuperTip(ctl As Control) As SuperTipSettings
            Return New SuperTipSettings With {.Text = m_tip.GetToolTip(ctl)}
        End Function
    End Class

    Public Class SuperTipSettings
        Public Property HeaderText As String = ""
        Public Property Text As String = ""
        Public Property FooterText As String = ""
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property FooterImage As Image
        Public Property HeaderImage As Image
    End Class

    Public Class VisualStyleManager
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.Common.Layouts

    ''' <summary>Stand-in: a layout saved as a string (the grid's layout XML).</summary>
    Public Class JanusLayoutReference
        Public Property Key As String
        Public Property Layout As String
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key
        End Sub
    End Class

End Namespace
