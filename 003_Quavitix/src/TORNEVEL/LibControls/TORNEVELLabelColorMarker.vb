' A user control that pairs a coloured bar with a text label. Its properties pass straight through
' to child controls: the bar's colour and gradient flag are kept on the bar panel, the bar width
' on the first table column, and the text on the label.
Namespace TORNEVEL.LibControls
Public Class TORNEVELLabelColorMarker
    Inherits System.Windows.Forms.UserControl


    public sub new()
        MyBase.New
        initializecomponent()
    end sub

#Region "Members"
    Protected m_isbargradient As Boolean = False
#End Region

#Region "Properties"

    Public Property BarColor() As System.Drawing.Color
        Get
            Return PanelBar.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            PanelBar.BackColor = Value
        End Set
    End Property
    Public Property BarWidth() As Int32
        Get
            ' The column width is a Single, so reading it converts it to Int32 and rounds any
            ' fractional width.
            Return Me.TableLayout.ColumnStyles(0).Width
        End Get
        Set(ByVal Value As Int32)
            Me.TableLayout.ColumnStyles(0).Width = Value
        End Set
    End Property

    Public Property BarIsGradient() As Boolean
        Get
            Return PanelBar.BackgroundGradient
        End Get
        Set(ByVal Value As Boolean)
            PanelBar.BackgroundGradient = Value
        End Set
    End Property

    Public Property LabelText() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal Value As String)
            Label1.Text = Value
        End Set
    End Property



#End Region

End Class
End Namespace
