Namespace CERP.LibControls.RichText
''' <summary>
''' RichTextBox with bulleted and numbered paragraphs; BulletType and BulletStyle describe the
''' numbering that NumberedBullet switches on for the selected paragraphs.
''' </summary>
Public Class RichTextBoxExtended
    Inherits RichTextBox

    Public Enum AdvRichTextBulletType
        Symbol
        Arrow
        [Decimal]
        LowerCase
        UpperCase
        RomanLower
    End Enum

    Public Enum AdvRichTextBulletStyle
        Normal
        Numbered
        Bold
        Wingdings_Regular
    End Enum

    Public Property BulletType As AdvRichTextBulletType = AdvRichTextBulletType.Symbol
    Public Property BulletStyle As AdvRichTextBulletStyle = AdvRichTextBulletStyle.Normal

    Public Sub NumberedBullet(ByVal isOn As Boolean)
        Me.SelectionBullet = isOn
    End Sub
End Class

''' <summary>
''' The rich text box of CERPRichText: font name, size and style of the selection can be set one
''' at a time, keeping the rest of the selection font.
''' </summary>
Public Class RichTextBoxEx
    Inherits RichTextBoxExtended

    Public Property PrintDocument As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' In plain text mode, pasting inserts the text of the clipboard without its formatting.
    ''' </summary>
    Public Property PlainTextMode As Boolean = False

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If PlainTextMode AndAlso (keyData = (Keys.Control Or Keys.V) OrElse keyData = (Keys.Shift Or Keys.Insert)) Then
            If Clipboard.ContainsText Then Me.SelectedText = Clipboard.GetText
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private ReadOnly Property CurrentFont As Font
        Get
            Return If(Me.SelectionFont, Me.Font)
        End Get
    End Property

    Private Sub SetSelectionStyle(ByVal style As FontStyle, ByVal isOn As Boolean)
        Me.SelectionFont = New Font(CurrentFont, If(isOn, CurrentFont.Style Or style, CurrentFont.Style And Not style))
    End Sub

    Public Property SelectionBold As Boolean
        Get
            Return CurrentFont.Bold
        End Get
        Set(value As Boolean)
            SetSelectionStyle(FontStyle.Bold, value)
        End Set
    End Property

    Public Property SelectionItalic As Boolean
        Get
            Return CurrentFont.Italic
        End Get
        Set(value As Boolean)
            SetSelectionStyle(FontStyle.Italic, value)
        End Set
    End Property

    Public Property SelectionUnderline As Boolean
        Get
            Return CurrentFont.Underline
        End Get
        Set(value As Boolean)
            SetSelectionStyle(FontStyle.Underline, value)
        End Set
    End Property

    Public Property SelectionFontName As String
        Get
            Return CurrentFont.Name
        End Get
        Set(value As String)
            Me.SelectionFont = New Font(value, CurrentFont.Size, CurrentFont.Style)
        End Set
    End Property

    Public Property SelectionFontSize As Single
        Get
            Return CurrentFont.Size
        End Get
        Set(value As Single)
            If value > 0 Then Me.SelectionFont = New Font(CurrentFont.FontFamily, value, CurrentFont.Style)
        End Set
    End Property
End Class
End Namespace
