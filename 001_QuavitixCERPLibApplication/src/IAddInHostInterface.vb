' Services the application exposes to add-ins: the application and mandant names and version, the
' main window, registry and DLL base paths, database and user info, update packages and databases,
' and the tracer. Add-ins can also ask the application to exit, restart or run a named command.
Imports Quavitix.CERP.LibSystem

''' -----------------------------------------------------------------------------
''' Project	 : CERP Library Application
''' Class	 : IAddInHostInterface
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' This class is needed to allow a add-in the access to the application
''' </summary>
''' <remarks>
''' </remarks>
''' -----------------------------------------------------------------------------
Public Interface IAddInHostInterface
    Function GetUpdatePackagesList() As List(Of UpdatePackage)
    Function GetUpdateDatabaseInfo(Optional ByVal isAllMandants As Boolean = False) As List(Of UpdateDatabaseInfo)
    Function GetMainUIWindow() As System.Windows.Forms.Form
    Function GetApplicationName() As String
    Function GetMandantName() As String
    Function GetApplicationVersion() As Version
    Function CheckAdminRights() As Boolean
    ''' <summary>
    ''' Properties are looked up by a string name and returned as Object, so the caller has to cast
    ''' to the expected type.
    ''' </summary>
    Function GetMainProperties(ByVal prop As String) As Object
    Function GetBaseRegistryUserPath() As String
    Function GetBaseRegistryMachinePath() As String
    ''' <summary>
    ''' Declared without an As clause, so this and GetApplicationUserInfo return Object and callers
    ''' must cast the result.
    ''' </summary>
    Function GetApplicationDatabase()
    Function GetApplicationUserInfo()
    Function GetBaseDLLPath() As String
    Sub AddInAppDoExit()
    Sub AddInAppDoRestart()
    Sub AddInDoCommand(ByVal cmd As String, Optional ByVal a As AddInMaster = Nothing)
    Function GetTracer() As CERPTracing
End Interface
