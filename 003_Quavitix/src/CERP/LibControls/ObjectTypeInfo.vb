' Describes one kind of object through display texts, a key, an icon, an owning folder and
' capability flags. Each value is a plain property over a private field, with no validation,
' derived values or change notification, so whatever a caller assigns is returned unchanged.
Namespace CERP.LibControls

    Public Class ObjectTypeInfo


        ''' <summary>
        ''' Stays Nothing until assigned, because it has no initialiser.
        ''' </summary>
        Private m_icon As Icon
        ''' <summary>
        ''' The string fields start as empty strings, so reading them before they are set yields an
        ''' empty string rather than Nothing, but the setters still accept Nothing.
        ''' </summary>
        Private m_typename As String = ""
        Private m_itemname As String = ""
        Private m_newitemtext As String = ""
        Private m_description As String = ""
        Private m_key As String = ""
        ''' <summary>
        ''' Nothing until assigned, so anything reading Folder must allow for no folder.
        ''' </summary>
        Private m_folder As FolderBase = Nothing
        ''' <summary>
        ''' These flags all start True, so new objects are visible and attachments, notes and
        ''' actions are allowed unless a caller turns them off.
        ''' </summary>
        Private m_newobjectalwaysvisible As Boolean = True
        Private m_canhandleattachments As Boolean = True
        Private m_canhandlenotes As Boolean = True
        Private m_canhandleactions As Boolean = True

        ''' <summary>
        ''' Reads and writes the single field m_newobjectalwaysvisible, so the plural property name
        ''' and singular field name refer to the same value.
        ''' </summary>
        Public Property NewObjectsAlwaysVisible() As Boolean
            Get
                Return m_newobjectalwaysvisible
            End Get
            Set(ByVal Value As Boolean)
                m_newobjectalwaysvisible = Value
            End Set
        End Property

        Public Property Folder() As FolderBase
            Get
                Return m_folder
            End Get
            Set(ByVal Value As FolderBase)
                m_folder = Value
            End Set
        End Property

        Public Property Icon() As Icon
            Get
                Return m_icon
            End Get
            Set(ByVal Value As Icon)
                m_icon = Value
            End Set
        End Property

        Public Property TypeName() As String
            Get
                Return m_typename
            End Get
            Set(ByVal Value As String)
                m_typename = Value
            End Set
        End Property

        Public Property ItemName() As String
            Get
                Return m_itemname
            End Get
            Set(ByVal Value As String)
                m_itemname = Value
            End Set
        End Property

        Public Property NewItemText() As String
            Get
                Return m_newitemtext
            End Get
            Set(ByVal Value As String)
                m_newitemtext = Value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return m_description
            End Get
            Set(ByVal Value As String)
                m_description = Value
            End Set
        End Property

        ''' <summary>
        ''' The key is stored as given, with no trimming or uniqueness check against other
        ''' instances.
        ''' </summary>
        Public Property Key() As String
            Get
                Return m_key
            End Get
            Set(ByVal Value As String)
                m_key = Value
            End Set
        End Property


        ''' <summary>
        ''' Each capability flag is independent; setting one to False leaves the other flags and
        ''' every other setting unchanged.
        ''' </summary>
        Public Property CanHandleAttachments() As Boolean
            Get
                Return m_canhandleattachments
            End Get
            Set(ByVal value As Boolean)
                m_canhandleattachments = value
            End Set

        End Property

        Public Property CanHandleNotes() As Boolean
            Get
                Return m_canhandlenotes
            End Get
            Set(ByVal value As Boolean)
                m_canhandlenotes = value
            End Set

        End Property

        Public Property CanHandleActions() As Boolean
            Get
                Return m_canhandleactions
            End Get
            Set(ByVal value As Boolean)
                m_canhandleactions = value
            End Set

        End Property
    End Class
End Namespace
