' Contract each add-in implements so the application can load and drive it. Initialize hands over
' the host interface and a tracer. The add-in then reports its identity and version, answers
' licence and feature checks, and contributes UI such as folder classes, an option tab, a command
' manager, a ribbon and executable commands. It can also start services, build front-end providers
' from data rows, supply update packages and custom fields for outgoing invoices, and receive
' application messages with the power to cancel.
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibSystem
Imports System.Windows.Forms
Imports System.Reflection

''' -----------------------------------------------------------------------------
''' Project	 : CERP Library Application
''' Class	 : IAddInInterface
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' This class is provides the interface that addin must provide
''' </summary>
''' <remarks>
''' </remarks>
''' -----------------------------------------------------------------------------
Public Interface IAddInInterface

    Sub Initialize(ByVal host As IAddInHostInterface, ByVal tracer As CERPTracing)
    Sub UserInit()
    Sub AutoStart()
    ''' <summary>
    ''' Name, ShortName and Version carry the same information as GetAddInName, GetAddInShortName
    ''' and GetAddInVersion below.
    ''' </summary>
    ReadOnly Property Host() As IAddInHostInterface
    ReadOnly Property Name() As String
    ReadOnly Property ShortName() As String
    ReadOnly Property Version() As Version

    Function GetAddInName() As String
    Function GetAddInShortName() As String
    Function GetAddInVersion() As Version

    Function CheckLicense(Optional ByVal licxml As System.Xml.XmlDocument = Nothing) As Boolean
    Function CheckFeature(ByVal f As String) As Boolean

    Function GetFolderClasses() As List(Of String)
    Function GetOptionTab() As AddInOptionTabMaster
    Function GetTracer() As CERPTracing
    Function GetMain() As System.Windows.Forms.Form
    Function GetAddInUpdatePackages() As List(Of IUpdatePackageInformation)

    Function IsUserManagementForPerson() As Boolean
    Function IsUserManagementForCompany() As Boolean

    ''' <summary>
    ''' isCancelApplication is ByRef so the add-in can set it to report cancellation back to the
    ''' caller.
    ''' </summary>
    Sub ProcessApplicationMessage(ByVal msg As String, ByVal param1 As Object, ByVal param2 As Object, ByRef isCancelApplication As Boolean)

    Function GetCommandManager() As Janus.Windows.UI.CommandBars.UICommandManager
    Function GetRibbon() As Janus.Windows.Ribbon.Ribbon
    Sub ExecuteCommand(ByVal key As String)

    ''' <summary>
    ''' Started services are returned untyped as Object, so the caller decides how to use or stop
    ''' them.
    ''' </summary>
    Function StartServices() As List(Of Object)

    Function GetAssembly() As Assembly

    Function CreateFrontEndProvider(ByVal row As DataRow) As FrontEndProvider

    Sub GetInvoiceOutgoingCustomFields(ByVal invoiceid As Integer, ByVal invoiceguid As String, ByVal clientids As List(Of Integer), ByVal jobids As List(Of Integer))
    Sub ConfigureCustomFieldGrid(ByVal grid As GridEX)
End Interface
