''' <summary>
''' Hilfsfunktionen für XML-Dokumente
''' </summary>
Public Class XmlHelper

    ''' <summary>
    ''' Text des Knotens; "" wenn der Knoten fehlt (SelectSingleNode gab Nothing).
    ''' </summary>
    Public Shared Function GetXmlNodeText(node As Xml.XmlNode) As String
        If node Is Nothing Then Return ""
        Return node.InnerText
    End Function

End Class
