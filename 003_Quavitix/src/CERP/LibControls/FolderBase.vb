' Provides the abstract base for a node in a folder tree whose subfolders are built by reflection
' from either a database table or an XML node and then rendered into a WinForms TreeView. Each
' folder keeps its settings in a SortedList of parameters and its children in m_SubFolders. The
' loaders create each child through its (SortedList, String) constructor, recurse into it and add
' it, and lookups such as FindFolder and GetFolderByKey walk that tree depth first. Show runs
' one-time initialization and starts a 100 ms menu timer, which Hide stops. ShowData starts a
' worker thread that calls ReadData and reports StartReading, ReadError and EndReading, while a
' second stepper thread sends Reading updates until EndReading cancels it.
Imports System.Windows.Forms
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase

Namespace CERP.LibControls

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Basisklasse für ein Ordnerobjekt 
    '''	</summary>
    ''' -----------------------------------------------------------------------------
    <ClassVersion("Folder Base Class", 4, 0, 100, "", "", "")> _
    Public MustInherit Class FolderBase
        Implements IDisposable

#Region "Declarations"

        Protected WithEvents m_ProgressCloseTimer As New System.Windows.Forms.Timer
        ''' <summary>
        ''' Started at 100 ms by Show and stopped by OnHide; each tick runs UpdateMenu on the UI
        ''' thread, since a Windows Forms timer raises Tick through the message loop.
        ''' </summary>
        Protected WithEvents m_UpdateMenuTimer As New System.Windows.Forms.Timer
        ''' <summary>
        ''' Child folders in load order, filled by LoadResourcesFromDatabaseTable or LoadResources
        ''' and walked recursively by the lookup, tree-building, initialization and reset methods.
        ''' </summary>
        Protected m_SubFolders As New System.Collections.ObjectModel.Collection(Of FolderBase)
        Protected m_IsInitialized As Boolean = False
        ''' <summary>
        ''' Folder settings keyed by name, such as id, title, key, icon, description, default,
        ''' expanded, graytext and collapseonhide; the constructor replaces a Nothing list with an
        ''' empty one.
        ''' </summary>
        Protected m_Parameters As System.Collections.SortedList
        Protected m_IsContainer As Boolean = False
        ''' <summary>
        ''' True from just before the worker thread starts until the Finally block of
        ''' ReadDataInternal; ShowData refuses a second read while it is set, and OnHide aborts the
        ''' thread when it is set.
        ''' </summary>
        Protected m_ReadOperationRunning As Boolean
        ''' <summary>
        ''' Created in the constructor, so it is not Nothing after construction; exposed through
        ''' FolderDefaultContentControl.
        ''' </summary>
        Protected m_FolderDefaultContentCtl As CERPFolderEmptyMsg
        ''' <summary>
        ''' Filter text from the folder's definition, matched against the FilterFolder argument of
        ''' CreateTree and CreateTreeEx.
        ''' </summary>
        Protected m_folderfilter As String = ""
        ''' <summary>
        ''' Written by OnReadProgress and polled by the ReadingProgressStepper thread; True ends the
        ''' stepper loop.
        ''' </summary>
        Protected m_ThreadReadingProgressStepperCancelled As Boolean
        ''' <summary>
        ''' Worker thread of the latest ShowData call; OnHide aborts it while a read is running.
        ''' </summary>
        Protected m_threadRead As System.Threading.Thread
        ''' <summary>
        ''' True only while UpdateMenuInternal runs inside UpdateMenu.
        ''' </summary>
        Protected m_isupdatingmenu As Boolean = False
#End Region

#Region "Properties"

        ''' <summary>
        ''' Phases passed to OnReadProgress: StartReading and EndReading bracket a read, Reading
        ''' carries a stepped percentage, and ReadError carries the exception before EndReading
        ''' follows.
        ''' </summary>
        Public Enum FolderReadStatus
            StartReading = 1
            Reading = 2
            EndReading = 3
            ReadError = 99
        End Enum

        ''' <summary>
        ''' The public setter writes the same flag that ShowData, OnHide and ReadDataInternal use,
        ''' so clearing it during a read makes ReadDataInternal skip its finishing steps.
        ''' </summary>
        Public Property ReadOperationRunning() As Boolean
            Get
                Return m_ReadOperationRunning
            End Get
            Set(ByVal value As Boolean)
                m_ReadOperationRunning = value
            End Set
        End Property

        Public Property FolderDefaultContentControl() As CERPFolderEmptyMsg
            Get
                Return m_FolderDefaultContentCtl
            End Get
            Set(ByVal value As CERPFolderEmptyMsg)
                m_FolderDefaultContentCtl = value
            End Set
        End Property

        ''' <summary>
        ''' Setting this to False makes the next InitializeFolder call run OnInitializeFolder again.
        ''' </summary>
        Public Property IsInitialized() As Boolean
            Get
                Return m_IsInitialized
            End Get
            Set(ByVal value As Boolean)
                m_IsInitialized = value
            End Set
        End Property

        Public ReadOnly Property Parameters() As System.Collections.SortedList
            Get
                Return m_Parameters
            End Get
        End Property

        Public ReadOnly Property SubFolders() As System.Collections.ObjectModel.Collection(Of FolderBase)
            Get
                Return m_SubFolders
            End Get
        End Property

        ''' <summary>
        ''' Falls back to "??" when the "title" parameter is missing or Nothing; any other value is
        ''' turned to text with ToString.
        ''' </summary>
        Public ReadOnly Property FolderTitle() As String
            Get
                Return If(m_Parameters.Item("title") Is Nothing, "??", m_Parameters.Item("title")).ToString
            End Get
        End Property

        ''' <summary>
        ''' Falls back to "0" when there is no "key" parameter; CreateTreeEx stores this text in
        ''' each node's Tag, which SortNodes compares.
        ''' </summary>
        Public ReadOnly Property FolderKey() As String
            Get
                Return CStr(If(m_Parameters.Item("key") Is Nothing, "0", m_Parameters.Item("key")))
            End Get
        End Property

        ''' <summary>
        ''' Falls back to "??"; LoadResourcesFromDatabaseTable converts this with CInt, so a folder
        ''' whose subfolders load from the database needs a numeric ID.
        ''' </summary>
        Public ReadOnly Property FolderID() As String
            Get
                Return If(m_Parameters.Item("id") Is Nothing, "??", m_Parameters.Item("id")).ToString
            End Get
        End Property

        ''' <summary>
        ''' For title Orders and ID 5 this gives 'Orders' (ID=5, Ordnertyp '...') with the runtime
        ''' type name inside the last quotes; it is used in trace messages and in the read thread's
        ''' name.
        ''' </summary>
        Public ReadOnly Property FolderIdentification() As String
            Get
                Return "'" + FolderTitle + "' (ID=" + FolderID + ", Ordnertyp '" + Me.GetType.ToString + "')"
            End Get
        End Property

        Public ReadOnly Property FolderFilter() As String
            Get
                Return m_folderfilter
            End Get
        End Property

        ''' <summary>
        ''' Comma-separated edition names; the database loader keeps a folder only if this text,
        ''' lowercased, contains the licensed edition name, so overrides control in which editions
        ''' the folder appears.
        ''' </summary>
        Public Overridable ReadOnly Property AllowedInEditions() As String
            Get
                Return "Mini, Advanced, Standard"
            End Get
        End Property

        Public ReadOnly Property IsContainer() As Boolean
            Get
                Return m_IsContainer
            End Get
        End Property

        ''' <summary>
        ''' True only when a "default" parameter exists and Conv.ToInteger gives a nonzero value for
        ''' it, because VB turns a nonzero Integer into True.
        ''' </summary>
        Public ReadOnly Property IsDefault() As Boolean
            Get
                If m_Parameters.Contains("default") Then
                    If Conv.ToInteger(m_Parameters.Item("default"), 0) Then Return True
                End If
                Return False
            End Get
        End Property
#End Region

#Region "Constructor"
        ''' <summary>
        ''' Each subclass the loaders create by reflection needs a public constructor with this same
        ''' (SortedList, String) signature, because Activator.CreateInstance is called with exactly
        ''' those two arguments.
        ''' </summary>
        Public Sub New(ByVal Parameters As System.Collections.SortedList, ByVal folderfilter As String)
            MyBase.New()
            ' A Nothing list becomes an empty one, so the property getters can index m_Parameters
            ' without null checks.
            If (Parameters Is Nothing) Then Parameters = New System.Collections.SortedList
            m_Parameters = Parameters
            m_folderfilter = folderfilter

            m_FolderDefaultContentCtl = New CERPFolderEmptyMsg
            ' Me.GetType is the runtime subclass, so only an object whose exact type is the class
            ' named Folder in this type's namespace is marked as a container; Type.GetType with a
            ' name that has no assembly part searches the calling assembly and mscorlib.
            If Me.GetType = Type.GetType(Me.GetType.Namespace + ".Folder") Then m_IsContainer = True
            ' Builds "key=value, " pairs in the SortedList's key order for the trace; for id=5 and
            ' title=Orders it yields "id=5, title=Orders, ".
            Dim kvp As DictionaryEntry : Dim mysettings As String = ""
            For Each kvp In Parameters
                mysettings = mysettings + CStr(kvp.Key) + "=" + System.Convert.ToString(kvp.Value) + ", "
            Next

            If mysettings.Length > 0 Then
                ' Drops the trailing ", ", so the example above becomes "id=5, title=Orders".
                mysettings = mysettings.Substring(0, mysettings.Length - 2)
                ' m_Parameters is assigned before this point, so FolderIdentification can already
                ' read the ID and title.
                CERPTracing.GetInstance.Trace("Folder: Der Ordner " + Me.FolderIdentification + " wurde erzeugt. Die Ordnerparameter sind '" + mysettings + "'", CERPTracing.TraceLevels.Information, 1, False)
            Else
                CERPTracing.GetInstance.Trace("Folder: Der Ordner " + Me.FolderIdentification + " wurde erzeugt. Es wurden keine Ordnerparameter angegeben.", CERPTracing.TraceLevels.Information, 1, False)
            End If
        End Sub
#End Region
#Region "Initialization"

        ''' <summary>
        ''' Initialisiert die Benutzeroberfläche der Unterordner
        ''' </summary>
        Public Overridable Sub InitializeUI()
            ' The base version only forwards to the subfolders, depth first; an override reaches
            ' the children only if it calls this base method.
            Dim folder As FolderBase
            For Each folder In m_SubFolders
                folder.InitializeUI()
            Next
        End Sub

        ''' <summary>
        ''' Steuert die Initialisierung des Ordners und ruft temporär nur die Original-Initialisierungsfunktion OnInitializeFolder auf
        ''' </summary>
        Public Sub InitializeFolder()
            ' OnInitializeFolder runs at most once until IsInitialized is reset; Show reaches this
            ' through OnShow, and the loaders call it at load time when quick start is off.
            If m_IsInitialized = False Then OnInitializeFolder()
            m_IsInitialized = True
        End Sub
        ''' <summary>
        ''' Wird vor dem Anzeigen des Ordners im Hauptfenster aufgerufen. Ist nur hier zu initialisieren, was den Start erheblicht verlangsamt und nicht immer nötig ist.
        ''' </summary>
        Protected Overridable Sub OnInitializeFolder()
        End Sub
#End Region
#Region "Folder Library Functions"

        ''' <summary>
        ''' Liefert den Standard-Ordnertyp aus dem Ordner bzw. seinen Unterordnern (mit dem angegebenen Typ)
        '''	</summary>
        ''' <param name="foldertype">Ordnertyp, nach dem gesucht wird</param>
        ''' <returns>Standardordner vom gewünschten Typ</returns>
        Public Function GetDefaultFolder(ByVal foldertype As System.Type, Optional ByVal objecttype As String = "") As FolderBase
            ' Walks depth first in SubFolders order and returns the first folder whose exact
            ' runtime type equals foldertype, so a derived type does not match, and whose title
            ' equals objecttype, with an empty objecttype matching any title. This folder itself
            ' is never tested.
            Dim folder As FolderBase

            For Each folder In m_SubFolders
                If (folder.GetType = foldertype) And (folder.FolderTitle.Equals(objecttype) Or objecttype.Equals("")) Then Return folder
                ' A child that does not match is searched in turn before its next sibling is
                ' tested.
                If folder.GetDefaultFolder(foldertype, objecttype) IsNot Nothing Then Return folder.GetDefaultFolder(foldertype, objecttype)
            Next

            Return Nothing
        End Function

        ''' <summary>
        ''' Liefert den gewünschten Ordner über den Schlüssel 
        '''	</summary>
        ''' <param name="key">Schlüssel des gewünschten Ordners</param>
        ''' <returns>gesuchter Ordner</returns>
        Public Function GetFolderByKey(ByVal key As Object) As FolderBase
            ' Compares each folder's FolderKey text with CStr(key), so 12 and "12" both find a
            ' folder whose key parameter is 12, and a folder without a key reads as "0". The
            ' search is depth first and skips this folder itself.
            Dim folder As FolderBase
            Dim result As FolderBase

            For Each folder In m_SubFolders
                If folder.FolderKey = CStr(key) Then Return folder
                result = folder.GetFolderByKey(key)
                If result IsNot Nothing Then Return result
            Next

            Return Nothing
        End Function

        ''' <summary>
        ''' Liefert den gewünschten Ordner über einen Fremdschlüssel. Es muss ein einfache Felder sein (ID, Objectname, etc.).
        '''	</summary>
        ''' <param name="objname">Name des gewünschten Objektes, den der Ordner anbietet</param>
        ''' <returns>gesuchter Ordner</returns>
        Public Function GetFolderByObjectName(ByVal objname As String, Optional ByVal inFolderTitle As Boolean = False) As FolderBase
            Dim folder As FolderBase
            Dim result As FolderBase

            For Each folder In m_SubFolders
                ' A folder matches when it implements IFolderItemOperations and its object type
                ' name equals objname ignoring case; the title test that follows runs only when
                ' inFolderTitle is True and is case-sensitive.
                If TypeOf (folder) Is IFolderItemOperations AndAlso CType(folder, IFolderItemOperations).GetFolderObjectTypeInfo("").ObjectTypeInfo.TypeName.ToLower = objname.ToLower Then Return folder
                If inFolderTitle Then If folder.FolderTitle = objname Then Return folder
                result = folder.GetFolderByObjectName(objname, inFolderTitle)
                If result IsNot Nothing Then Return result
            Next

            Return Nothing
        End Function

        ''' <summary>
        ''' Lädt die Ordner, angepasst an die vorgegebene Edition, aus einer Datenbanktabelle
        '''	</summary>
        ''' <param name="ds">Datenbankobjekt mit der Ordnertabelle</param>
        Public Overridable Sub LoadResourcesFromDatabaseTable(ByVal ds As LibDatabase.Sql.CERPSqlDataObject, Optional ByVal LogIndent As Integer = 10, Optional ByVal isQuickStart As Boolean = True)
            Dim dr As DataRow : Dim folderclass As String = "" : Dim folderfilter As String = ""
            Dim folderobj As FolderBase = Nothing
            CERPTracing.GetInstance.Trace("Folder: Die Unterordner des Ordners " + Me.FolderIdentification + " werden erstellt.", CERPTracing.TraceLevels.Debug, 1, False)
            ' Selects only rows whose folder_parentid equals this folder's numeric ID, so one
            ' table holding the whole tree yields just the direct children at each level; CInt of
            ' an ID of "??" throws.
            For Each dr In ds.Dataset.Tables(0).Select("folder_parentid=" & CInt(Me.FolderID))
                folderclass = dr("folder_class").ToString : folderfilter = dr("folder_filter").ToString
                Dim proparray As New System.Collections.SortedList
                ' The fixed entries are set first; key goes through CInt, so a non-numeric or null
                ' folder_key throws out of this method.
                proparray.Item("id") = dr.Item("id").ToString
                proparray.Item("title") = dr.Item("folder_title")
                proparray.Item("key") = CInt(dr.Item("folder_key"))
                proparray.Item("icon") = dr.Item("folder_icon")
                proparray.Item("description") = dr.Item("folder_description")
                If Not IsDBNull(dr.Item("folder_default")) Then proparray.Item("default") = dr.Item("folder_default").ToString
                Dim chararray As Char() : ReDim chararray(1)
                Dim innerchararray As Char() : ReDim innerchararray(1)
#Disable Warning BC42016 ' Implizite Konvertierung von "Char" in "String".
                chararray(0) = ";" : innerchararray(0) = "="
#Enable Warning BC42016 ' Implizite Konvertierung von "Char" in "String".
                ' folder_params holds name=value pairs separated by semicolons:
                ' "color=red;expanded=1" adds color and expanded, while a piece with no "=" or
                ' with two, such as "a=b=c", is ignored. These entries are written after the fixed
                ' ones, so a pair named id, title or key replaces them.
                If Not IsDBNull(dr.Item("folder_params")) Then
                    Dim splitparams As String() = dr.Item("folder_params").ToString.Split(chararray)
                    For Each param As String In splitparams
                        Dim splitvalueparams As String() = param.Split(innerchararray)
                        If splitvalueparams.Length = 2 Then proparray.Item(splitvalueparams(0)) = splitvalueparams(1)
                    Next
                End If
                ' Reset for each row so that a failed creation cannot leave the previous row's
                ' folder in folderobj and add it twice.
                folderobj = Nothing
                Dim foldername As String = folderclass _
                     , namespaceroot As String = Me.GetType.Namespace _
                     , fassembly As Reflection.Assembly = Me.GetType.Assembly _
                     , folderid As String = If(proparray.Item("id") Is Nothing, "??", proparray.Item("id")).ToString _
                     , foldertitle As String = If(proparray.Item("title") Is Nothing, "??", proparray.Item("title")).ToString

                ' The two overridable hooks receive the class name by reference, and the add-in
                ' hook also the namespace and assembly, and may redirect creation to another class
                ' before the namespace is prepended; the base versions change nothing.
                ReplaceFolderClassesByLicense(foldername)
                ReplaceFolderClassesByAddIns(fassembly, namespaceroot, foldername)
                foldername = namespaceroot + "." + foldername
                If foldername.Length > 0 Then
                    ' Looks the class up ignoring case in the chosen assembly and returns Nothing
                    ' instead of throwing, so an unknown class is only traced and its row skipped.
                    If fassembly.GetType(foldername, False, True) Is Nothing Then
                        CERPTracing.GetInstance.Trace("Folder: Die angegebene Ordnerklasse '" + folderclass + "' für den zu erstellenden Ordner '" + foldertitle + "' (id=" + folderid + ") wurde nicht gefunden. Der Ordner kann nicht erstellt werden. Entweder es wurde ein benötigtes Add-In nicht geladen oder die Ordnerstruktur des aktuellen Benutzers weist Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                    Else
                        Dim params(1) As Object
                        Try
                            params(0) = proparray
                            params(1) = folderfilter
                            ' Calls the subclass's (SortedList, String) constructor; each failure
                            ' below is traced and leaves folderobj Nothing, so the loop moves on
                            ' to the next row.
                            Dim o As Object = Activator.CreateInstance(fassembly.GetType(foldername, False, True), Reflection.BindingFlags.CreateInstance, Nothing, params, Nothing)
                            folderobj = DirectCast(o, FolderBase)
                        Catch reflECT As Reflection.TargetInvocationException
                            Dim errortext As String = ""
                            If Not reflECT.InnerException Is Nothing Then errortext = " (Grund: " + reflECT.InnerException.Message + ")"
                            CERPTracing.GetInstance.Trace("Folder: Bei der Erstellung des Ordners '" + foldertitle + "' (id=" + folderid + ") der Klasse '" + folderclass + "' wurde folgender Aufrufzielfehler (Konstruktor) zurückgegeben: " + reflECT.Message + errortext + ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                        Catch memEx As System.MissingMethodException
                            CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" + foldertitle + "' (id=" + folderid + ") der Klasse '" + folderclass + "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " + memEx.Message + ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                        Catch typeLoadEx As TypeLoadException
                            CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" + foldertitle + "' (id=" + folderid + ") der Klasse '" + folderclass + "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " + typeLoadEx.Message + ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                        Catch methodAccess As System.MethodAccessException
                            CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" + foldertitle + "' (id=" + folderid + ") der Klasse '" + folderclass + "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " + methodAccess.Message + ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                        Catch ex As Exception
                            CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" + foldertitle + "' (id=" + folderid + ") der Klasse '" + folderclass + "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " + ex.Message + ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                        End Try
                    End If
                    If folderobj IsNot Nothing Then
                        Dim appedition As String
                        ' Read from the license XML for each created child; SelectSingleNode
                        ' returns Nothing when the node is absent, and reading InnerText then
                        ' throws.
                        appedition = CERPLicensing.LicenseXML.SelectSingleNode("license/appedition").InnerText
                        ' The folder is built before this check, so a disallowed folder still runs
                        ' its constructor and trace. The test is a case-insensitive substring
                        ' match, so an edition of "standard" passes the default "Mini, Advanced,
                        ' Standard".
                        If folderobj.AllowedInEditions.ToLower.Contains(appedition.ToLower) Then
                            ' The child loads its own children from the same table before it is
                            ' added here, so its whole subtree exists by the time it joins
                            ' m_SubFolders; with isQuickStart False each folder is also
                            ' initialized at once instead of on first Show.
                            folderobj.LoadResourcesFromDatabaseTable(ds, LogIndent, isQuickStart)
                            If Not isQuickStart Then folderobj.InitializeFolder()
                            m_SubFolders.Add(folderobj)
                        Else
                            CERPTracing.GetInstance.Trace("Folder: Der Ordner '" + foldertitle + "' (id=" + folderid + ") der Klasse '" + folderclass + "' kann nicht in die Ordnerliste übernommen werden, da er in dieser Edition der Anwendung (" + appedition + ") nicht zulässig ist. Er wird nicht in die Ordnerliste eingetragen und wieder entfernt.", CERPTracing.TraceLevels.Warning, 1, False)
                        End If
                    End If
                End If
            Next
        End Sub
        ''' <summary>
        ''' Ermöglicht das Laden von Ressourcen nach dem Laden der Ordner aus der Datenbank vom angegebenen Ordnertyp
        '''	</summary>
        ''' <param name="FolderType">Ordnertyp, für den Ressourcen geladen werden sollen ( = Nothing alle Ordnertypen)</param>
        Public Sub LoadCustomResources(Optional FolderType As Type = Nothing)
            ' With FolderType Nothing every folder in the subtree runs OnLoadCustomResources;
            ' otherwise only those whose exact runtime type is FolderType do, parent before
            ' children, and the recursion continues either way.
            If FolderType Is Nothing Or Me.GetType Is FolderType Then OnLoadCustomResources()
            For Each fo As FolderBase In SubFolders
                fo.LoadCustomResources(FolderType)
            Next
        End Sub
        ''' <summary>
        ''' Ermöglicht das Laden von Ressourcen nach dem Laden der Ordner aus der Datenbank
        '''	</summary>
        Protected Overridable Sub OnLoadCustomResources()
        End Sub
        ''' <summary>
        ''' Lädt die Ordner, aus einem XML-Node
        '''	</summary>
        ''' <param name="node">Haupt-XML-Node mit der Ordnerstruktur</param>
        Public Overridable Sub LoadResources(ByVal node As System.Xml.XmlNode, Optional ByVal LogIndent As Integer = 10)
            CERPTracing.GetInstance.Trace("Folder: Die Unterordner des Ordners " + Me.FolderIdentification + " werden erstellt.", CERPTracing.TraceLevels.Debug, 1, False)
            Dim child As System.Xml.XmlNode, propertychild As System.Xml.XmlNode, props As System.Xml.XmlNode : Dim folderclass As String = "" : Dim folderfilter As String = ""
            Dim folderobj As FolderBase = Nothing
            ' Every child element of node is scanned, but only those named "node" become folders.
            For Each child In node.ChildNodes
                folderfilter = "" : Dim proparray As New System.Collections.SortedList
                If child.Name = "node" Then
                    ' Attributes are taken by position, not by name: the first is the class name
                    ' and an optional second is the filter.
                    folderclass = child.Attributes(0).Value
                    If child.Attributes.Count > 1 Then folderfilter = child.Attributes(1).Value
                    ' Only the first "properties" element is read; each of its child elements
                    ' becomes a parameter named after the element with its inner text as value, so
                    ' an element title with text Orders gives title=Orders.
                    For Each propertychild In child.ChildNodes
                        If propertychild.Name = "properties" Then
                            For Each props In propertychild.ChildNodes
                                proparray.Item(props.Name) = props.InnerText
                            Next
                            Exit For
                        End If
                    Next
                    ' Reset for each element so a failed creation cannot reuse the previous
                    ' folder.
                    folderobj = Nothing
                    ' Unlike the database loader, no license or add-in hook is applied, and the
                    ' class is looked up with Type.GetType, which without an assembly name
                    ' searches only the calling assembly and mscorlib.
                    Dim foldername As String = Me.GetType.Namespace + "." + folderclass _
                        , folderid As String = If(proparray.Item("id") Is Nothing, "??", proparray.Item("id")).ToString _
                        , foldertitle As String = If(proparray.Item("title") Is Nothing, "??", proparray.Item("title")).ToString
#Disable Warning IDE0075 ' Bedingten Operator vereinfachen
                    If Type.GetType(foldername, False, True) Is Nothing Then
                        CERPTracing.GetInstance.Trace("Folder: Die angegebene Ordnerklasse '" + folderclass + "' für den zu erstellenden Ordner '" + foldertitle + "' (id=" + folderid + ") wurde nicht gefunden. Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                    Else
                        Dim params(1) As Object
                        Try
                            params(0) = proparray
                            params(1) = folderfilter
                            Dim o As Object = Activator.CreateInstance(Type.GetType(foldername, False, True), Reflection.BindingFlags.CreateInstance, Nothing, params, Nothing)
                            folderobj = DirectCast(o, FolderBase)
                        Catch reflECT As Reflection.TargetInvocationException
                            Dim errortext As String = ""
                            If Not reflECT.InnerException Is Nothing Then errortext = " (Grund: " + reflECT.InnerException.Message + ")"
                            CERPTracing.GetInstance.Trace("Folder: Bei der Erstellung des Ordners '" + foldertitle + "' (id=" + folderid + ") der Klasse '" + folderclass + "' wurde folgender Aufrufzielfehler (Konstruktor) zurückgegeben: " + reflECT.Message + errortext + ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                        Catch memEx As System.MissingMethodException
                            CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" + foldertitle + "' (id=" + folderid + ") der Klasse '" + folderclass + "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " + memEx.Message + ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                        Catch typeLoadEx As TypeLoadException
                            CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" + foldertitle + "' (id=" + folderid + ") der Klasse '" + folderclass + "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " + typeLoadEx.Message + ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                        Catch methodAccess As System.MethodAccessException
                            CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" + foldertitle + "' (id=" + folderid + ") der Klasse '" + folderclass + "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " + methodAccess.Message + ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                        Catch ex As Exception
                            CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" + foldertitle + "' (id=" + folderid + ") der Klasse '" + folderclass + "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " + ex.Message + ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", CERPTracing.TraceLevels.Warning, 1, False)
                        End Try
                    End If
#Enable Warning IDE0075 ' Bedingten Operator vereinfachen
                    If folderobj IsNot Nothing Then
                        ' Passes its own XML element, so the child builds its subtree from nested
                        ' node elements before it is added.
                        folderobj.LoadResources(child, LogIndent)
                        ' QuickStart is read from the LocalMachine registry for each folder
                        ' created, defaulting to True; only an explicit False initializes folders
                        ' during loading.
                        If CBool(CERPRegistry.GetValue("", "QuickStart", True, CERPRegistry.Hives.LocalMachine)) = False Then folderobj.InitializeFolder()
                        m_SubFolders.Add(folderobj)
                    End If
                End If
            Next
        End Sub

        Protected Overridable Sub ReplaceFolderClassesByLicense(ByRef FolderClassName As String)
        End Sub

        Protected Overridable Sub ReplaceFolderClassesByAddIns(ByRef FolderAssembly As Reflection.Assembly, ByRef FolderClassNamespace As String, ByRef FolderClassName As String)
        End Sub

        ''' <summary>
        ''' Adds this folder and then its subtree as nodes, using FolderID as the node key and
        ''' FolderTitle as text; the view settings are reapplied at every level of the recursion.
        ''' </summary>
        Public Overridable Sub CreateTree(ByVal tree As TreeView, ByVal parent As TreeNode, Optional ByVal FilterFolder As String = "")
            tree.ShowRootLines = False
            tree.ShowLines = False
            tree.ItemHeight = 20
            tree.HotTracking = True
            Dim cnode As TreeNode = Nothing
            tree.ShowNodeToolTips = True
            ' With a non-empty FilterFolder, a node is made only when FilterFolder contains this
            ' folder's non-empty FolderFilter, ignoring case, so FilterFolder "sales,stock" shows
            ' a folder with filter "sales". A folder that is not shown leaves cnode Nothing, and
            ' its subfolders are then added as root nodes.
            If FilterFolder = "" Or (FilterFolder.ToLower.Contains(Me.FolderFilter.ToLower) And Me.FolderFilter.Length > 0) Then
                If (parent Is Nothing) Then
                    ' Root nodes treat a numeric "icon" as an integer image index, defaulting to 0,
                    ' and any other icon as an image key. Child nodes use it as an image key, defaulting to
                    ' "Folder".
                    If m_Parameters.Item("icon") Is Nothing OrElse IsNumeric(m_Parameters.Item("icon")) Then
                        cnode = tree.Nodes.Add(Me.FolderID, Me.FolderTitle, CInt(If(m_Parameters.Item("icon") Is Nothing, 0, m_Parameters.Item("icon")).ToString), CInt(If(m_Parameters.Item("icon") Is Nothing, 0, m_Parameters.Item("icon")).ToString))
                    Else
                        cnode = tree.Nodes.Add(Me.FolderID, Me.FolderTitle, m_Parameters.Item("icon").ToString, m_Parameters.Item("icon").ToString)
                    End If
                Else
                    cnode = parent.Nodes.Add(Me.FolderID, Me.FolderTitle, If(m_Parameters.Item("icon") Is Nothing, "Folder", m_Parameters.Item("icon")).ToString, If(m_Parameters.Item("icon") Is Nothing, "Folder", m_Parameters.Item("icon")).ToString)
                    ' The description becomes the tooltip, and a graytext value above 0 grays the
                    ' text; a non-numeric graytext makes CInt throw.
                    If m_Parameters.Contains("description") Then cnode.ToolTipText = m_Parameters.Item("description").ToString
                    If CInt(If(m_Parameters.Item("graytext") Is Nothing, 0, m_Parameters.Item("graytext")).ToString) > 0 Then cnode.ForeColor = System.Drawing.SystemColors.GrayText
                End If
                CERPTracing.GetInstance.Trace("Folder: Ein Symbol für den Ordner " + Me.FolderIdentification + " wurde im Strukturansichts-Steuerelement '" + tree.Name + "' mit dem Handle=" + CStr(CInt(tree.Handle)) + " erzeugt.", CERPTracing.TraceLevels.Debug, 1, False)
            End If
            Dim folder As FolderBase
            For Each folder In m_SubFolders
                folder.CreateTree(tree, cnode, FilterFolder)
            Next
            ' Root nodes are expanded after their children exist; any node whose "expanded"
            ' parameter CBool reads as True is expanded as well.
            If (parent Is Nothing) And (cnode IsNot Nothing) Then cnode.Expand()
            If CBool(If(m_Parameters.Item("expanded") Is Nothing, False, m_Parameters.Item("expanded"))) And (cnode IsNot Nothing) Then cnode.Expand()
        End Sub

        ''' <summary>
        ''' Erstellt den Strukturbaum
        ''' </summary>
        Public Overridable Sub CreateTreeEx(ByVal tree As TreeView, ByVal parent As TreeNode, Optional ByVal FilterFolder As String = "")
            tree.ShowRootLines = False
            tree.ShowLines = False
            tree.ItemHeight = 20
            tree.HotTracking = True
            Dim cnode As TreeNode = Nothing
            tree.ShowNodeToolTips = True

            ' The filter test is the reverse of CreateTree: here this folder's FolderFilter must
            ' contain FilterFolder, so FolderFilter "sales,stock" is shown for FilterFolder
            ' "sales".
            If FilterFolder = "" Or (Me.FolderFilter.ToLower.Contains(FilterFolder.ToLower) And Me.FolderFilter.Length > 0) Then
                'treenode anlegen, oder wenn vorhanden holen
                If (parent Is Nothing) Then
                    'Neuen Knoten anlegen, wenn er nicht existiert
                    If (tree.Nodes.Find(Me.FolderID, False)).Length = 0 Then
                        cnode = tree.Nodes.Add(Me.FolderID, _
                                                Me.FolderTitle, _
                                               If(m_Parameters.Item("icon") Is Nothing, "Folder", m_Parameters.Item("icon")).ToString, _
                                               If(m_Parameters.Item("icon") Is Nothing, "Folder", m_Parameters.Item("icon")).ToString)
                        ' The Tag holds the key text that SortNodes orders by.
                        cnode.Tag = Me.FolderKey

                    Else
                        'Neuen Knoten holen, wenn er existiert 
                        cnode = tree.Nodes.Find(Me.FolderID, False)(0)
                        ' An existing node with this ID is reused and only its text refreshed; its
                        ' image, tag, tooltip and color keep their earlier values, so calling this
                        ' again on the same tree updates nodes instead of duplicating them.
                        cnode.Text = Me.FolderTitle
                    End If

                Else
                    ' Find with searchAllChildren False looks only at the direct children of
                    ' parent.
                    If (parent.Nodes.Find(Me.FolderID, False)).Length = 0 Then
                        cnode = parent.Nodes.Add(Me.FolderID, _
                                                 Me.FolderTitle, _
                                                If(m_Parameters.Item("icon") Is Nothing, "Folder", m_Parameters.Item("icon")).ToString, _
                                              If(m_Parameters.Item("icon") Is Nothing, "Folder", m_Parameters.Item("icon")).ToString)
                        cnode.Tag = Me.FolderKey
                        If m_Parameters.Contains("description") AndAlso m_Parameters.Contains("description").ToString.Length > 0 Then cnode.ToolTipText = m_Parameters.Item("description").ToString
                        If CInt(If(m_Parameters.Item("graytext") Is Nothing, 0, m_Parameters.Item("graytext")).ToString) > 0 Then cnode.ForeColor = System.Drawing.SystemColors.GrayText
                    Else
                        'Neuen Knoten holen, wenn er existiert 
                        cnode = parent.Nodes.Find(Me.FolderID, False)(0)
                        cnode.Text = Me.FolderTitle
                    End If
                    ' Only the child branch traces, and it does so for reused nodes as well as new
                    ' ones.
                    CERPTracing.GetInstance.Trace("Folder: Ein Symbol für den Ordner " + Me.FolderIdentification + " wurde im Strukturansichts-Steuerelement '" + tree.Name + "' mit dem Handle=" + CStr(CInt(tree.Handle)) + " erzeugt.", CERPTracing.TraceLevels.Debug, 1, False)
                End If
            End If

            Dim folder As FolderBase
            ' Collects the IDs of all current subfolders, whether or not the filter showed them,
            ' to decide which existing child nodes are stale.
            Dim FolderIDliste As New List(Of String)

            For Each folder In m_SubFolders
                folder.CreateTreeEx(tree, cnode, FilterFolder)
                FolderIDliste.Add(folder.FolderID)
            Next

            ' The prune-and-sort pass over cnode's children runs five times. Each pass removes
            ' child nodes whose Name is not a current subfolder ID, removing the first node with
            ' that name found anywhere in the tree, and then sorts the remaining children by Tag.
            For ixxx = 1 To 5
                If cnode IsNot Nothing Then

                    For Each tn As TreeNode In cnode.Nodes
                        If tn IsNot Nothing Then

                            If FolderIDliste.Contains(tn.Name) Then
                                'Unterordner ist in der Liste vorhanden, weitersuchen
                            Else
                                'Der Unterordner fehlt in der Ordnerliste, löschen
                                If (tree.Nodes.Find(tn.Name, True)).Length > 0 Then
                                    tree.Nodes.Remove((tree.Nodes.Find(tn.Name, True)(0)))
                                End If
                            End If
                        End If

                    Next

                    'Alphabetisch, nach Key sortieren

                    Call SortNodes(cnode.Nodes, True)
                End If
            Next

            If (parent Is Nothing) And (cnode IsNot Nothing) Then cnode.Expand()
            If CBool(If(m_Parameters.Item("expanded") Is Nothing, False, m_Parameters.Item("expanded"))) And (cnode IsNot Nothing) Then cnode.Expand()

        End Sub


        ''' <summary>
        ''' Exchange sort: for each position n1 it scans from the last node down to n1+1 and swaps
        ''' any node whose Tag is out of order with the one at n1. Tags are compared as strings with
        ''' the culture-sensitive String.CompareTo, so key "10" sorts before "9". Nodes with a
        ''' Nothing Tag are never compared and keep their positions.
        ''' </summary>
        Public Sub SortNodes(ByVal NodesCollection As TreeNodeCollection, Optional ByVal Ascending As Boolean = True)


            Dim n1 As Integer, n2 As Integer 'Declaration of varibals
            Dim NodeX As TreeNode, NodeY As TreeNode

            ' The loop runs to Count inclusive; in that last pass n2 starts equal to n1, so the
            ' While body does not run and no item is read out of range.
            For n1 = 0 To NodesCollection.Count
                n2 = NodesCollection.Count 'Sets upper node also needed in the last iteration
                While n2 > n1
                    n2 -= 1 'Decrement upper node
                    NodeX = NodesCollection.Item(n1)
                    NodeY = NodesCollection.Item(n2)
                    If NodeX.Tag IsNot Nothing AndAlso NodeY.Tag IsNot Nothing Then
                        'umstellung wg. versionsvergleich 
                        Dim compareResult As Integer = CType(NodeX.Tag, String).CompareTo(CType(NodeY.Tag, String))
                        If (Ascending And compareResult > 0) OrElse (Not Ascending And compareResult < 0) Then 'Test if lower node is higher in list according to ascending/descending sorting
                            With NodesCollection
                                ' Both nodes are removed and reinserted swapped; since n1 is below
                                ' n2, inserting at n1 first restores the indexes, so the second
                                ' insert lands at n2.
                                .Remove(NodeX)
                                .Remove(NodeY)
                                .Insert(n1, NodeY)
                                .Insert(n2, NodeX)
                            End With

                        End If
                    End If

                End While
            Next


        End Sub

        ''' <summary>
        ''' OnShow runs first, and its base version initializes the folder; the direct call to the
        ''' tick handler refreshes the menu at once instead of after the first 100 ms.
        ''' </summary>
        Public Sub Show()
            OnShow()
            m_UpdateMenuTimer.Interval = 100
            m_UpdateMenuTimer.Start()
            m_UpdateMenuTimer_Tick(Nothing, Nothing)
        End Sub

        Public Sub Hide(Optional DontSaveMenuSettings As Boolean = False)
            ' collapseonhide is read with Val, so "1" or "1abc" triggers OnCollapseOnHide, while
            ' "2" or "yes", for which Val gives 0, does not.
            If m_Parameters.ContainsKey("collapseonhide") Then
                If CInt(Val(m_Parameters.Item("collapseonhide"))) = 1 Then
                    OnCollapseOnHide()
                End If
            End If

            OnHide(DontSaveMenuSettings)
        End Sub

        Protected Overridable Sub OnCollapseOnHide()

        End Sub

        ''' <summary>
        ''' An override that does not call this base version skips the one-time InitializeFolder
        ''' call that Show relies on.
        ''' </summary>
        Public Overridable Sub OnShow()
            InitializeFolder()
        End Sub
        Public Overridable Sub OnHide(Optional DontSaveMenuSettings As Boolean = False)
            ' Thread.Abort raises ThreadAbortException in the worker, which ReadDataInternal
            ' catches and resets before running its Finally block.
            If m_ReadOperationRunning Then m_threadRead.Abort()
            m_UpdateMenuTimer.Stop()
        End Sub

        Public Overridable Sub Focus()
        End Sub

        ''' <summary>
        ''' Wired to the timer through Handles; Show also calls it directly with Nothing arguments,
        ''' which it ignores.
        ''' </summary>
        Private Sub m_UpdateMenuTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_UpdateMenuTimer.Tick
            UpdateMenu()
        End Sub

        Public Sub UpdateMenu()
            m_isupdatingmenu = True
            UpdateMenuInternal()
            m_isupdatingmenu = False
        End Sub

        Protected Overridable Sub UpdateMenuInternal()

        End Sub
#End Region
#Region "Read Data"

        ''' <summary>
        ''' Diese Function ist zu überschreiben, um in den Ordnern die Anzeige der jeweiligen Daten abzufragen und zur erstellen
        '''	</summary>
        Public Overridable Sub ShowData()
            ' Refuses with a warning trace while a read is running, so this path starts at most
            ' one worker per folder at a time.
            If m_ReadOperationRunning Then
                CERPTracing.GetInstance.Trace("Folder: Der Ordner " + Me.FolderIdentification + " kann keine Datenleseoperation starten, da bereits eine Datenleseoperation ausgeführt wird.", CERPTracing.TraceLevels.Warning, 1, False)
                Exit Sub
            End If
            CERPTracing.GetInstance.Trace("Folder: Für den Ordner " + Me.FolderIdentification + " wird eine asynchrone Datenleseoperation durchgeführt.", CERPTracing.TraceLevels.Information, 1, False)
            m_threadRead = New System.Threading.Thread(AddressOf ReadDataInternal)
            m_threadRead.Name = "FolderRead (" + Me.FolderIdentification + ")"
            ' The flag is set before Start, so a second ShowData call arriving before the worker
            ' runs is already refused.
            m_ReadOperationRunning = True
            m_threadRead.Start()
            ' ShowDataInternal runs on the calling thread at the same time as the worker, so it
            ' cannot rely on ReadData having finished; completion is signalled through
            ' ReadDataFinished.
            ShowDataInternal()
        End Sub

        Protected Overridable Sub ShowDataInternal()

        End Sub

        ''' <summary>
        ''' Liest die Daten für den zum Anzeigen benötigten Ordner (in einem eigenen Thread und in der Regel mit asynchronem Zugriff auf den Server). Für die Darstellung ist ein BackgroundWorker.DoWork- Ereignis zu implementieren. Diese Funktion startet eine Datenabfragethread und löst sofort ReaProgess-Ereignisse aus, die z.B. zur Progressbar-Aktualisierung in der Statusbar benötigt werden.
        ''' </summary>
        Protected Overridable Sub ReadDataInternal()
            Try
                ' The flag is set by ShowData before the thread starts and again here. ShowData checks it to refuse a
                ' second read, and the Finally block clears it.
                m_ReadOperationRunning = True
                ' StartReading makes the base OnReadProgress launch the stepper thread.
                OnReadProgress(FolderReadStatus.StartReading, 0, Nothing)
                ReadData()
                CERPTracing.GetInstance.Trace("Folder: Die asynchrone Datenleseoperation für den Ordner " + Me.FolderIdentification + " wurde abgeschlossen.", CERPTracing.TraceLevels.Debug, 1, False)
            Catch nullex As NullReferenceException
                CERPTracing.GetInstance.Trace("Folder: Die asynchrone Datenleseoperation für den Ordner " + Me.FolderIdentification + " konnte nicht fehlerfrei abgeschlossen werden. Die Fehlerbeschreibung war: " + nullex.Message, CERPTracing.TraceLevels.Warning, 1, False)
                OnReadProgress(FolderReadStatus.ReadError, 0, nullex)
            Catch tae As Threading.ThreadAbortException
                ' ResetAbort stops the abort from OnHide being raised again, so the thread ends
                ' normally; the Finally block still runs ReadDataFinished and EndReading because
                ' the flag is still set.
                Threading.Thread.ResetAbort()
            Catch ex As Exception
                CERPTracing.GetInstance.Trace("Folder: Die asynchrone Datenleseoperation für den Ordner " + Me.FolderIdentification + " konnte nicht fehlerfrei abgeschlossen werden. Die Fehlerbeschreibung war: " + ex.Message, CERPTracing.TraceLevels.Warning, 1, False)
                OnReadProgress(FolderReadStatus.ReadError, 0, ex)
            Finally
                ' These steps run on the worker thread, not the UI thread, so overrides of
                ' ReadDataFinished and UpdateStatusBar that touch controls must marshal to the UI
                ' thread. If the flag was cleared elsewhere, none of them run, including the
                ' EndReading that stops the stepper.
                If m_ReadOperationRunning Then
                    ReadDataFinished()
                    UpdateStatusBar()
                    OnReadProgress(FolderReadStatus.EndReading, 0, Nothing)
                    m_ReadOperationRunning = False
                End If
            End Try
        End Sub

        Protected Overridable Sub UpdateStatusBar()

        End Sub

        ''' <summary>
        ''' Wenn der Ordner Daten liest, um sie anzuzeigen wird dieses Ereignis ausgelöst, um u.A. die Progressbar in der Statusleiste zu aktualisieren
        ''' 	</summary>
        Public Overridable Sub OnReadProgress(ByVal status As FolderReadStatus, Optional ByVal progress As Double = 0, Optional ByVal ex As System.Exception = Nothing)
            ' The base version starts a stepper thread on StartReading and cancels it on
            ' EndReading, while Reading and ReadError do nothing here. Reading calls arrive on the
            ' stepper thread, so overrides that update a progress bar run off the UI thread.
            Select Case status
                Case FolderReadStatus.StartReading
                    Dim ss As New System.Threading.Thread(AddressOf ReadingProgressStepper)
                    ss.Name = "ReadingProgessStepper (" + Me.FolderIdentification + ")"
                    ' Cleared before Start so the new stepper does not see a True left over from
                    ' the previous read's EndReading.
                    m_ThreadReadingProgressStepperCancelled = False
                    ss.Start()
                Case FolderReadStatus.EndReading
                    m_ThreadReadingProgressStepperCancelled = True
            End Select

        End Sub

        ''' <summary>
        ''' Ruft bei der Datenleseoperation des Ordners in einer Dauerschleife, bis die Datenleseoperation abgeschlossen ist, das ReadProgress-Ereignis auf, das z.B. zur Aktualisierung der Progressbar benötigt wird
        ''' 	</summary>
        Private Sub ReadingProgressStepper()
            ' Each step adds 5 times log10(100 / progress): from 1 it goes to 11, then about 15.8,
            ' then about 19.8, so the value moves fast early and slows as it nears 100. It is
            ' capped at 99 and sent every 20 ms until EndReading sets the cancel flag.
            Dim progress As Double = 1.0
            Do
                progress += 5 * System.Math.Log10(100 / progress)
                If progress > 99 Then progress = 99
                OnReadProgress(FolderReadStatus.Reading, progress, Nothing)
                System.Threading.Thread.Sleep(20)
            Loop Until m_ThreadReadingProgressStepperCancelled
        End Sub

        ''' <summary>
        ''' Diese Function ist zu überschreiben, um Daten im Ordner zu lesen (in einem eigenen Thread).
        '''	</summary>
        Public Overridable Sub ReadData()

        End Sub

        ''' <summary>
        ''' Diese Function ist zu überschreiben, um Aktionen nach dem Lesen der Daten auszuführen (in der GUI bzw. im Fenster. Kann z.B. die Statusbar aktualisieren).
        '''	</summary>
        Public Overridable Sub ReadDataFinished()

        End Sub
        ''' <summary>
        ''' Diese Function ist zu überschreiben, um die Darstellung bei Ändeung der Fenstergröße neu zu zeichnen
        '''	</summary>
        Public Overridable Sub Resize()

        End Sub
#End Region
#Region "Functions"

        ''' <summary>
        ''' Sucht einen Ordner in diesem Ordner und seinen Unterordnern
        '''	</summary>
        ''' <param name="ID">Ordner ID</param>
        ''' <returns>gesuchter Ordner</returns>
        Public Function FindFolder(ByVal ID As String) As FolderBase
            Dim folder As FolderBase
            Dim foldersearchresult As FolderBase

            ' Unlike the other lookups, this tests the folder itself first and then searches
            ' children depth first; the ID comparison is exact and case-sensitive.
            If Me.FolderID = ID Then Return Me

            For Each folder In m_SubFolders
                foldersearchresult = folder.FindFolder(ID)
                If foldersearchresult IsNot Nothing Then Return foldersearchresult
            Next

            Return Nothing
        End Function
#End Region
#Region "Registry Persistence"
        Protected Overridable Sub SaveToRegistry(ByVal key As String, ByVal value As System.IO.MemoryStream)
            ' The subkey is the runtime type's full name minus its first 10 characters. For
            ' example, "Quavitix.CERP.LibControls.Folder" gives "P.LibControls.Folder". The setting
            ' lives in LocalMachine, so it is shared per class by all users of the machine.
            CERPRegistry.SetMemoryStream("Folders\" + MyBase.GetType.ToString.Substring(10), key, value, CERPRegistry.Hives.LocalMachine)
        End Sub
        ''' <summary>
        ''' Writes the string value under the same per-class subkey as the MemoryStream overload.
        ''' </summary>
        Protected Overridable Sub SaveToRegistry(ByVal key As String, ByVal value As String)
            CERPRegistry.SetValue("Folders\" + MyBase.GetType.ToString.Substring(10), key, value, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.LocalMachine)
        End Sub
        Protected Overridable Function LoadFromRegistry(ByVal key As String) As System.IO.MemoryStream
            ' Reads from that same per-class subkey in LocalMachine.
            Return CERPRegistry.GetMemoryStream("Folders\" + MyBase.GetType.ToString.Substring(10), key, CERPRegistry.Hives.LocalMachine)
        End Function

        Public Overridable Sub ResetFolderSettings()
            ' Clears GridSettingsSimple under a subkey that adds the FolderID below the per-class
            ' key used by SaveToRegistry, then does the same for every folder in the subtree.
            LibSystem.CERPRegistry.SetValue("Folders\" + MyBase.GetType.ToString.Substring(10) + "\" + Me.FolderID, "GridSettingsSimple", "", Microsoft.Win32.RegistryValueKind.String, LibSystem.CERPRegistry.Hives.LocalMachine)
            For Each folder As FolderBase In Me.SubFolders
                folder.ResetFolderSettings()
            Next
        End Sub
#End Region
#Region "Menu access"

        Public Overridable Sub SendMenuCommand(ByVal KeyEventArgs As String)
        End Sub

        ''' <summary>
        ''' Returns Nothing when the key is absent; the lookup goes through the key's index in the
        ''' sorted value list, which gives the same value as indexing by key.
        ''' </summary>
        Public Overridable Function GetParameter(ByVal key As String) As Object
            Dim erg As Object = Nothing
            If m_Parameters.ContainsKey(key) Then
                erg = m_Parameters.GetValueList().Item(m_Parameters.IndexOfKey(key))
            End If
            Return erg
        End Function
#End Region
#Region "IDisposable Support"
        Private disposedValue As Boolean ' Dient zur Erkennung redundanter Aufrufe.

        ' Das Objekt verwirft sich selbst.
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' disposedValue makes DisposeDataResources run at most once, on the first
            ' Dispose(True); a call with disposing False also marks the object disposed without
            ' releasing anything.
            If Not Me.disposedValue Then
                If disposing Then
                    DisposeDataResources()
                End If
            End If
            Me.disposedValue = True
        End Sub


        Public Overridable Sub DisposeDataResources()

        End Sub

        ' Visual Basic fügt diesen Code hinzu, um das Verwerfen durch den Dispose-Vorgang richtig zu implementieren.
        Public Overridable Sub Dispose() Implements IDisposable.Dispose
            ' Ändern Sie diesen Code nicht. Fügen Sie Bereinigungscode in der obigen Dispose(disposing As Boolean)-Methode hinzu.
            Dispose(True)
            ' SuppressFinalize tells the runtime not to run a finalizer for this object after an
            ' explicit Dispose.
            GC.SuppressFinalize(Me)
        End Sub
#End Region
    End Class


End Namespace
