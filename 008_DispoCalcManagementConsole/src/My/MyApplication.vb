Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports System.Data.SqlClient

Namespace My

    ''' <summary>
    ''' The Management Console: asks for the server and database with WinDatabaseConnect, connects to
    ''' the chosen database and opens the main window. It is the running application that the
    ''' library reaches through CERPApplication.Instance.
    ''' </summary>
    Partial Friend Class MyApplication
        Implements ICERPApplication

        ' My.Application is one object per thread: the state is shared, so that the folders' read threads see it too.
        Private Shared m_contentdatabase As ApplicationDatabase
        ''' <summary>
        ''' Nothing until OnCreateMainForm runs.
        ''' </summary>
        Private Shared m_winmain As WinMain
        ''' <summary>
        ''' Filled in OnStartup with the Windows user name and handed out through UserInfo. ReadOnly
        ''' fixes the object, not its contents.
        ''' </summary>
        Private Shared ReadOnly m_userinfo As New UserInfo
        Private Shared ReadOnly m_databasesexternal As New CERPSqlExternalDatabaseConnections
        ''' <summary>
        ''' Keyed by list name; ValueList returns Nothing for a key that is not present rather than
        ''' throwing.
        ''' </summary>
        Private Shared ReadOnly m_valuelists As New SortedList(Of String, CERPSqlDataObject)
        ''' <summary>
        ''' Exposed unchanged through DynamicFolderIDs; this class itself never adds to it.
        ''' </summary>
        Private Shared ReadOnly m_dynamicfolderids As New SortedList(Of Integer, String)

        Public Sub New()
            ' Windows authentication mode makes the current Windows account the application's
            ' principal.
            MyBase.New(ApplicationServices.AuthenticationMode.Windows)
            ' Several consoles may run side by side, each connected to its own database.
            IsSingleInstance = False
            EnableVisualStyles = True
            ' The process ends when the main window closes, even if other forms are still open.
            ShutdownStyle = ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        ''' <summary>
        ''' Asks for the database; the start ends when the dialog is cancelled.
        ''' </summary>
        Protected Overrides Function OnStartup(eventArgs As ApplicationServices.StartupEventArgs) As Boolean
            ' Set first, before tracing, licensing and the connection dialog run, so any of them
            ' that reach CERPApplication.Instance already find this object.
            CERPApplication.Instance = Me
            ' Trace output goes to the Logs subfolder of the local application folder.
            CERPTracing.Initialize(Info.AssemblyName, CERPApplication.GetLocalApplicationFolder("Logs"), True)
            ' Both names are the Windows login name; no lookup in cerp_admin.cerpuser is made
            ' here.
            m_userinfo.UserSystemName = System.Environment.UserName
            m_userinfo.UsernameFull = System.Environment.UserName
            LoadLicense(Info.DirectoryPath)
            Using dlg As New WinDatabaseConnect
                ' Returning False from OnStartup ends the application without creating the main
                ' form.
                If dlg.ShowDialog() <> DialogResult.OK Then Return False
                ' Always integrated security: the Windows account running the console is the one
                ' that logs in to SQL Server.
                m_contentdatabase = New ApplicationDatabase With {.ServerName = dlg.Server, .DatabaseName = dlg.Database, .DatabaseIsIntegratedSecurity = True, .DatabaseType = dlg.DatabaseType}
            End Using
            ' The database checks the server in the background, as in the connection dialog.
            Do While m_contentdatabase.ServerStatus = CERPSqlDatabase.ServerState.CheckingServer
                Threading.Thread.Sleep(100)
                DoEvents()
            Loop
            ' The base call goes on to create the main form through OnCreateMainForm.
            Return MyBase.OnStartup(eventArgs)
        End Function

        ''' <summary>
        ''' Loads the licence once, before the main window builds its tree: the public key file and the licence file from
        ''' the given folder (the program's), made out to this program. LoadLicense shows a missing or invalid licence in
        ''' WinLicenseError; the start goes on without it, and the tree shows only its root.
        ''' </summary>
        Friend Sub LoadLicense(folder As String)
            Try
                ' Both files are looked for beside the program under fixed names. The product-name
                ' list binds the licence to this product.
                CERPLicensing.LoadLicense(IO.Path.Combine(folder, "DispoCalcManagementConsole.publickey.xml"), IO.Path.Combine(folder, "DispoCalcManagementConsole.license.xml"), New List(Of String) From {Info.ProductName})
            Catch ex As Exception
                ' traced and shown by LoadLicense
            End Try
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            ' The default instance of WinMain becomes the main form and is kept for the WinMain,
            ' Icon and MainWindow properties.
            m_winmain = My.Forms.WinMain
            MainForm = m_winmain
        End Sub

        Public ReadOnly Property WinMain As WinMain
            Get
                Return m_winmain
            End Get
        End Property

        Public ReadOnly Property ContentDatabase As ApplicationDatabase
            Get
                Return m_contentdatabase
            End Get
        End Property

        Public ReadOnly Property DatabasesExternal As CERPSqlExternalDatabaseConnections
            Get
                Return m_databasesexternal
            End Get
        End Property

        Public ReadOnly Property UserInfo As UserInfo Implements ICERPApplication.UserInfo
            Get
                Return m_userinfo
            End Get
        End Property

        ''' <summary>
        ''' These fonts are created once per application object and shared by all callers.
        ''' FontDefault9, in contrast, returns a new Font on every call, which the caller then owns.
        ''' </summary>
        Public ReadOnly Property FontDefault8 As Font = New Font("Segoe UI", 8.25)
        Public ReadOnly Property FontDefault14Bold As Font = New Font("Segoe UI", 14, FontStyle.Bold)
        Public Function FontDefault9() As Font Implements ICERPApplication.FontDefault9
            Return New Font("Segoe UI", 9)
        End Function

        ''' <summary>
        ''' The user's row of cerp_admin.cerpuser, or Nothing for an unknown user.
        ''' </summary>
        Public Function GetUserData(ByVal usersystemname As String) As DataRow Implements ICERPApplication.GetUserData
            Return GetUserRow("usersystemname", usersystemname)
        End Function

        Public Function GetUserData(ByVal id As Integer) As DataRow Implements ICERPApplication.GetUserData
            Return GetUserRow("id", id)
        End Function

        ''' <summary>
        ''' Returns the first row whose column equals value, or Nothing when none does. The column
        ''' name is put into the SQL as text, so it must be a real column of cerp_admin.cerpuser.
        ''' Both callers above pass a fixed name, while value travels as a parameter.
        ''' </summary>
        Private Function GetUserRow(column As String, value As Object) As DataRow
            ' The same read-only mode is passed back on close, and the Finally closes the
            ' connection even when the query throws.
            Dim conn As SqlConnection = m_contentdatabase.OpenConnection(CERPSqlDatabase.ConnectionModes.ReadOnly)
            Try
                Using cmd As New SqlCommand("select * from cerp_admin.cerpuser where " & column & " = @value", conn)
                    cmd.Parameters.AddWithValue("@value", value)
                    Dim dt As New DataTable
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                    ' With duplicates only the first returned row counts; the DataTable stays
                    ' reachable through the row after the Using ends.
                    Return If(dt.Rows.Count > 0, dt.Rows(0), Nothing)
                End Using
            Finally
                m_contentdatabase.CloseConnection(conn, CERPSqlDatabase.ConnectionModes.ReadOnly)
            End Try
        End Function

#Region "ICERPApplication"

        ''' <summary>
        ''' Private and typed as CERPSqlDatabase for the interface, while the public ContentDatabase
        ''' gives the ApplicationDatabase type; both return the same object.
        ''' </summary>
        Private ReadOnly Property ICERPApplication_ContentDatabase As CERPSqlDatabase Implements ICERPApplication.ContentDatabase
            Get
                Return m_contentdatabase
            End Get
        End Property

        ''' <summary>
        ''' The master database is the content database itself, since the console works on one
        ''' database only.
        ''' </summary>
        Public ReadOnly Property MasterDatabase As CERPSqlDatabase Implements ICERPApplication.MasterDatabase
            Get
                Return m_contentdatabase
            End Get
        End Property

        Public ReadOnly Property Icon As Icon Implements ICERPApplication.Icon
            Get
                ' Nothing before the main form exists, for example while the connection dialog is
                ' open.
                Return If(WinMain Is Nothing, Nothing, WinMain.Icon)
            End Get
        End Property

        ''' <summary>
        ''' Name, short name, version and company all come from the assembly information.
        ''' </summary>
        Public ReadOnly Property ApplicationName As String Implements ICERPApplication.ApplicationName
            Get
                Return Info.ProductName
            End Get
        End Property

        Public ReadOnly Property ApplicationShortName As String Implements ICERPApplication.ApplicationShortName
            Get
                Return Info.AssemblyName
            End Get
        End Property

        Public ReadOnly Property ApplicationVersion As Version Implements ICERPApplication.ApplicationVersion
            Get
                Return Info.Version
            End Get
        End Property

        Public ReadOnly Property ApplicationMandantName As String Implements ICERPApplication.ApplicationMandantName
            Get
                ' The mandant name is the database name, and it is empty before the connection
                ' dialog has set a database.
                Return If(m_contentdatabase Is Nothing, "", m_contentdatabase.DatabaseName)
            End Get
        End Property

        Public ReadOnly Property ApplicationCompanyName As String Implements ICERPApplication.ApplicationCompanyName
            Get
                Return Info.CompanyName
            End Get
        End Property

        ''' <summary>
        ''' These are read-only auto-properties without an initialiser. The constructor above sets
        ''' none of them, so these three and CurrencyFormatter read Nothing.
        ''' </summary>
        Public ReadOnly Property ApplicationEdition As String Implements ICERPApplication.ApplicationEdition
        Public ReadOnly Property ApplicationEditionName As String Implements ICERPApplication.ApplicationEditionName
        Public ReadOnly Property Customization As ApplicationCustomization Implements ICERPApplication.Customization
        ''' <summary>
        ''' Starts empty; AppService looks codes up in this list.
        ''' </summary>
        Public ReadOnly Property AppServices As New List(Of ServiceGeneric) Implements ICERPApplication.AppServices

        Default Public ReadOnly Property AppService(ByVal servicecode As String) As ServiceGeneric Implements ICERPApplication.AppService
            Get
                ' The first service with a matching code wins; no match gives Nothing.
                Return AppServices.FirstOrDefault(Function(s) s.ServiceCode = servicecode)
            End Get
        End Property

        Public ReadOnly Property ValueList(ByVal key As String) As CERPSqlDataObject Implements ICERPApplication.ValueList
            Get
                Return If(m_valuelists.ContainsKey(key), m_valuelists(key), Nothing)
            End Get
        End Property

        Public ReadOnly Property ValueLists As SortedList(Of String, CERPSqlDataObject) Implements ICERPApplication.ValueLists
            Get
                Return m_valuelists
            End Get
        End Property

        Public ReadOnly Property RibbonBackstageAccentColor As Color = SystemColors.Highlight Implements ICERPApplication.RibbonBackstageAccentColor

        Public ReadOnly Property RegistryBaseKeyUser As String Implements ICERPApplication.RegistryBaseKeyUser
            Get
                Return CERPRegistry.BaseKey_User
            End Get
        End Property

        Public ReadOnly Property ICERPApplication_MainWindow As Form Implements ICERPApplication.MainWindow
            Get
                Return m_winmain
            End Get
        End Property

        Public ReadOnly Property MainStatusHost As IMainStatusHost Implements ICERPApplication.MainStatusHost
            Get
                ' Returns the WinMain form as the status host, or Nothing before the main form
                ' exists.
                Return WinMain
            End Get
        End Property

        Public ReadOnly Property CurrencyFormatter As CERPCurrencyFormatter Implements ICERPApplication.CurrencyFormatter

        Public ReadOnly Property ExternalDatabases As CERPSqlExternalDatabaseConnections Implements ICERPApplication.ExternalDatabases
            Get
                Return m_databasesexternal
            End Get
        End Property

        Public ReadOnly Property DynamicFolderIDs As SortedList(Of Integer, String) Implements ICERPApplication.DynamicFolderIDs
            Get
                Return m_dynamicfolderids
            End Get
        End Property

        ' The console opens no business objects, activities, mail templates, services or telephone
        ' calls: these members of the application interface have nothing to do here.
        Public Function OpenObjectWindow(ByVal obj As ObjectGenericBase) As WinObjectGenericBaseEx Implements ICERPApplication.OpenObjectWindow
            Return Nothing
        End Function
        Public Function OpenObjectWindow(ByVal typ As String, ByVal id As Integer, Optional ByVal activetab As String = "") As WinObjectGenericBaseEx Implements ICERPApplication.OpenObjectWindow
            Return Nothing
        End Function
        Public Function OpenObject(ByVal typ As String, ByVal id As Integer) As ObjectGenericBase Implements ICERPApplication.OpenObject
            Return Nothing
        End Function
        Public Function OpenRefObject(ByVal typ As String, ByVal id As Integer) As ObjectGenericBase Implements ICERPApplication.OpenRefObject
            Return Nothing
        End Function
        Public Function GetObjectContactData(ByVal objecttype As String, ByVal objectid As Integer) As ObjectContactData Implements ICERPApplication.GetObjectContactData
            Return Nothing
        End Function
        ''' <summary>
        ''' With no type names of its own, the type code serves as its display name.
        ''' </summary>
        Public Function GetObjectTypeName(ByVal objecttype As String) As String Implements ICERPApplication.GetObjectTypeName
            Return objecttype
        End Function
        Public Function GetObjectSmallImage(ByVal objecttype As String, Optional ByVal objectbasetype As String = "") As Image Implements ICERPApplication.GetObjectSmallImage
            Return Nothing
        End Function
        Public Function GetEMailTemplate(ByVal templateid As Integer, Optional ByVal language As String = "") As EMailTemplate Implements ICERPApplication.GetEMailTemplate
            Return Nothing
        End Function
        Public Function GetEMailTemplate(ByVal templatekey As String, Optional ByVal language As String = "") As EMailTemplate Implements ICERPApplication.GetEMailTemplate
            Return Nothing
        End Function
        ''' <summary>
        ''' Returns an empty list rather than Nothing, so callers can loop over the result directly;
        ''' GetObjectAccessList below does the same with an empty DataTable.
        ''' </summary>
        Public Function GetEMailTemplates(ByVal templatekey As String, Optional ByVal language As String = "") As List(Of EMailTemplate) Implements ICERPApplication.GetEMailTemplates
            Return New List(Of EMailTemplate)
        End Function
        Public Function GetObjectAccessList(ByVal objecttype As String) As DataTable Implements ICERPApplication.GetObjectAccessList
            Return New DataTable
        End Function
        Public Sub RegisterApplicationMessage(ByVal obj As IApplicationMessageHandlingObject, ByVal msg As ApplicationMessage.MessageTypes, Optional ByVal param1 As Object = Nothing, Optional ByVal param2 As Object = Nothing, Optional ByVal param3 As Object = Nothing, Optional ByVal param4 As Object = Nothing, Optional ByVal param5 As Object = Nothing) Implements ICERPApplication.RegisterApplicationMessage
        End Sub
        Public Sub UnregisterApplicationMessage(ByVal obj As IApplicationMessageHandlingObject, ByVal msg As ApplicationMessage.MessageTypes, Optional ByVal param1 As Object = Nothing, Optional ByVal param2 As Object = Nothing, Optional ByVal param3 As Object = Nothing, Optional ByVal param4 As Object = Nothing, Optional ByVal param5 As Object = Nothing) Implements ICERPApplication.UnregisterApplicationMessage
        End Sub
        Public Sub SendApplicationMessage(ByVal msg As ApplicationMessage.MessageTypes, Optional ByVal param1 As Object = Nothing, Optional ByVal param2 As Object = Nothing, Optional ByVal param3 As Object = Nothing, Optional ByVal param4 As Object = Nothing, Optional ByVal param5 As Object = Nothing) Implements ICERPApplication.SendApplicationMessage
        End Sub
        Public Sub SetRibbonTabStyle(ByVal ribbon As Janus.Windows.Ribbon.Ribbon) Implements ICERPApplication.SetRibbonTabStyle
        End Sub
        Public Function ActivityMemberSelect(ByVal cmd As String, ByVal tagdata As String, ByVal selectormode As ActivityMemberSelector.SelectorModes, ByVal parentobjecttype As String, ByVal parentobjectid As Integer, ByVal parentobjectname As String, ByVal mode As ActivityMemberSelector.ActivityMemberSelectorModes, ByVal AllowMultipleObjectSelection As Boolean, Optional ByVal cancreatenew As Boolean = False) As List(Of DataRow) Implements ICERPApplication.ActivityMemberSelect
            Return New List(Of DataRow)
        End Function
        Public Sub ActivityChangeShareState(ByVal act As Activity, ByVal sharestaff As Boolean, ByVal sharecustomers As Boolean, ByVal shareapplicants As Boolean, ByVal sharevendors As Boolean) Implements ICERPApplication.ActivityChangeShareState
        End Sub
        Public Function AddressSelect(Optional ByVal isWIthName As Boolean = False) As String Implements ICERPApplication.AddressSelect
            Return ""
        End Function
        Public Sub TAPI_MakePhoneCall(ByVal nr As String) Implements ICERPApplication.TAPI_MakePhoneCall
        End Sub
        Public Function TAPI_IsCurrentPhoneCall(ByVal nr As String) As Boolean Implements ICERPApplication.TAPI_IsCurrentPhoneCall
            Return False
        End Function
        Public Function GetFileStorageCacheManager() As FileStorageCacheManager Implements ICERPApplication.GetFileStorageCacheManager
            Return Nothing
        End Function
        Public Function GetACPLObject(ByVal owner As Form, ByVal objecttype As String, ByRef obj As Object, ByVal scopename As String) As Boolean Implements ICERPApplication.GetACPLObject
            Return False
        End Function
        Public Function GetACPLEnvironment(Optional ByVal showIDE As Boolean = False, Optional ByVal suppressStartPage As Boolean = False) As ACPL.Environment Implements ICERPApplication.GetACPLEnvironment
            ' Creates a new environment on each call. With showIDE it also opens an IDE window
            ' bound to that environment before returning it.
            Dim env As New ACPL.Environment With {.SuppressStartPage = suppressStartPage}
            If showIDE Then
                env.IDE = New ACPL.WinIDE With {.Environment = env}
                env.IDE.Show()
            End If
            Return env
        End Function

#End Region

    End Class

End Namespace
