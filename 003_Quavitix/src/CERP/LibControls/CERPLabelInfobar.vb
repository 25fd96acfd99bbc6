' Exposes an infobar's text and image through two pass-through properties: Text reads and writes
' the Text of the Label member, and Image does the same with the Image of the Picture member,
' keeping no copy of its own.
Namespace CERP.LibControls
    Public Class CERPLabelInfobar

        ''' <summary>
        ''' These attributes keep Text visible, serialized and bindable in the designer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always)> _
        <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
        <System.ComponentModel.Bindable(True)> _
        Public Overrides Property Text() As String
            Get
                Return Label.Text
            End Get
            Set(ByVal Value As String)
                Label.Text = Value
            End Set
        End Property

        Public Property Image() As Image
            Get
                Return Picture.Image
            End Get
            Set(ByVal Value As Image)
                Picture.Image = Value
            End Set
        End Property

    End Class
End Namespace
