' Holds picker entries: a container whose single list stores them, and an entry type carrying an
' integer ID, a type string and a sorted name-to-value property map.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls

Namespace CERP.LibControls
Public Class ObjectPickerObjects
    Private m_objectpickerobjects As New List(Of ObjectPickerObject)

	''' <summary>
	''' Returns the same list each time with no setter, so callers add and remove entries on it
	''' directly.
	''' </summary>
	Public ReadOnly Property Items As List(Of ObjectPickerObject)
		Get
			Return m_objectpickerobjects
		End Get


	End Property

End Class

<ClassVersion("ObjectPickerData-Klasse", 1, 5, 0, "", "", "")>
Public Class ObjectPickerObject

	Private mID As Integer
	Private mRefObjectType As String
    ''' <summary>
    ''' Keys stay sorted; adding an existing key through Add throws.
    ''' </summary>
    Private mProperties As New SortedList(Of String, Object)

    Public Property Properties() As SortedList(Of String, Object)
        Get
            Return mProperties
        End Get
        Set(ByVal value As SortedList(Of String, Object))
            mProperties = value
        End Set
    End Property

    Public Property ObjectID() As Integer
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
		Set(value As String)
			mRefObjectType = value
		End Set
	End Property

End Class

End Namespace
