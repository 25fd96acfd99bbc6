' Stand-in for the MSHTML COM interop assembly (Microsoft.mshtml): the interfaces of the document object
' model that TORNEVELWebEditor uses. There is no COM and no MSHTML here, so nothing implements them.
Namespace mshtml
    Public Structure tagPOINT
        Public x As Integer
        Public y As Integer
    End Structure

    ''' <summary>
    ''' Unlike the interop assembly's interfaces, these carry no ComImport or Guid attributes and
    ''' declare only some members, so no real MSHTML COM object casts to them.
    ''' </summary>
    Public Interface IHTMLElement
        Property innerHTML As String
        ReadOnly Property tagName As String
        Sub setAttribute(strAttributeName As String, AttributeValue As Object, lFlags As Integer)
        Function getAttribute(strAttributeName As String, lFlags As Integer) As Object
    End Interface

    Public Interface IHTMLStyleSheet
        Property cssText As String
    End Interface

    Public Interface IHTMLTxtRange
        Property text As String
        Sub pasteHTML(html As String)
    End Interface

    Public Interface IHTMLSelectionObject
        Function createRange() As Object
    End Interface

    Public Interface IHTMLCaret
        Sub GetLocation(ByRef pPoint As tagPOINT, fTranslate As Integer)
    End Interface

    Public Interface IDisplayServices
        Sub GetCaret(ByRef ppCaret As IHTMLCaret)
    End Interface

    Public Interface IHTMLDocument2
        Property designMode As String
        ReadOnly Property body As IHTMLElement
        ReadOnly Property selection As IHTMLSelectionObject
        Sub write(ParamArray psarray As Object())
        Function createStyleSheet(bstrHref As String, lIndex As Integer) As IHTMLStyleSheet
        Function execCommand(cmdID As String, showUI As Boolean, value As Object) As Boolean
        Function queryCommandState(cmdID As String) As Boolean
        Function elementFromPoint(x As Integer, y As Integer) As IHTMLElement
    End Interface
End Namespace
