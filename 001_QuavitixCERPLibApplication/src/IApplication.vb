' Declares interfaces only, with no behaviour of their own. ICERPApplication is the central one:
' it exposes two databases, identity and edition strings, services, value lists and UI hosts, plus
' methods that open objects and windows, look up users, templates and type data, and register,
' unregister or send application messages. The smaller interfaces cover settings controls that
' save themselves, per-type metadata, host checks, updatable packages with a status callback, a
' status-text host, and a folder host that places controls into UI areas.
Imports System.Data
Imports Quavitix.CERP.LibDatabase.Sql
Imports System.Windows.Forms
Imports System.ComponentModel

Public Interface ICERPApplication

    ReadOnly Property ContentDatabase As CERPSqlDatabase
    ReadOnly Property MasterDatabase As CERPSqlDatabase
    ReadOnly Property Icon As System.Drawing.Icon

    ReadOnly Property ApplicationName As String
    ReadOnly Property ApplicationShortName As String
    ReadOnly Property ApplicationVersion As Version
    ReadOnly Property ApplicationMandantName As String
    ReadOnly Property ApplicationCompanyName As String
    ReadOnly Property ApplicationEdition As String
    ReadOnly Property ApplicationEditionName As String

    ReadOnly Property Customization As ApplicationCustomization

    ReadOnly Property AppServices As List(Of ServiceGeneric)
    ''' <summary>
    ''' As the Default property, it lets callers index the application object directly with a
    ''' service code string instead of naming AppService.
    ''' </summary>
    Default ReadOnly Property AppService(ByVal servicecode As String) As ServiceGeneric

    ''' <summary>
    ''' Looks up one value list by string key; ValueLists below exposes the whole set as a
    ''' SortedList ordered by key.
    ''' </summary>
    ReadOnly Property ValueList(ByVal key As String) As CERPSqlDataObject
    ReadOnly Property ValueLists As SortedList(Of String, CERPSqlDataObject)

    ReadOnly Property RibbonBackstageAccentColor As System.Drawing.Color
    ReadOnly Property UserInfo As UserInfo

    ReadOnly Property RegistryBaseKeyUser As String

    ReadOnly Property MainWindow As Form
    ReadOnly Property MainStatusHost As IMainStatusHost

    ReadOnly Property CurrencyFormatter As CERPCurrencyFormatter

    ReadOnly Property ExternalDatabases As LibDatabase.CERPSqlExternalDatabaseConnections

    ''' <summary>
    ''' Maps integer IDs to strings, kept in ascending integer order by the SortedList.
    ''' </summary>
    ReadOnly Property DynamicFolderIDs As SortedList(Of Integer, String)

    Function OpenObjectWindow(ByVal obj As ObjectGenericBase) As WinObjectGenericBaseEx
    ''' <summary>
    ''' activetab defaults to an empty string when the caller omits it, so the two-argument form is
    ''' always valid.
    ''' </summary>
    Function OpenObjectWindow(ByVal typ As String, ByVal id As Integer, Optional ByVal activetab As String = "") As WinObjectGenericBaseEx
    Function OpenObject(ByVal typ As String, ByVal id As Integer) As ObjectGenericBase
    Function OpenRefObject(ByVal typ As String, ByVal id As Integer) As ObjectGenericBase
    ''' <summary>
    ''' The two overloads differ only in the key: a numeric id or a system name string; both return
    ''' a single DataRow.
    ''' </summary>
    Function GetUserData(ByVal id As Integer) As DataRow
    Function GetUserData(ByVal usersystemname As String) As DataRow

    Function GetObjectContactData(ByVal objecttype As String, ByVal objectid As Integer) As ObjectContactData
    Function GetObjectTypeName(ByVal objecttype As String) As String
    Function GetObjectSmallImage(ByVal objecttype As String, Optional ByVal objectbasetype As String = "") As Image

    ''' <summary>
    ''' Templates can be fetched by numeric id or string key; language is optional, and the plural
    ''' form returns a list for one key.
    ''' </summary>
    Function GetEMailTemplate(ByVal templateid As Integer, Optional ByVal language As String = "") As EMailTemplate
    Function GetEMailTemplate(ByVal templatekey As String, Optional ByVal language As String = "") As EMailTemplate
    Function GetEMailTemplates(ByVal templatekey As String, Optional ByVal language As String = "") As List(Of EMailTemplate)

#If NETDESKTOPAPP = True Then
    ''' <summary>
    ''' Both members exist only when the NETDESKTOPAPP compilation constant is True, so code built
    ''' without it cannot call them. obj is ByRef, so an implementation can replace the caller's
    ''' variable separately from the Boolean it returns.
    ''' </summary>
    Function GetACPLObject(ByVal owner As Form, ByVal objecttype As String, ByRef obj As Object, ByVal scopename As String) As Boolean
    Function GetACPLEnvironment(Optional ByVal showIDE As Boolean = False, Optional ByVal suppressStartPage As Boolean = False) As ACPL.Environment
#End If
    Function GetObjectAccessList(ByVal objecttype As String) As DataTable

    ''' <summary>
    ''' Register and Unregister take the same parameter list, while Send drops the handler object
    ''' and keeps the message type with five optional Object parameters that default to Nothing.
    ''' </summary>
    Sub RegisterApplicationMessage(ByVal obj As IApplicationMessageHandlingObject, ByVal msg As ApplicationMessage.MessageTypes, Optional ByVal param1 As Object = Nothing, Optional ByVal param2 As Object = Nothing, Optional ByVal param3 As Object = Nothing, Optional ByVal param4 As Object = Nothing, Optional ByVal param5 As Object = Nothing)
    Sub UnregisterApplicationMessage(ByVal obj As IApplicationMessageHandlingObject, ByVal msg As ApplicationMessage.MessageTypes, Optional ByVal param1 As Object = Nothing, Optional ByVal param2 As Object = Nothing, Optional ByVal param3 As Object = Nothing, Optional ByVal param4 As Object = Nothing, Optional ByVal param5 As Object = Nothing)
    Sub SendApplicationMessage(ByVal msg As ApplicationMessage.MessageTypes, Optional ByVal param1 As Object = Nothing, Optional ByVal param2 As Object = Nothing, Optional ByVal param3 As Object = Nothing, Optional ByVal param4 As Object = Nothing, Optional ByVal param5 As Object = Nothing)

    Sub SetRibbonTabStyle(ByVal ribbon As Janus.Windows.Ribbon.Ribbon)

    ''' <summary>
    ''' Returns the chosen rows as a list of DataRow; AllowMultipleObjectSelection controls whether
    ''' more than one object may be picked, and cancreatenew defaults to False.
    ''' </summary>
    Function ActivityMemberSelect(ByVal cmd As String, ByVal tagdata As String, ByVal selectormode As ActivityMemberSelector.SelectorModes, ByVal parentobjecttype As String, ByVal parentobjectid As Integer, ByVal parentobjectname As String, ByVal mode As ActivityMemberSelector.ActivityMemberSelectorModes, ByVal AllowMultipleObjectSelection As Boolean, Optional ByVal cancreatenew As Boolean = False) As List(Of DataRow)
    Sub ActivityChangeShareState(ByVal act As Activity, ByVal sharestaff As Boolean, ByVal sharecustomers As Boolean, ByVal shareapplicants As Boolean, ByVal sharevendors As Boolean)

    Function AddressSelect(Optional ByVal isWIthName As Boolean = False) As String

    Sub TAPI_MakePhoneCall(ByVal nr As String)
    Function TAPI_IsCurrentPhoneCall(ByVal nr As String) As Boolean

    Function GetFileStorageCacheManager() As FileStorageCacheManager
    Function FontDefault9() As System.Drawing.Font

End Interface

Public Interface ICERPApplicationSettingsControl

    Function Save() As ApplicationSettingsTypes.SaveResult

End Interface

''' <summary>
''' Metadata describing one object type: its .NET Type, names, icon, description, new-item texts, a
''' Windows Forms Shortcut and whether new items may be created.
''' </summary>
Public Interface IObjectTypeInfo

    ReadOnly Property ObjectSysType() As Type
    ReadOnly Property ObjectTypeName As String
    ReadOnly Property ObjectType() As String
    ReadOnly Property ObjectBaseType() As String
    ReadOnly Property ObjectTypeRegistryKeyName() As String
    ReadOnly Property ObjectIcon() As System.Drawing.Icon
    ReadOnly Property ObjectDescription() As String
    ReadOnly Property ObjectNewItemText() As String
    ReadOnly Property ObjectShortcut() As Shortcut
    ReadOnly Property ObjectNewTooltipText() As String
    ReadOnly Property CanCreateNew() As Boolean

End Interface

Public Interface IHostServiceInterface

    Function CheckAdminRights() As Boolean
    Function GetMainUIWindow() As Form

End Interface

Public Interface IUpdatePackageInformation

    Function GetPackageName() As String
    Function GetCurrentPackageVersion() As Version

    ReadOnly Property IsSearchForUpdates As Boolean

    ''' <summary>
    ''' Other packages of this same interface type, so dependencies can nest to any depth.
    ''' </summary>
    ReadOnly Property FixedDependencies As List(Of IUpdatePackageInformation)

    ''' <summary>
    ''' Nested delegate through which PerformUpdate can report a timestamp, a message and an integer
    ''' while it runs.
    ''' </summary>
    Delegate Sub PerformUpdateStatusCallbackDelegate(ByVal dt As Date, ByVal msg As String, ByVal prc As Integer)

    ''' <summary>
    ''' Both Boolean fields start as False in a default instance, so an implementation only sets the
    ''' ones that apply.
    ''' </summary>
    Structure PerformUpdateResult

        Public IsRestartPending As Boolean
        Public IsReserved As Boolean

    End Structure

    ''' <summary>
    ''' Receives the action and package as XML nodes, a repository path and the status callback, and
    ''' returns the flags structure above.
    ''' </summary>
    Function PerformUpdate(ByVal action As Xml.XmlNode, ByVal package As Xml.XmlNode, ByVal updrepositorypath As String, ByVal d As PerformUpdateStatusCallbackDelegate) As PerformUpdateResult

End Interface

Public Interface IMainStatusHost
    Function IsCreated() As Boolean
    Function GetLeftStatusText(ByVal key As String) As String
    Sub SetLeftStatusText(ByVal key As String, ByVal text As String)
    ''' <summary>
    ''' Takes the ServerState type nested in CERPSqlDatabase, tying this host to that database
    ''' class.
    ''' </summary>
    Sub OnDatabaseStatusChanged(ByVal ServerState As CERPSqlDatabase.ServerState)
End Interface

Public Interface IDatevLodasBauteil

    ReadOnly Property Überschrift As String
    Function GetResult() As String

End Interface

Public Interface IFolderHost

    ''' <summary>
    ''' Numbering starts at 1 and the rest follow implicitly: Ribbon is 6, and no member equals 0,
    ''' so an uninitialised variable of this type matches none of them.
    ''' </summary>
    Enum UserInterfaceAreas

        Menu = 1
        AdditionalClient1
        AdditionalClient2
        Client1
        Content
        Ribbon

    End Enum

    Sub InterfaceSet()
    ''' <summary>
    ''' control is typed as Object, so the interface itself puts no restriction on what may be added
    ''' to an area.
    ''' </summary>
    Sub InterfaceAdd(ByVal area As UserInterfaceAreas, ByVal control As Object)
    ''' <summary>
    ''' visible defaults to True, so passing only the area requests that it be shown.
    ''' </summary>
    Sub InterfaceStatus(ByVal area As UserInterfaceAreas, Optional ByVal visible As Boolean = True)
    Sub InterfaceAreaStyle(ByVal area As UserInterfaceAreas, ByVal style As Janus.Windows.UI.Dock.PanelInnerAreaStyle)

    Sub InterfaceCaption(ByVal area As UserInterfaceAreas, ByVal caption As String)

    Function GetRibbon() As Janus.Windows.Ribbon.Ribbon

    Function GetContentClient1() As Janus.Windows.UI.Dock.UIPanel


    Function GetAdditionalContent1() As Janus.Windows.UI.Dock.UIPanel
    Function GetAdditionalContent2() As Janus.Windows.UI.Dock.UIPanel
    Function GetContentList() As Janus.Windows.UI.Dock.UIPanel
End Interface
