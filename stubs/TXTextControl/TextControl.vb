' Stand-in for TX Text Control (TXTextControl.TextControl): a RichTextBox that loads and shows the RTF
' document the project hands it.
Namespace TXTextControl
    Public Enum EditMode
        Edit = 0
        [ReadOnly] = 1
        ReadAndSelect = 2
    End Enum
    Public Enum StreamType
        RichTextFormat = 1
        PlainText = 4
    End Enum
    Public Enum ZoomOption
        PageWidth = 0
        WholePage = 1
    End Enum

    Public Class DisplayColorSettings
        Public Property DesktopColor As Color
    End Class

    Public Class TextControl
        Inherits RichTextBox

        Public ReadOnly Property DisplayColors As New DisplayColorSettings
        Public Property UserNames As String()

        Public Property EditMode As EditMode
            Get
                Return If(MyBase.ReadOnly, EditMode.ReadOnly, EditMode.Edit)
            End Get
            Set(value As EditMode)
                MyBase.ReadOnly = (value <> EditMode.Edit)
            End Set
        End Property

        Public Shadows Property ScrollBars As ScrollBars
            Get
                Return CType(CInt(MyBase.ScrollBars) And 3, ScrollBars)
            End Get
            Set(value As ScrollBars)
                MyBase.ScrollBars = CType(value, RichTextBoxScrollBars)
            End Set
        End Property

        ''' <summary>Zoom in percent (100 = actual size).</summary>
        Public Shadows Property ZoomFactor As Integer
            Get
                Return CInt(MyBase.ZoomFactor * 100)
            End Get
            Set(value As Integer)
                If value > 0 Then MyBase.ZoomFactor = value / 100.0F
            End Set
        End Property

        Public Sub ResetContents()
            Clear()
        End Sub

        Public Shadows Sub Load(path As String, streamType As StreamType)
            LoadFile(path, If(streamType = StreamType.RichTextFormat, RichTextBoxStreamType.RichText, RichTextBoxStreamType.PlainText))
        End Sub

        ''' <summary>
        ''' Does nothing here, so the zoom stays unchanged, whereas TX Text Control fits the page
        ''' width or whole page to the view.
        ''' </summary>
        Public Sub Zoom(option_ As ZoomOption)
        End Sub
    End Class
End Namespace
