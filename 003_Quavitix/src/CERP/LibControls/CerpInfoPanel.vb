' A user control that shows a caption label, a body text label and an optional picture. Caption,
' Description and Image go straight to the child controls. FontSize and ForeColor rebuild both
' labels' fonts and colours through Initialize, which then runs the resize layout again.
' FontCaption, Text, TextCaption and ImageEnabled store their value and then call Refresh twice.
' m_IsPaintBackground is True during the first call and False during the second. InfoPanel_Resize
' keeps the caption above the text and pushes the text below the picture whenever the control is
' resized.
Namespace CERP.LibControls
Public Class CERPInfoPanel
    Inherits System.Windows.Forms.UserControl

#Region "DECLERATIONS"

    ''' <summary>
    ''' This is the point size that Initialize applies to both labels. The caption gets a bold
    ''' Tahoma and the text a regular Tahoma at this size.
    ''' </summary>
    Private m_FontSize As Integer = 8

    Private m_ForeColor As System.Drawing.Color = SystemColors.GrayText
    Private m_font As System.Drawing.Font
    Private m_FontCaption As New System.Drawing.Font("Tahoma", 8, FontStyle.Bold)
    Private m_FontText As New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)
    ''' <summary>
    ''' Text returns this field. It is never copied into lblText; only Description writes the
    ''' visible body label.
    ''' </summary>
    Private mText As String = "Text des Controls"
    Private m_Caption As String = "Überschrift"
    Private m_IsPaintBackground As Boolean = False
    Private m_ImageEnabled As Boolean = True
    Private m_Image As Image

#End Region

#Region "PROPERTIES"

    ''' <summary>
    ''' Gets or Sets the Caption 
    ''' </summary>
    Public Property Caption() As String
        Get
            ' Caption reads the label directly, while TextCaption keeps its own field m_Caption.
            ' Setting one does not update the other.
            Return Me.lblCaption.Text
        End Get
        Set(ByVal value As String)
            Me.lblCaption.Text = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return Me.lblText.Text
        End Get
        Set(ByVal value As String)
            Me.lblText.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the FontSize To Text and Caption
    ''' </summary>
    Public Property FontSize() As Integer
        Get
            Return m_FontSize
        End Get
        Set(ByVal value As Integer)
            ' The field has to be stored before Initialize runs, because Initialize reads
            ' m_FontSize. Each call creates two new Font objects.
            m_FontSize = value
            Initialize()
        End Set
    End Property

    ''' <summary>
    ''' Sets the FontStyle
    ''' </summary>
    Public Property FontCaption() As System.Drawing.Font
        Get
            Return m_FontCaption
        End Get
        Set(ByVal Value As System.Drawing.Font)
            m_FontCaption = Value
            ' Refresh repaints at once, so the first paint runs with the flag True and the second
            ' with it False.
            m_IsPaintBackground = True
            Refresh()
            m_IsPaintBackground = False
            Refresh()
        End Set
    End Property

    Public Overrides Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
            m_IsPaintBackground = True
            Refresh()
            m_IsPaintBackground = False
            Refresh()
        End Set
    End Property

    Public Property ImageEnabled() As Boolean
        Get
            Return m_ImageEnabled
        End Get
        Set(ByVal value As Boolean)
            
            m_ImageEnabled = value
            m_IsPaintBackground = True
        
            ' Hiding the picture also cuts the caption's left padding from 20 to 0, so the caption
            ' text moves into the space the picture took up.
            If m_ImageEnabled = False Then
                picImage.Hide()
                Me.lblCaption.Padding = New Padding(0, 2, 2, 2)
            Else
                picImage.Show()
                Me.lblCaption.Padding = New Padding(20, 3, 3, 3)
            End If

            Refresh()
            
            m_IsPaintBackground = False
            Refresh()
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return m_Image
        End Get
        Set(ByVal value As Image)
            m_Image = value
            ' The image is kept both in m_Image and in picImage, and the getter returns the field.
            picImage.Image = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or Sets the Caption
    ''' </summary>
    Public Property TextCaption() As String
        Get
            Return m_Caption
        End Get
        Set(ByVal value As String)
            m_Caption = value
            m_IsPaintBackground = True
            Refresh()
            m_IsPaintBackground = False
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Sets the ForeColor for the TextLabels
    ''' </summary>
    Public Overrides Property ForeColor() As System.Drawing.Color
        Get
            Return m_ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_ForeColor = value
            ' This overrides ForeColor with its own field and applies it to both labels through
            ' Initialize. The base control's ForeColor is left unchanged.
            Initialize()
        End Set
    End Property


#End Region

#Region " PRIVATE FUNCTIONS AND SUBS "

    'Intialize the Controls
    Private Sub Initialize()
        lblCaption.ForeColor = m_ForeColor
        lblCaption.Font = New Font("Tahoma", m_FontSize, FontStyle.Bold)
        lblText.ForeColor = m_ForeColor
        lblText.Font = New Font("Tahoma", m_FontSize, FontStyle.Regular)
        ' The resize handler ignores its arguments, so Nothing is passed to rerun the layout after
        ' a font change.
        InfoPanel_Resize(Nothing, Nothing)
    End Sub

    Private Sub InfoPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Each label is stretched from its own Left edge to the right edge of the client area.
        lblCaption.Width = Me.ClientSize.Width - lblCaption.Left
        lblCaption.Height = 20
        lblText.Width = Me.ClientSize.Width - Me.lblText.Left
        lblCaption.Top = picImage.Top

        ' Example: with picImage.Top 4 and Height 32, the caption sits at 4 with height 20, so
        ' lblText would start at 25. That is above the picture's bottom plus one, 37, so it moves
        ' to 37. With a client height of 100, its height becomes 63.
        lblText.Top = lblCaption.Top + lblCaption.Height + 1
        If lblText.Top < (picImage.Top + picImage.Height + 1) Then
            lblText.Top = picImage.Top + picImage.Height + 1
        End If
        lblText.Height = Me.ClientSize.Height - Me.lblText.Top
    End Sub

#End Region

End Class
End Namespace
