' Stand-in for the TokenProject TokenBox control (a box of clickable tokens): a FlowLayoutPanel showing one
' label per token, raising TokenClicked on click and double click.
Namespace TokenProject
    Public Class TokenEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property DoubleClicked As Boolean
        Public ReadOnly Property TokenItem As Object
        Public Sub New(button As MouseButtons, doubleClicked As Boolean, tokenItem As Object)
            Me.Button = button
            Me.DoubleClicked = doubleClicked
            Me.TokenItem = tokenItem
        End Sub
    End Class

    Public Class Token
        Inherits Label
        Public Property TokenItem As Object
        Public Property TokenColor As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property
        Public Property TokenColorHovered As Color
        Public Property BorderColor As Color
        Public Property BorderColorHovered As Color
    End Class

    Public Class TokenBox
        Inherits FlowLayoutPanel
        Public Event TokenClicked(sender As Object, e As TokenEventArgs)

        Public Property AutoCompleteList As New List(Of String)
        Public Property BorderColor As Color
        Public Property CanAddTokenByText As Boolean
        Public Property CanDeleteTokensWithBackspace As Boolean
        Public Property CanWriteInTokenBox As Boolean
        Public Property DefaultTokenBackgroundColor As Color
        Public Property DefaultTokenBackgroundColorHovered As Color
        Public Property DefaultTokenBorderColor As Color
        Public Property DefaultTokenBorderColorHovered As Color
        Public Property DefaultTokenFont As Font
        Public Property DefaultTokenFontHovered As Font
        Public Property DefaultTokenForeColor As Color
        Public Property DefaultTokenForeColorHovered As Color
        Public Property ShowAutoComplete As Boolean
        Public Property ShowDeleteCross As Boolean
        Public Property ShowFileIconInTokens As Boolean

        Public ReadOnly Property Tokens As IEnumerable(Of Token)
            Get
                Return Controls.OfType(Of Token)().ToList()
            End Get
        End Property

        Public Function AddToken(text As String, tokenItem As Object) As Token
            Dim t As New Token With {.Text = text, .TokenItem = tokenItem, .AutoSize = True, .Cursor = Cursors.Hand,
                .BackColor = DefaultTokenBackgroundColor, .ForeColor = DefaultTokenForeColor, .Font = If(DefaultTokenFont, Font)}
            AddHandler t.MouseClick, Sub(s, e) RaiseEvent TokenClicked(Me, New TokenEventArgs(e.Button, False, t.TokenItem))
            AddHandler t.MouseDoubleClick, Sub(s, e) RaiseEvent TokenClicked(Me, New TokenEventArgs(e.Button, True, t.TokenItem))
            Controls.Add(t)
            Return t
        End Function

        Public Sub RemoveAllTokens()
            For Each t In Tokens
                Controls.Remove(t)
                t.Dispose()
            Next
        End Sub
    End Class
End Namespace
