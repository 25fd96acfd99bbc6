' Wraps txtHTML's text as an HTMLText property for reading and replacing markup.
Namespace CERP.LibControls
Public Class WinWebEditorPreviewHTML

    Public Property HTMLText() As String
        Get
            Return txtHTML.Text
        End Get
        Set(ByVal Value As String)
            txtHTML.Text = Value
            ' Moves the selection start back to the beginning after each new text is set.
            txtHTML.SelectionStart = 0
        End Set
    End Property

End Class
End Namespace
