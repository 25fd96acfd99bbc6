' Stand-in for MailBee.NET's HTML processor (MailBee.Html): a DOM over HtmlAgilityPack.
Imports HtmlAgilityPack

Namespace MailBee.Html
    ''' <summary>
    ''' Keeps the HTML in an HtmlAgilityPack document that each OuterHtml assignment replaces.
    ''' Elements from GetAllElementsByName wrap that document's live nodes, so their edits show in
    ''' Dom.OuterHtml until it is set again.
    ''' </summary>
    Public Class Processor
        Public ReadOnly Property Dom As New Dom
    End Class

    Public Class Dom
        Private m_doc As New HtmlDocument
        Public Property OuterHtml As String
            Get
                Return m_doc.DocumentNode.OuterHtml
            End Get
            Set(value As String)
                m_doc = New HtmlDocument
                m_doc.LoadHtml(If(value, ""))
            End Set
        End Property
        Public Function GetAllElementsByName(name As String) As ElementReadOnlyCollection
            Return New ElementReadOnlyCollection(m_doc.DocumentNode.Descendants(name.ToLower).Select(Function(n) New Element(n)).ToList)
        End Function
    End Class

    Public Class ElementReadOnlyCollection
        Inherits ObjectModel.ReadOnlyCollection(Of Element)
        Public Sub New(list As IList(Of Element))
            MyBase.New(list)
        End Sub
    End Class

    Public Class Attribute
        Public Property Name As String
        Public Property Value As String
    End Class

    Public Class Element
        Private ReadOnly m_node As HtmlNode
        Public Sub New(node As HtmlNode)
            m_node = node
        End Sub
        Public Property InnerHtml As String
            Get
                Return m_node.InnerHtml
            End Get
            Set(value As String)
                m_node.InnerHtml = value
            End Set
        End Property
        ''' <summary>Setting it puts the nodes of the given HTML in the element's place.</summary>
        Public Property OuterHtml As String
            Get
                Return m_node.OuterHtml
            End Get
            Set(value As String)
                Dim tmp As New HtmlDocument
                tmp.LoadHtml(value)
                For Each n In tmp.DocumentNode.ChildNodes.ToList
                    m_node.ParentNode.InsertBefore(n, m_node)
                Next
                m_node.Remove()
            End Set
        End Property
        Public Function GetAttributeByName(name As String) As Attribute
            Dim a = m_node.Attributes(name)
            Return If(a Is Nothing, Nothing, New Attribute With {.Name = a.Name, .Value = a.Value})
        End Function
    End Class
End Namespace
