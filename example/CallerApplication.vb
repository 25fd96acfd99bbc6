''' <summary>
''' The running application as the libraries reach it through CERPApplication.Instance: its content database,
''' its user, its value lists and the ACPL environment. The members that this caller has no use for (windows,
''' business objects, mail templates, services, telephony) return Nothing, as the console's do.
''' </summary>
Public Class CallerApplication
    Implements ICERPApplication

    ''' <summary>
    ''' The one database behind ContentDatabase, MasterDatabase and ApplicationMandantName; it is
    ''' stored as handed in and never replaced.
    ''' </summary>
    Private ReadOnly m_db As CERPSqlDatabase

    ''' <summary>
    ''' Neither argument is checked; Program builds the user from the cerp_admin.cerpuser row whose
    ''' usersystemname equals the connection's login, so ID and name match the database user.
    ''' </summary>
    Public Sub New(db As CERPSqlDatabase, user As UserInfo)
        m_db = db
        Me.UserInfo = user
    End Sub

    Public ReadOnly Property ContentDatabase As CERPSqlDatabase Implements ICERPApplication.ContentDatabase
        Get
            ' Each call returns the database object handed to the constructor, so callers share
            ' its connection and its PreloadedSettings, which Program fills after this object is
            ' created.
            Return m_db
        End Get
    End Property
    ''' <summary>
    ''' Returns the same object as ContentDatabase, so code that asks for the master database reads
    ''' and writes the content database.
    ''' </summary>
    Public ReadOnly Property MasterDatabase As CERPSqlDatabase Implements ICERPApplication.MasterDatabase
        Get
            Return m_db
        End Get
    End Property
    ''' <summary>
    ''' A read-only auto-property that only the constructor assigns.
    ''' </summary>
    Public ReadOnly Property UserInfo As UserInfo Implements ICERPApplication.UserInfo
    ' the value lists that the caller hands in, by their key (e.g. "activitiescategories")
    Public ReadOnly Property ValueLists As New SortedList(Of String, CERPSqlDataObject) Implements ICERPApplication.ValueLists
    ''' <summary>
    ''' A key that is not in ValueLists gives Nothing instead of the KeyNotFoundException that the
    ''' SortedList indexer throws; Program fills the keys "user" and "activitiescategories" after
    ''' construction, which works because ValueLists hands out the list itself.
    ''' </summary>
    Public ReadOnly Property ValueList(key As String) As CERPSqlDataObject Implements ICERPApplication.ValueList
        Get
            Return If(ValueLists.ContainsKey(key), ValueLists(key), Nothing)
        End Get
    End Property
    ''' <summary>
    ''' Fixed names, not read from the assembly, unlike ApplicationVersion just below.
    ''' </summary>
    Public ReadOnly Property ApplicationName As String = "Library Caller" Implements ICERPApplication.ApplicationName
    Public ReadOnly Property ApplicationShortName As String = "LibraryCaller" Implements ICERPApplication.ApplicationShortName
    ''' <summary>
    ''' The version of the assembly that contains this class, read once when the instance is built.
    ''' </summary>
    Public ReadOnly Property ApplicationVersion As Version = GetType(CallerApplication).Assembly.GetName.Version Implements ICERPApplication.ApplicationVersion
    Public ReadOnly Property ApplicationMandantName As String Implements ICERPApplication.ApplicationMandantName
        Get
            ' Read on each call, so the name follows the database object's current DatabaseName.
            Return m_db.DatabaseName
        End Get
    End Property
    ''' <summary>
    ''' This auto-property and the four below it have no initializer and the constructor does not
    ''' assign them, so they are always Nothing.
    ''' </summary>
    Public ReadOnly Property ApplicationCompanyName As String Implements ICERPApplication.ApplicationCompanyName
    Public ReadOnly Property ApplicationEdition As String Implements ICERPApplication.ApplicationEdition
    Public ReadOnly Property ApplicationEditionName As String Implements ICERPApplication.ApplicationEditionName
    Public ReadOnly Property Icon As Icon Implements ICERPApplication.Icon
    Public ReadOnly Property Customization As ApplicationCustomization Implements ICERPApplication.Customization
    ''' <summary>
    ''' Starts empty and nothing in this class adds to it; callers can still add services, because
    ''' the getter hands out the list itself.
    ''' </summary>
    Public ReadOnly Property AppServices As New List(Of ServiceGeneric) Implements ICERPApplication.AppServices
    Default Public ReadOnly Property AppService(servicecode As String) As ServiceGeneric Implements ICERPApplication.AppService
        Get
            ' With the list empty, any code gives Nothing; if several services share a code, the
            ' first one added wins.
            Return AppServices.FirstOrDefault(Function(s) s.ServiceCode = servicecode)
        End Get
    End Property
    ''' <summary>
    ''' Read once from the system colours when the instance is built.
    ''' </summary>
    Public ReadOnly Property RibbonBackstageAccentColor As Color = SystemColors.Highlight Implements ICERPApplication.RibbonBackstageAccentColor
    Public ReadOnly Property RegistryBaseKeyUser As String = CERPRegistry.BaseKey_User Implements ICERPApplication.RegistryBaseKeyUser
    ''' <summary>
    ''' MainWindow, MainStatusHost and CurrencyFormatter are never assigned, so they are Nothing;
    ''' there is no window or status bar here, unlike the console, whose WinMain implements
    ''' IMainStatusHost.
    ''' </summary>
    Public ReadOnly Property MainWindow As Form Implements ICERPApplication.MainWindow
    Public ReadOnly Property MainStatusHost As IMainStatusHost Implements ICERPApplication.MainStatusHost
    Public ReadOnly Property CurrencyFormatter As CERPCurrencyFormatter Implements ICERPApplication.CurrencyFormatter
    ''' <summary>
    ''' Fresh, empty collections for each instance; nothing here fills them.
    ''' </summary>
    Public ReadOnly Property ExternalDatabases As New CERPSqlExternalDatabaseConnections Implements ICERPApplication.ExternalDatabases
    Public ReadOnly Property DynamicFolderIDs As New SortedList(Of Integer, String) Implements ICERPApplication.DynamicFolderIDs

    Public Function FontDefault9() As Font Implements ICERPApplication.FontDefault9
        ' Each call builds a new Font, so callers that keep or dispose it do not affect one
        ' another.
        Return New Font("Segoe UI", 9)
    End Function
    Public Function GetACPLEnvironment(Optional showIDE As Boolean = False, Optional suppressStartPage As Boolean = False) As ACPL.Environment Implements ICERPApplication.GetACPLEnvironment
        ' showIDE is ignored; each call gives a new environment, so objects added to one, such as
        ' the "menge" value in Program, are not in the next.
        Return New ACPL.Environment With {.SuppressStartPage = suppressStartPage}
    End Function
    ''' <summary>
    ''' No user table is read here: both overloads give Nothing for any id or name.
    ''' </summary>
    Public Function GetUserData(id As Integer) As DataRow Implements ICERPApplication.GetUserData
        Return Nothing
    End Function
    Public Function GetUserData(usersystemname As String) As DataRow Implements ICERPApplication.GetUserData
        Return Nothing
    End Function
    ''' <summary>
    ''' There are no object windows or business objects here, so this method and the three below it
    ''' give Nothing for any type and id.
    ''' </summary>
    Public Function OpenObjectWindow(obj As ObjectGenericBase) As WinObjectGenericBaseEx Implements ICERPApplication.OpenObjectWindow
        Return Nothing
    End Function
    Public Function OpenObjectWindow(typ As String, id As Integer, Optional activetab As String = "") As WinObjectGenericBaseEx Implements ICERPApplication.OpenObjectWindow
        Return Nothing
    End Function
    Public Function OpenObject(typ As String, id As Integer) As ObjectGenericBase Implements ICERPApplication.OpenObject
        Return Nothing
    End Function
    Public Function OpenRefObject(typ As String, id As Integer) As ObjectGenericBase Implements ICERPApplication.OpenRefObject
        Return Nothing
    End Function
    Public Function GetObjectContactData(objecttype As String, objectid As Integer) As ObjectContactData Implements ICERPApplication.GetObjectContactData
        Return Nothing
    End Function
    Public Function GetObjectTypeName(objecttype As String) As String Implements ICERPApplication.GetObjectTypeName
        ' The type code itself stands as its readable name, e.g. "order" stays "order".
        Return objecttype
    End Function
    Public Function GetObjectSmallImage(objecttype As String, Optional objectbasetype As String = "") As Image Implements ICERPApplication.GetObjectSmallImage
        Return Nothing
    End Function
    ''' <summary>
    ''' A single template is Nothing, while the list form below gives an empty list, so callers can
    ''' loop over it without a null check.
    ''' </summary>
    Public Function GetEMailTemplate(templateid As Integer, Optional language As String = "") As EMailTemplate Implements ICERPApplication.GetEMailTemplate
        Return Nothing
    End Function
    Public Function GetEMailTemplate(templatekey As String, Optional language As String = "") As EMailTemplate Implements ICERPApplication.GetEMailTemplate
        Return Nothing
    End Function
    Public Function GetEMailTemplates(templatekey As String, Optional language As String = "") As List(Of EMailTemplate) Implements ICERPApplication.GetEMailTemplates
        Return New List(Of EMailTemplate)
    End Function
    Public Function GetObjectAccessList(objecttype As String) As DataTable Implements ICERPApplication.GetObjectAccessList
        ' An empty table with no columns and no rows.
        Return New DataTable
    End Function
    Public Function GetACPLObject(owner As Form, objecttype As String, ByRef obj As Object, scopename As String) As Boolean Implements ICERPApplication.GetACPLObject
        ' Always False; obj is left as the caller passed it.
        Return False
    End Function
    Public Function GetFileStorageCacheManager() As FileStorageCacheManager Implements ICERPApplication.GetFileStorageCacheManager
        Return Nothing
    End Function
    ''' <summary>
    ''' Registering and unregistering keep nothing, so SendApplicationMessage below has no handler
    ''' to reach.
    ''' </summary>
    Public Sub RegisterApplicationMessage(obj As IApplicationMessageHandlingObject, msg As ApplicationMessage.MessageTypes, Optional param1 As Object = Nothing, Optional param2 As Object = Nothing, Optional param3 As Object = Nothing, Optional param4 As Object = Nothing, Optional param5 As Object = Nothing) Implements ICERPApplication.RegisterApplicationMessage
    End Sub
    Public Sub UnregisterApplicationMessage(obj As IApplicationMessageHandlingObject, msg As ApplicationMessage.MessageTypes, Optional param1 As Object = Nothing, Optional param2 As Object = Nothing, Optional param3 As Object = Nothing, Optional param4 As Object = Nothing, Optional param5 As Object = Nothing) Implements ICERPApplication.UnregisterApplicationMessage
    End Sub
    Public Sub SendApplicationMessage(msg As ApplicationMessage.MessageTypes, Optional param1 As Object = Nothing, Optional param2 As Object = Nothing, Optional param3 As Object = Nothing, Optional param4 As Object = Nothing, Optional param5 As Object = Nothing) Implements ICERPApplication.SendApplicationMessage
    End Sub
    Public Sub SetRibbonTabStyle(ribbon As Janus.Windows.Ribbon.Ribbon) Implements ICERPApplication.SetRibbonTabStyle
    End Sub
    ''' <summary>
    ''' An empty list, as if the user chose nothing, for any mode; the optional cancreatenew is
    ''' ignored.
    ''' </summary>
    Public Function ActivityMemberSelect(cmd As String, tagdata As String, selectormode As ActivityMemberSelector.SelectorModes, parentobjecttype As String, parentobjectid As Integer, parentobjectname As String, mode As ActivityMemberSelector.ActivityMemberSelectorModes, AllowMultipleObjectSelection As Boolean, Optional cancreatenew As Boolean = False) As List(Of DataRow) Implements ICERPApplication.ActivityMemberSelect
        Return New List(Of DataRow)
    End Function
    Public Sub ActivityChangeShareState(act As Activity, sharestaff As Boolean, sharecustomers As Boolean, shareapplicants As Boolean, sharevendors As Boolean) Implements ICERPApplication.ActivityChangeShareState
    End Sub
    ''' <summary>
    ''' An empty string, as if no address had been chosen.
    ''' </summary>
    Public Function AddressSelect(Optional isWIthName As Boolean = False) As String Implements ICERPApplication.AddressSelect
        Return ""
    End Function
    ''' <summary>
    ''' No call is placed, and TAPI_IsCurrentPhoneCall below is False for any number.
    ''' </summary>
    Public Sub TAPI_MakePhoneCall(nr As String) Implements ICERPApplication.TAPI_MakePhoneCall
    End Sub
    Public Function TAPI_IsCurrentPhoneCall(nr As String) As Boolean Implements ICERPApplication.TAPI_IsCurrentPhoneCall
        Return False
    End Function

End Class
