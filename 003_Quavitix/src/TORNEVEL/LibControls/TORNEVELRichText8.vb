Namespace TORNEVEL.LibControls
''' <summary>
''' User control that create a richtext box with default font to Tahoma, font size 8. The Default font and font size can be changed in the same way as a usual richtextbox.
''' </summary>
Public Class TORNEVELRichText8
    Inherits TORNEVELRichText

    ''' <summary>
    ''' User control that create a richtext box with default font to Tahoma, font size 8. The Default font and font size can be changed in the same way as a usual richtextbox.
    ''' </summary>
    Public Sub New()
        ' Base construction creates the inner RichTextBox, which must exist before the fonts below
        ' are set.
        MyBase.New()
        'change font to Tahoma default a 8
        RichTextBox.Font = New Font("Tahoma", 8, FontStyle.Regular, GraphicsUnit.Point)
        ' SelectionFont sets what newly typed text uses.
        RichTextBox.SelectionFont = New Font("Tahoma", 8, FontStyle.Regular, GraphicsUnit.Point)
    End Sub

End Class
End Namespace
