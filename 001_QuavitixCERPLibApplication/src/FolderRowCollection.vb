Public Class FolderRowCollection
    Protected m_rows As List(Of FolderRow)

    Public Sub New()
        m_rows = New List(Of FolderRow)()
    End Sub 'New

    ''' <summary>
    ''' Assign valued TO field(s).
    ''' </summary>
    Public Class FolderRow
        Public Sub New(ByVal id As Integer, ByVal objType As String)
            ObjectID = id
            ObjectType = objType
        End Sub 'New 

#Region "Public Properties"
        Public Property ObjectID() As Integer
        Public Property ObjectType() As String

#End Region ' Public Properties

    End Class 'FolderRow

    Public ReadOnly Property FolderRows() As List(Of FolderRow)
        Get
            ' Returns the same list instance, so callers' changes land here directly and bypass
            ' AddRow.
            Return m_rows
        End Get
    End Property 'FolderRows

    ''' <summary>
    ''' Assign valued TO field(s).
    ''' </summary>
    Public Sub AddRow(ByVal id As Integer, ByVal objecttype As String)
        Dim dtrow As New FolderRow(id, objecttype)
        ' No duplicate check; rows keep insertion order, and a repeated ID is stored as a second
        ' entry.
        m_rows.Add(dtrow)
    End Sub 'AddRow

End Class 'FolderRowCollection
