' Holds picker data in two shapes: a container whose Items returns one live list of
' ObjectPickerObject entries, and a record pairing an integer ID and a type string with a property
' bag kept sorted by name.
Imports Quavitix.CERP.LibSystem
Namespace CERP.LibControls

    Public Class ObjectPickerObjectsGeneric

        Private m_objectpickerobjects As New List(Of ObjectPickerObject)

        Public ReadOnly Property Items() As List(Of ObjectPickerObject)
            Get
                ' Returns the list created with the instance, so callers add and remove entries
                ' directly even though the property is read-only.
                Return m_objectpickerobjects
            End Get
        End Property
    End Class

    <ClassVersion("ObjectPickerData-Klasse", 1, 5, 0)>
    Public Class ObjectPickerObjectGeneric
        Private mID As Integer
        Private mRefObjectType As String
        ''' <summary>
        ''' Adding an existing key with Add throws, while assigning through the indexer overwrites.
        ''' </summary>
        Private mProperties As New SortedList(Of String, Object)


        Public Property Properties As SortedList(Of String, Object)
            Get
                Return mProperties
            End Get
            Set(value As SortedList(Of String, Object))
                ' Replaces the whole bag rather than merging into it.
                mProperties = value
            End Set
        End Property

        Public Property ObjectID As Integer
            Get
                Return mID
            End Get
            Set(ByVal value As Integer)
                mID = value
            End Set
        End Property

        Public Property Objecttype As String
            Get
                Return mRefObjectType
            End Get
            Set(ByVal value As String)
                mRefObjectType = value
            End Set
        End Property

    End Class

End Namespace
