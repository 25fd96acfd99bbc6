''' <summary>
''' Holds one setting as a plain data object: the key and value name that address it, its value
''' type, the current value, the value read from XML, whether it is a per-user setting, and where
''' the current value came from. The constructors and property setters only store what they are
''' given. LoadXMLSettings and GetSetting in CERPApplicationSettings fill these objects and decide
''' Value and SettingsSource.
''' </summary>
Public Class CERPApplicationSetting

    Public Enum ValueTypes
        UNKNOWN = 0
        SZ = 1
        DWORD = 2
    End Enum
    Public Enum SettingsSources
        Unknown = 0
        Registry = 1
        XMLAppSettings = 2
        DatabaseTable = 3
    End Enum

    Private m_key As String
    Private m_valuename As String
    Private m_valuetype As ValueTypes
    Private m_value As Object
    ''' <summary>
    ''' Keeps the value from the XML file even when GetSetting replaces Value with a registry value,
    ''' so both stay readable on the returned setting.
    ''' </summary>
    Private m_xmlvalue As Object
    Private m_isusersetting As Boolean
    Private m_source As SettingsSources

    Public Sub New()
    End Sub
    ''' <summary>
    ''' A setting built with only key and valuename has type UNKNOWN, no values and source Unknown,
    ''' and it is not a user setting.
    ''' </summary>
    Public Sub New(key As String, valuename As String, Optional valuetype As ValueTypes = ValueTypes.UNKNOWN, Optional value As Object = Nothing, Optional xmlvalue As Object = Nothing, Optional source As SettingsSources = SettingsSources.Unknown, Optional isusersetting As Boolean = False)
        m_key = key
        m_valuename = valuename
        m_valuetype = valuetype
        m_value = value
        m_xmlvalue = xmlvalue
        m_isusersetting = isusersetting
        m_source = source
    End Sub
    Public Property Key As String
        Get
            Return m_key
        End Get
        Set(value As String)
            m_key = value
        End Set
    End Property
    Public Property Valuename As String
        Get
            Return m_valuename
        End Get
        Set(value As String)
            m_valuename = value
        End Set
    End Property
    Public Property Value As Object
        Get
            Return m_value
        End Get
        Set(value As Object)
            m_value = value
        End Set
    End Property
    Public Property XMLValue As Object
        Get
            Return m_xmlvalue
        End Get
        Set(value As Object)
            m_xmlvalue = value
        End Set
    End Property
    Public Property ValueType As ValueTypes
        Get
            Return m_valuetype
        End Get
        Set(value As ValueTypes)
            m_valuetype = value
        End Set
    End Property
    Public Property IsUserSetting As Boolean
        Get
            Return m_isusersetting
        End Get
        Set(value As Boolean)
            m_isusersetting = value
        End Set
    End Property
    Public Property SettingsSource As SettingsSources
        Get
            Return m_source
        End Get
        Set(value As SettingsSources)
            m_source = value
        End Set
    End Property
End Class
