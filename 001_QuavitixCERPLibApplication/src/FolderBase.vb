Option Explicit On

Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase
Imports System.Reflection
Imports Quavitix.CERP.LibDatabase.Sql
Imports System.Threading
Imports System.Runtime.CompilerServices
Imports System.Globalization

Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports System.ComponentModel


<ClassVersion("Folder Base Class", 5, 0, 4500, "", "", "")>
Partial Public Class FolderBase
    Implements IAppearanceCustom
    Implements IContentUpdatable

    'Basisklasse für das Framework.
    Protected m_folderusagemode As FolderUsageModes = FolderUsageModes.ApplicationNavigation
    ''' <summary>
    ''' AsyncFolderReadDataFinished holds this True across both UI-thread calls of the data
    ''' handoff.
    ''' </summary>
    Protected m_suspenditemtracking As Boolean = False 'Wird immer dann gesetzt, wenn ein Object angelegt wird, ohne dass dieses über das Tracking-Event der Anwendung bekanntgegeben werden soll
    Protected m_isdynamic As Boolean = False 'Wird via Property gesetzt. Kennzeichnet, ob ein Ordner dynamisch angelegt wurde
    Protected m_isvisible As Boolean = False 'Wird gesetzt, wenn der Ordner angezeigt wird
    Public ReadOnly Property FolderUsageMode() As FolderUsageModes
        Get
            Return m_folderusagemode
        End Get
    End Property

    ''' <summary>
    ''' Parameterliste des Ordners (z.B. id, title, key, icon).
    ''' </summary>
    ''' <remarks></remarks>
    Protected m_Parameters As SortedList
    Protected m_SubFolders As New System.Collections.ObjectModel.Collection(Of FolderBase)
    Public ReadOnly Property Parameters() As SortedList
        Get
            Return m_Parameters
        End Get
    End Property

    Public ReadOnly Property SubFolders() As System.Collections.ObjectModel.Collection(Of FolderBase)
        Get
            Return m_SubFolders
        End Get
    End Property

    Protected m_IsControlsCreated As Boolean = False

    Public ReadOnly Property FolderTitle() As String
        Get
            ' Missing entries fall back to "??" for title and id, and to "0" for the key.
            ' FindFolder and the tree node key both use FolderID.
            Return (If(m_Parameters("title") Is Nothing, "??", m_Parameters("title"))).ToString
        End Get
    End Property
    Public ReadOnly Property FolderKey() As String
        Get
            Return (If(m_Parameters("key") Is Nothing, "0", m_Parameters("key"))).ToString
        End Get
    End Property
    Public ReadOnly Property FolderID() As String
        Get
            Return (If(m_Parameters("id") Is Nothing, "??", m_Parameters("id"))).ToString
        End Get
    End Property

    Public ReadOnly Property FolderIdentification() As String
        Get
            ' Example: "'Ordner' (ID=0, Ordnertyp 'Quavitix.CERP.LibApplication.FolderX')".
            Return "'" & FolderTitle & "' (ID=" & FolderID & ", Ordnertyp '" & Me.GetType.ToString & "')"
        End Get
    End Property

    Public Overridable ReadOnly Property FolderUserInterfaceName() As String
        Get
            Return "uiFolder"
        End Get
    End Property

    Protected m_folderfilter As String = ""
    Public ReadOnly Property FolderFilter() As String
        Get
            Return m_folderfilter
        End Get
    End Property

    Private m_FoldersToLoad As Integer
#Region "Oeffentliche Properties"
    Public Property FoldersToLoad() As Integer
        Get
            Return m_FoldersToLoad
        End Get
        Set(ByVal value As Integer)
            m_FoldersToLoad = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt an, in welchen Editionen dieser Ordner zur Verfügung stehen soll.
    ''' </summary>
    ''' <value>Zeichenkette. Verschiedene Editionsgrade (Mini, Standard, Advanced) müssen durch Kommata (,) getrennt werden.</value>
    ''' <remarks>Nur, wenn dieser Zeichenketten-String einen Eintrag enthält, der mit der Edition der Anwendung übereinstimmt, wird ein Ordner in die Ordnerliste geladen. Standardmäßig sind alle Editionen vorgesehen. </remarks>
    Public Overridable ReadOnly Property AllowedInEditions() As String
        Get
            Return "Mini, Advanced, Standard"
        End Get
    End Property

    Private m_iscontainer As Boolean = False
    Public ReadOnly Property IsContainer() As Boolean
        Get
            Return m_iscontainer
        End Get
    End Property

    Private m_ReadOperationRunning As Boolean
    Public ReadOnly Property ReadOperationRunning() As Boolean
        Get
            Return m_ReadOperationRunning
        End Get
    End Property

#End Region

    Public Overridable ReadOnly Property FolderClassName() As String
        Get
            'Wird als zusätzlicher Identifikator genutzt, wenn
            'Lese/Schreibvorgänge in der Ressourcentabelle angestossen werden
            Return Me.GetType.Name
        End Get
    End Property

    Public Overridable ReadOnly Property FolderInternalName() As String
        Get
            'Wird als namentlicher Identifikator in Registry etc. benötigt
            Return "folder"
        End Get
    End Property

    ''' <summary>
    ''' Holds the folder being created from the current row in LoadSubfoldersInternal.
    ''' </summary>
    Protected WithEvents SubFolder As FolderBase = Nothing


    Protected m_unreaditems As Integer = 0
    ''' <summary>
    ''' Unread Items
    ''' </summary>
    ''' <remarks>Gibt die Anzahl der ungelesenen Einträge zurück.</remarks>
    Public Overridable ReadOnly Property UnreadItems As Integer
        Get
            Return m_unreaditems
        End Get
    End Property


#Region "Oeffentliche Ordnereigenschaften"
    ''' <summary>
    ''' Gibt an, ob dieser Ordner der aktuell angezeigte Ordner ist.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable ReadOnly Property IsCurrentFolder() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property IsControlsCreated() As Boolean
        Get
            Return m_IsControlsCreated
        End Get
    End Property

    Public Function IsCreated() As Boolean Implements IContentUpdatable.IsCreated
        Return m_IsControlsCreated
    End Function

    Protected m_readdatapending As Boolean = False
    Protected m_readdataexception As Exception = Nothing
    Protected m_showreadprogress As Boolean = True

    ''' <summary>
    ''' OnCreateControls must assign this and OnDisposeControls clears it.
    ''' </summary>
    Protected m_folderctl As FolderControlBase

    Protected m_folderhost As IFolderHost
    Public Sub SetFolderHost(ByVal host As IFolderHost)
        m_folderhost = host
    End Sub

#End Region

#Region "Konstruktoren"


    Public Sub New(Optional ByVal folderFilter As String = "")
        Dim dic As New SortedList
        dic.Item("id") = 0
        dic.Item("title") = "Ordner"
        m_Parameters = dic
        m_folderfilter = folderFilter

        ' A folder counts as a container only when its runtime type is exactly the class named
        ' Folder in its own namespace, looked up in its own assembly.
        If Me.GetType() Is Me.GetType().Assembly.GetType(Me.GetType().Namespace & ".Folder") Then
            m_iscontainer = True
        End If

        'Logausgabe
        Dim obj As DictionaryEntry
        Dim key As String = ""
        For Each obj In Parameters
            key &= CStr(obj.Key) & "=" & System.Convert.ToString(obj.Value) & ", "
        Next
        ' Cuts the trailing ", ". With the defaults this logs "id=0, title=Ordner", since
        ' SortedList orders the keys.
        key = key.Substring(0, key.Length - 2)
        CERPTracing.GetInstance.Trace("Folder: Der Ordner " & FolderIdentification & " wurde erzeugt. Die Ordnerparameter sind '" & key & "'", LibSystem.CERPTracing.TraceLevels.Debug, 1, False)

    End Sub

    Public Sub New(ByVal Parameters As SortedList, ByVal folderfilter As String)
        ' The list is kept by reference, so changes the caller makes later show up here. A
        ' list without an id entry makes FolderID return "??".
        m_Parameters = Parameters
        m_folderfilter = folderfilter

        If Me.GetType() Is Me.GetType().Assembly.GetType(Me.GetType().Namespace & ".Folder") Then
            m_iscontainer = True
        End If

        'Logausgabe
        Dim obj As DictionaryEntry
        Dim key As String = ""
        For Each obj In Parameters
            key &= CStr(obj.Key) & "=" & System.Convert.ToString(obj.Value) & ", "
        Next
        ' The passed list must hold at least one entry, otherwise Substring gets a negative
        ' length and throws.
        key = key.Substring(0, key.Length - 2)
        CERPTracing.GetInstance.Trace("Folder: Der Ordner " & FolderIdentification & " wurde erzeugt. Die Ordnerparameter sind '" & key & "'", LibSystem.CERPTracing.TraceLevels.Debug, 1, False)
    End Sub
    ''' <summary>
    ''' Legt einen Ordner mit den angegebenen Grundparametern an. Fehlende Einträge
    ''' werden in der Parameterliste ergänzt.
    ''' </summary>
    ''' <param name="id"></param>
    ''' <param name="key"></param>
    ''' <param name="title"></param>
    ''' <param name="icon"></param>
    ''' <param name="p"></param>
    ''' <param name="folderfilter"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal id As Integer, ByVal key As String, ByVal title As String, ByVal icon As Integer, Optional ByVal p As SortedList = Nothing, Optional ByVal folderfilter As String = "")


        If p Is Nothing Then
            p = New SortedList
        End If
        m_Parameters = p
        ' Entries already present in p win over the separate arguments, so an id inside p
        ' overrides the id argument.
        If Not m_Parameters.ContainsKey("title") Then
            m_Parameters.Add("title", title)
        End If
        If Not m_Parameters.ContainsKey("key") Then
            m_Parameters.Add("key", key)
        End If
        If Not m_Parameters.ContainsKey("id") Then
            m_Parameters.Add("id", id)
        End If
        If Not m_Parameters.ContainsKey("icon") Then
            m_Parameters.Add("icon", icon)
        End If


        m_folderfilter = folderfilter

        If Me.GetType() Is Me.GetType().Assembly.GetType(Me.GetType().Namespace & ".Folder") Then
            m_iscontainer = True
        End If

        'Logausgabe
        Dim obj As DictionaryEntry
        Dim keyname As String = ""
        For Each obj In Parameters
            keyname &= CStr(obj.Key) & "=" & System.Convert.ToString(obj.Value) & ", "
        Next
        keyname = keyname.Substring(0, keyname.Length - 2)
        CERPTracing.GetInstance.Trace("Folder: Der Ordner " & FolderIdentification & " wurde erzeugt. Die Ordnerparameter sind '" & keyname & "'", LibSystem.CERPTracing.TraceLevels.Debug, 1, False)
    End Sub
#End Region

#Region "Klonen und Design"


    ''' <summary>
    ''' Creates a new folder of the same class name under namespace ns, handing it this folder's
    ''' parameters and filter. Returns Nothing after logging on any failure, so callers must
    ''' check the result.
    ''' </summary>
    Public Function Clone(ByVal ns As String) As Object 'Returns FolderBase

        Dim vasm As Assembly = Me.GetType.Assembly
        Dim folder_id As String = (If(Parameters("id") Is Nothing, "??", Parameters("id"))).ToString
        Dim folder_title As String = (If(Parameters("title") Is Nothing, "??", Parameters("title"))).ToString
        Dim typename As String = ns & "." & FolderClassName
        If typename.Length > 0 Then
            Dim vt As Type = vasm.GetType(typename, False, True)
            If vt Is Nothing Then
                'Der Ordner bzw. die Ordnerklasse wurde nicht gefunden oder stammt aus
                'einer in dieser Anwendung nicht verfügbaren Erweiterung (Add-In). In beiden
                'Fällen kann der Ordner nicht erzeugt werden.

                'Auslesen der Add-Ins zum Vergleich der Namensräume für die Ordnerklassen
                For Each addin As AddInMaster In CERPApplication.Addins
                    'Prüfen, ob ein anderes Add-In Ordnerklassen der im Parameter übergebenen Klasse zur Verfügung stellt.
                    ns = addin.GetType.Namespace
                    typename = ns & "." & FolderClassName
                    vt = vasm.GetType(typename, False, True)
                    If vt IsNot Nothing Then Exit For
                Next
            End If
            If vt Is Nothing Then
                CERPTracing.GetInstance.Trace("Folder: Die angegebene Ordnerklasse '" & FolderClassName & "' für den zu erstellenden Ordner '" & folder_title & "' (id=" & folder_id & ") wurde nicht gefunden. Der Ordner kann nicht erstellt werden. Entweder es wurde ein benötigtes Add-In nicht geladen oder die Ordnerstruktur des aktuellen Benutzers weist Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
            Else
                ' The target class needs a constructor taking a SortedList and a String. This
                ' folder's parameter list instance is passed on.
                Dim args() As Object = {Parameters, FolderFilter}
                Try
                    Return Activator.CreateInstance(vasm.GetType(typename, False, True), BindingFlags.CreateInstance, Nothing, args, Nothing)
                Catch ex As Reflection.TargetInvocationException
                    Dim text As String = ""
                    If ex.InnerException IsNot Nothing Then
                        text = " (Grund: " & ex.InnerException.Message & ")"
                    End If
                    CERPTracing.GetInstance.Trace("Folder: Bei der Erstellung des Ordners '" & folder_title & "' (id=" & folder_id & ") der Klasse '" & FolderClassName & "' wurde folgender Aufrufzielfehler (Konstruktor) zurückgegeben: " & ex.Message & text & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                Catch mme As MissingMethodException
                    CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & folder_title & "' (id=" & folder_id & ") der Klasse '" & FolderClassName & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & mme.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                Catch tle As TypeLoadException
                    CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & folder_title & "' (id=" & folder_id & ") der Klasse '" & FolderClassName & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & tle.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                Catch maec As MethodAccessException
                    CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & folder_title & "' (id=" & folder_id & ") der Klasse '" & FolderClassName & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & maec.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                Catch ex As Exception
                    CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & folder_title & "' (id=" & folder_id & ") der Klasse '" & FolderClassName & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & ex.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                End Try
            End If
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Wenn diese Methode überschrieben ist, kann der Ordner in einem separaten Fenster geöffnet werden.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function OpenInNewWindow() As Form
        ' The base always throws. Callers opening a folder in its own window need a subclass
        ' that overrides this.
        Throw New NotImplementedException("Für diesen Ordner ist das Öffnen in einem separaten Fenster nicht implementiert")
    End Function

    ''' <summary>
    ''' Wenn diese Methode überschrieben ist, kann der Ordner in einem separaten Fenster geöffnet werden.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function OpenInNewWindow(x As Integer, y As Integer, width As Integer, height As Integer, Optional windowguid As String = "") As Form
        Throw New NotImplementedException("Für diesen Ordner ist das Öffnen in einem separaten Fenster nicht implementiert")
    End Function

    ''' <summary>
    ''' Setzt das Aussehen der Ressource
    ''' </summary>
    Protected Overridable Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
    End Sub
    ''' <summary>
    ''' Wird ausgeführt, nachdem ein Modul seine Styles gesetzt hat. Hier kann die Subklasse eigene Anpassungen vornehmen.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
    End Sub


    Public Overridable Sub ResizeBegin()

    End Sub

    Public Overridable Sub ResizeEnd()
    End Sub
#End Region

#Region "Darstellung Ordner"
    Public Overridable Sub Show()
        'Wird ausgeführt, um den Ressourcen-Inhalt zu erzeugen.
        m_folderusagemode = FolderUsageModes.ApplicationNavigation
        InitializeInterface()
        CERPTracing.GetInstance.Trace("Folder: Der Ordner " & FolderIdentification & " wird jetzt angezeigt.", LibSystem.CERPTracing.TraceLevels.Debug, 1, False)

        ' The order is fixed. InitializeInterface prepares data objects, OnCreateControls
        ' builds the controls, and the created flag is set. Then SetInterface places the
        ' controls and OnShow starts loading content.
        OnCreateControls()
        OnCreateControlsFinished()
        SetInterface()
        OnShow()
        CERPAppearance.Set(Me, False)
        m_isvisible = True
    End Sub

    Public Overridable Sub Show(container As Control)
        ' Embedding in a container skips InitializeInterface, so data objects prepared there
        ' do not exist in this mode.
        m_folderusagemode = FolderUsageModes.CustomContainer
        OnCreateControls()
        OnCreateControlsFinished()
        SetInterface(container)

        OnShow()
        CERPAppearance.Set(Me, False)
        m_isvisible = True
    End Sub

#Region "Show-Ereignismethoden überschreiben"
    ''' <summary>
    ''' Anfangsmethode, bei der Datenreferenz-Objekte angelegt werden können, bevor die weiteren Controls erzeugt werden.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub InitializeInterface()
    End Sub

    Protected Overridable Sub OnCreateControls()
        m_folderctl = New FolderEmptyControl
        m_folderctl.Name = "FolderEmptyControl"
        'Ein FolderControlBase muss in der Initialisierung dieser Methode IMMER erzeugt werden.
    End Sub

    Protected Overridable Sub OnCreateControlsFinished()
        ' Overrides must call the base. Otherwise IsControlsCreated stays False and background
        ' reads never hand their data to the UI.
        m_IsControlsCreated = True
    End Sub

    Protected Overridable Sub SetInterface()
    End Sub

    Protected Overridable Sub SetInterface(container As Control)
        'Muss überschrieben werden, damit Controls allgemein in das Ordner-Steuerelement eingebunden werden können
        Dim l As New Label With {
            .Location = New Point(10, 10),
            .Text = "Der Ordnertyp " & FolderClassName & " unterstützt keine Einbettung in Controls"
        }
        ' Existing controls are removed from the container, not disposed.
        container.Controls.Clear()
        container.Controls.Add(l)

    End Sub

    Protected Overridable Sub OnShow()
        'Eine Anleitung für das Laden von Inhalten im Hintergrund findet sich hier:
        'https://support.microsoft.com/en-us/kb/301470
    End Sub
#End Region

    Public Overridable Sub SetFocus()

    End Sub
    ''' <summary>
    ''' Blendet den Ordner aus und gibt Steuerelemente und Datenressourcen frei.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Hide()
        m_folderusagemode = FolderUsageModes.NotShown
        ' Hide does not stop a running read thread; it only clears the pending flag. The
        ' thread notices through IsControlsCreated, which is reset below.
        If m_ReadDataThread IsNot Nothing Then
            If m_ReadOperationRunning Then
                m_readdatapending = False
            End If
        End If
        ' Controls are released before data resources, and the created flag is reset in
        ' between. A read that finishes after this point therefore skips its UI handoff.
        OnHide()
        OnDisposeControls()
        OnDisposeControlsFinished()
        OnDisposeDataResources()
        m_isvisible = False
    End Sub
    ''' <summary>
    ''' Pendant zur OnShow Methode. Sie wird dann aufgerufen, wenn Hide() aufgerufen wird.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub OnHide()

    End Sub
    Protected Overridable Sub OnDisposeControlsFinished()
        m_IsControlsCreated = False
    End Sub
    ''' <summary>
    ''' Wird aufgerufen, um die angezeigten Steuerelemente freizugeben.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub OnDisposeControls()
        m_folderctl = Nothing
    End Sub
#End Region

#Region "Folder Daten laden, speichern, zurücksetzen"
    ''' <summary>
    ''' Wird aufgerufen, um Daten zu lesen. Diese Methode führt das Lesen in einem Hintergrund-Thread aus, so dass die Benutzeroberfläche nicht blockiert wird. Nach dem Lesen wird die Methode ReadDataFinished aufgerufen.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub ShowData(Optional args As Object() = Nothing)
        ' Only one read per folder runs at a time. A second request is dropped with a warning,
        ' not queued.
        If m_ReadOperationRunning Then
            CERPTracing.GetInstance.Trace("Folder: Der Ordner " & FolderIdentification & " kann keine Datenleseoperation starten, da bereits eine Datenleseoperation ausgeführt wird.", LibSystem.CERPTracing.TraceLevels.Warnings, 1, False)
            Exit Sub
        End If
        CERPTracing.GetInstance.Trace("Folder: Für den Ordner " & FolderIdentification & " wird eine asynchrone Datenleseoperation durchgeführt.", LibSystem.CERPTracing.TraceLevels.Debug, 1, False)

        ' Data resources from the previous read are released on the calling thread before the
        ' new read starts.
        OnDisposeDataResources()
        m_readdatapending = False

        m_ReadDataThread = New Threading.Thread(AddressOf ReadDataThread)
        m_ReadDataThread.Name = "ReadData_" & FolderTitle
        ' A background thread does not keep the process alive, so an unfinished read ends with
        ' the application.
        m_ReadDataThread.IsBackground = True
        m_ReadOperationRunning = True
        m_ReadDataThread.Start()
    End Sub
    Private m_ReadDataThread As System.Threading.Thread
    Private Sub ReadDataThread()
        Try

            Try

                m_ReadOperationRunning = True
                Dim ex As Exception = Nothing
                Dim ex2 As Exception = Nothing
                If m_showreadprogress Then
                    AsyncFolderReadCallback(FolderStatus.StartReading, Nothing)
                End If
                Try

                    ' An error from ReadData is kept rather than rethrown. The UI handoff
                    ' below still runs, and the error is reported afterwards through the
                    ' DatabaseError callback.
                    ReadData()
                Catch tae As Threading.ThreadAbortException
                    ' Rethrown so the outer handler logs the abort at info level instead of
                    ' treating it as a read error. The runtime rethrows this exception at the
                    ' end of any catch block anyway.
                    Throw tae
                Catch tex As Exception
                    ex = tex
                    m_readdataexception = tex
                End Try
                Try
                    ' The handoff is skipped once Hide has run, because
                    ' OnDisposeControlsFinished has reset the created flag. The read result is
                    ' then discarded. It still runs when ReadData itself failed.
                    If IsControlsCreated Then
                        AsyncFolderReadDataFinished()
                    End If
                Catch tae As Threading.ThreadAbortException
                    Throw tae
                Catch tex2 As Exception
                    ' A handoff failure is reported only for the displayed folder. The base
                    ' IsCurrentFolder always returns False, so without an override every
                    ' handoff error ends the thread here. Leaving early skips the error and
                    ' EndReading callbacks, but the Finally still clears the running flag.
                    If IsCurrentFolder Then
                        ex2 = tex2
                    Else
                        'Wird der Ordner während des Lesens im Hintergrund geschlossen,
                        'kann die Übernahme der Daten fehlschlagen. In diesem Fall
                        'wird der Fehler nicht gemeldet.
                        Exit Sub
                    End If
                End Try
                ' Errors are reported only while controls exist, so a folder hidden during the
                ' read reports nothing.
                If IsControlsCreated Then
                    ' A ReadData error takes precedence. When both steps failed, only the
                    ' first error is reported.
                    If ex IsNot Nothing Then
                        AsyncFolderReadCallback(FolderStatus.DatabaseError, ex)
                    ElseIf ex2 IsNot Nothing Then
                        AsyncFolderReadCallback(FolderStatus.DatabaseError, ex2)
                    End If
                End If
                If m_showreadprogress Then
                    AsyncFolderReadCallback(FolderStatus.EndReading, Nothing)
                End If
            Catch tae As Threading.ThreadAbortException
                CERPTracing.GetInstance.Trace("Folder_ReadDataThread: Eine noch laufende Datenleseoperation wurde abgebrochen (ThreadAbort).", LibSystem.CERPTracing.TraceLevels.Infos, 1, False)
            Catch ex As Exception
                CERPTracing.GetInstance.Trace(FolderTitle & ": Fehler in Read-Thread. Der Thread wird silent beendet. Fehlernachricht: " & ex.Message, LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
            End Try
        Finally
            ' This runs on every exit path, including the early Exit Sub and an abort, so a
            ' later ShowData call is not refused forever.
            m_ReadOperationRunning = False
        End Try
    End Sub

    ''' <summary>
    ''' Callback-Methode, die den Status des Datenlese-Vorgangs meldet.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub AsyncFolderReadCallback(ByVal status As FolderStatus, ByVal ex As Exception)
    End Sub
    ''' <summary>
    ''' Wird nach dem Lesen der Daten im Hintergrund aufgerufen und übergibt die Verarbeitung an den UI-Thread.
    ''' </summary>
    Protected Overridable Sub AsyncFolderReadDataFinished()
        m_suspenditemtracking = True
        Try
        ' Invoke is synchronous. The background thread waits until ReadDataFinished and then
        ' UpdateStatusBar have run on the UI thread, and item tracking stays suspended for
        ' that whole time. MainWindow must already have a window handle, or Invoke throws.
        CERPApplication.Instance.MainWindow.Invoke(New MethodInvoker(AddressOf ReadDataFinished))

        'Globale Statusleiste aktualisieren
        CERPApplication.Instance.MainWindow.Invoke(New MethodInvoker(AddressOf UpdateStatusBar))

        Finally
            m_suspenditemtracking = False
        End Try
    End Sub
    Protected Overridable Sub UpdateStatusBar()
    End Sub
    ''' <summary>
    ''' Wird aufgerufen, um Daten zu lesen.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub ReadData()
    End Sub

    Public Overridable Sub ReadDataFinished()
    End Sub

    Protected Overridable Sub OnDisposeDataResources()
    End Sub

#End Region

#Region "Ermitteln von Ordnerinhalten"
    ''' <summary>
    ''' Ermittelt rekursiv im eigenen Ordner- und allen Unterordnerressourcen eine angegebenen Ordnerressource.
    ''' </summary>
    ''' <param name="foldertype">Der zu suchende Ressourcentyp</param>
    ''' <returns>Den Ressourceneintrag oder den leeren Wert als Nothing</returns>
    ''' <remarks></remarks>
    Public Function GetFolderByType(foldertype As Type) As FolderBase
        Dim f As FolderBase
        ' The search is depth-first in list order, checking a child before its descendants,
        ' and this folder itself is never matched. A derived type also matches. An interface
        ' type does not, since IsSubclassOf ignores interfaces.
        For Each f In m_SubFolders
            If f.GetType Is foldertype Then
                Return f
            End If
            If f.GetType.IsSubclassOf(foldertype) Then
                Return f
            End If
            If f.GetFolderByType(foldertype) IsNot Nothing Then
                Return f.GetFolderByType(foldertype)
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Ermittelt rekursiv im eigenen Ordner- und allen Unterordnerressourcen eine angegebenen Ordnerressource 
    ''' anhand des Key-Parameters, der für die Anzeige im Navigationsbaum vorgesehen ist.
    ''' </summary>
    ''' <param name="key">Der zu suchende Wert des Key-Parameters</param>
    ''' <returns>Den Ressourceneintrag oder den leeren Wert als Nothing</returns>
    ''' <remarks></remarks>
    Public Function GetFolderByKey(key As String) As FolderBase
        Dim f As FolderBase, fres As FolderBase
        For Each f In m_SubFolders
            ' The key comparison is exact and case-sensitive, unlike the parameter and name
            ' searches below.
            If f.FolderKey = key Then
                Return f
            End If
            fres = f.GetFolderByKey(key)
            If fres IsNot Nothing Then
                Return fres
            End If
        Next
        Return Nothing
    End Function

    Public Function GetFolderByParameterValue(parameter As String, value As String) As FolderBase
        Dim f As FolderBase, fres As FolderBase
        For Each f In m_SubFolders
            ' Parameter values are compared as strings without regard to case. A folder
            ' lacking the parameter is skipped, but its subfolders are still searched.
            If f.Parameters.Contains(parameter) AndAlso CStr(f.Parameters.Item(parameter)).ToLower = value.ToLower Then
                Return f
            End If
            fres = f.GetFolderByParameterValue(parameter, value)
            If fres IsNot Nothing Then
                Return fres
            End If
        Next
        Return Nothing
    End Function

    Public Function GetFoldersByParameterValue(parameter As String, value As String) As List(Of FolderBase)
        ' Matches are collected in pre-order, each parent before its descendants. An empty
        ' list means no match.
        Dim fres As New List(Of FolderBase)
        Dim f As FolderBase
        For Each f In m_SubFolders
            If f.Parameters.Contains(parameter) AndAlso CStr(f.Parameters.Item(parameter)).ToLower = value.ToLower Then
                fres.Add(f)
            End If
            fres.AddRange(f.GetFoldersByParameterValue(parameter, value))
        Next
        Return fres
    End Function

    Public Function GetFolderByClassName(classname As String) As FolderBase
        Dim f As FolderBase, fres As FolderBase
        For Each f In m_SubFolders
            ' Case and leading or trailing spaces are ignored on both sides.
            If f.FolderClassName.ToLower.Trim() = classname.ToLower.Trim Then
                Return f
            End If
            fres = f.GetFolderByClassName(classname)
            If fres IsNot Nothing Then
                Return fres
            End If
        Next
        Return Nothing
    End Function

    Public Function GetFolderByInternalName(internalname As String) As FolderBase
        Dim f As FolderBase, fres As FolderBase
        For Each f In m_SubFolders
            If f.FolderInternalName.ToLower.Trim() = internalname.ToLower.Trim Then
                Return f
            End If
            fres = f.GetFolderByInternalName(internalname)
            If fres IsNot Nothing Then
                Return fres
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Ermittelt rekursiv die Anzahl der ungelesenen Einträge dieses Ordners und aller Unterordner.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GetUnreadItems()
        ' Errors are swallowed at each level so one failing folder does not stop counting in
        ' its siblings and subfolders.
        Try
            If CanCheckForNewItems Then GetUnreadItemsInternal()
        Catch ex As Exception
        End Try
        Try
            For Each child As FolderBase In SubFolders
                Try
                    child.GetUnreadItems()
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Overridable Sub GetUnreadItemsInternal()
        ' The base reports zero. A subclass overrides this and CanCheckForNewItems to take
        ' part in counting.
        m_unreaditems = 0
    End Sub
#End Region


#Region "Unterordner laden / sortieren"
    Public Async Function LoadSubFoldersAsync(ns As String, ds As CERPSqlDataObject, Optional context As String = "", Optional OnlyDynamicFolders As Boolean = False) As Task

        ' The whole load, including OnLoadDynamicSubfolders overrides, runs on a thread-pool
        ' thread, so those overrides must not touch controls.
        Await Task.Run(Sub()
                           Me.LoadSubfolders(ns, ds, context, OnlyDynamicFolders)
                       End Sub)

    End Function
    Public Sub LoadSubfolders(ns As String, ds As CERPSqlDataObject, Optional context As String = "", Optional OnlyDynamicFolders As Boolean = False)
        'Läd die Ordner und schreibt sie in das Ordnerobjekt.
        'OnlyDynamicFolder gibt an, ob nur dynamische Ordner gelöscht und neu aufgebaut werden sollen.
        CERPApplication.Instance.DynamicFolderIDs.Clear()

        LoadSubfoldersInternal(ns, ds, context, OnlyDynamicFolders)
    End Sub
    Protected Sub LoadSubfoldersInternal(ns As String, ds As CERPSqlDataObject, Optional context As String = "", Optional OnlyDynamicFolders As Boolean = False)
        'Läd die Ordner und schreibt sie in das Ordnerobjekt.
        'OnlyDynamicFolder gibt an, ob nur dynamische Ordner gelöscht und neu aufgebaut werden sollen.
        Dim culturename As String = CultureInfo.CurrentUICulture.ToString
        Dim row As DataRow
        Dim foldername As String = ""
        Dim folderparams As String = ""

        If OnlyDynamicFolders Then
            ' Dynamic folders are gathered first and removed afterwards, because removing from
            ' the collection while enumerating it throws.
            Dim l As New List(Of FolderBase)
            For Each f As FolderBase In m_SubFolders
                If f.IsDynamic Then l.Add(f)
            Next
            For Each f As FolderBase In l
                m_SubFolders.Remove(f)
            Next
        Else
            m_SubFolders.Clear()
        End If
        If Not OnlyDynamicFolders Then
            'Die statischen Unterordner werden aus der Ordnertabelle erzeugt.
            CERPTracing.GetInstance.Trace("Folder: Die Unterordner des Ordners " & FolderIdentification & " werden erstellt.", LibSystem.CERPTracing.TraceLevels.Infos, 1, False)

            ' FolderID must be an integer here; a folder without an id ("??") makes CInt
            ' throw. The same data set is passed down every level, so table 0 must hold the
            ' rows of the whole tree. Only direct children of this folder are taken at this
            ' level.
            Dim folderlist As DataRow() = ds.Dataset.Tables(0).Select("folder_parentid=" & CInt(FolderID))
            Dim o As Object = Nothing
            Dim oname As Object = Nothing

            For Each row In folderlist
                ' Reset for each row so the error message below never names the previous row.
                o = Nothing
                oname = Nothing

                Try
                    foldername = row("folder_class").ToString
                    folderparams = row("folder_filter").ToString
                    Dim p As New SortedList
                    o = row("id")
                    oname = row("folder_title")
                    p("id") = row("id").ToString
                    p("title") = row("folder_title")
                    p("key") = row("folder_key").ToString
                    p("icon") = row("folder_icon")
                    p("description") = ""
                    If row.Table.Columns.Contains("folder_description") Then
                        p("description") = Conv.ToString(row("folder_description"), "")
                    End If
                    p("icon") = row("folder_icon")
                    If Not IsDBNull(row("folder_default")) Then p("default") = row("folder_default").ToString

                    ' VB array bounds are inclusive, so each array has two slots. The unset
                    ' second slot holds the null character, which Split also treats as a
                    ' separator.
                    Dim pairseparators(1) As Char
                    Dim valueseparators(1) As Char
                    pairseparators(0) = ";"
                    valueseparators(0) = "="
                    'Spalte mit allgemeinen Parametern durchsuchen und als Parameterliste setzen.
                    If Not IsDBNull(row("folder_params")) Then
                        ' folder_params holds "name=value" pairs separated by ";". The pairs
                        ' are applied after the fixed columns, so they can override id, title,
                        ' key or icon. Example: "expanded=True;graytext=1" sets both entries.
                        ' A pair is split at its first "=", so "a=b=c" sets a to "b=c" (the
                        ' formats of a tableconf hold "key=text"); "flag" is skipped.
                        For Each param As String In row("folder_params").ToString.Split(pairseparators)
                            Dim values() As String = param.Split(valueseparators, 2)
                            If values.Length = 2 Then
                                p(values(0)) = values(1)
                            End If
                        Next
                    End If

                    ' Cleared for each row so a failed creation does not add the previous
                    ' row's folder again.
                    SubFolder = Nothing
                    Dim typename As String = foldername
                    Dim vasm As Assembly = Me.GetType.Assembly
                    Dim foldernamespace As String = ns
                    Dim folder_id As String = (If(p("id") Is Nothing, "??", p("id"))).ToString
                    Dim folder_title As String = (If(p("title") Is Nothing, "??", p("title"))).ToString

                    ' Matching here ignores case, but the add-in comparison below does not. An
                    ' unlicensed overview is replaced by the simple one. folderlistcalendar is
                    ' mapped onto foldercalendar before add-ins are checked.
                    Select Case typename.ToLower
                        Case "folderoverview"
                            If Not CERPLicensing.CheckLicensedComponent("statistic_overview", False) Then
                                typename = "FolderOverviewSimple"
                            End If
                        Case "folderlistcalendar"
                            typename = "foldercalendar"
                    End Select


                    'Auslesen der Add-Ins zum Vergleich der Namensräume für die Ordnerklassen
                    For Each addin As AddInMaster In CERPApplication.Addins
                        'Prüfen, ob ein anderes Add-In Ordnerklassen der im Parameter übergebenen Klasse zur Verfügung stellt.

                        'Format "Ordnerklasse" oder "Eigener Editor:Name der Ordnerklasse"
                        For Each fc As String In addin.GetFolderClasses
                            Dim com As String = fc
                            If fc.Contains(":") Then
                                com = fc.Substring(0, fc.IndexOf(":"))
                                fc = fc.Substring(fc.IndexOf(":") + 1)
                            End If
                            If com = typename Then
                                foldernamespace = addin.GetType.Namespace
                                typename = fc
                                vasm = addin.GetType.Assembly
                            End If
                        Next

                    Next
                    typename = foldernamespace & "." & typename

                    If typename.Length > 0 Then
                        ' Without an add-in match, the class is looked up in this folder's own
                        ' assembly under the namespace passed as ns. The lookup ignores case
                        ' and returns Nothing instead of throwing.
                        Dim vt As Type = vasm.GetType(typename, False, True)
                        If vt Is Nothing Then
                            'Der Ordner bzw. die Ordnerklasse wurde nicht gefunden oder stammt aus
                            'einer in dieser Anwendung nicht verfügbaren Erweiterung (Add-In). In beiden
                            'Fällen kann der Ordner nicht erzeugt werden.
                            CERPTracing.GetInstance.Trace("Folder: Die angegebene Ordnerklasse '" & foldername & "' für den zu erstellenden Ordner '" & folder_title & "' (id=" & folder_id & ") wurde nicht gefunden. Der Ordner kann nicht erstellt werden. Entweder es wurde ein benötigtes Add-In nicht geladen oder die Ordnerstruktur des aktuellen Benutzers weist Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                        Else
                            Dim args() As Object = {p, folderparams}
                            Try
                                ' The row's folder_filter becomes the new folder's filter.
                                Dim res As Object = Activator.CreateInstance(vasm.GetType(typename, False, True), BindingFlags.CreateInstance, Nothing, args, Nothing)

                                SubFolder = DirectCast(res, FolderBase)
                            Catch ex As Reflection.TargetInvocationException
                                Dim text As String = ""
                                If ex.InnerException IsNot Nothing Then
                                    text = " (Grund: " & ex.InnerException.Message & ")"
                                End If
                                CERPTracing.GetInstance.Trace("Folder: Bei der Erstellung des Ordners '" & folder_title & "' (id=" & folder_id & ") der Klasse '" & foldername & "' wurde folgender Aufrufzielfehler (Konstruktor) zurückgegeben: " & ex.Message & text & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                            Catch mme As MissingMethodException
                                CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & folder_title & "' (id=" & folder_id & ") der Klasse '" & foldername & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & mme.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                            Catch tle As TypeLoadException
                                CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & folder_title & "' (id=" & folder_id & ") der Klasse '" & foldername & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & tle.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                            Catch maec As MethodAccessException
                                CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & folder_title & "' (id=" & folder_id & ") der Klasse '" & foldername & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & maec.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                            Catch ex As Exception
                                CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & folder_title & "' (id=" & folder_id & ") der Klasse '" & foldername & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & ex.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                            End Try
                        End If

                        If SubFolder IsNot Nothing Then
                            Dim editiontype As String = CERPLicensing.LicenseXML.SelectSingleNode("license/appedition").InnerText

                            ' The edition check is a case-insensitive substring test. The
                            ' default "Mini, Advanced, Standard" admits all three editions,
                            ' while an override returning "Standard" hides the folder in Mini
                            ' and Advanced. If the licence XML lacks license/appedition,
                            ' SelectSingleNode returns Nothing and the row ends in the Catch
                            ' below.
                            If SubFolder.AllowedInEditions.ToLower.Contains(editiontype.ToLower) Then
                                m_SubFolders.Add(SubFolder)
                            Else
                                CERPTracing.GetInstance.Trace("Folder: Der Ordner '" & folder_title & "' (id=" & folder_id & ") der Klasse '" & foldername & "' kann nicht in die Ordnerliste übernommen werden, da er in dieser Edition der Anwendung (" & editiontype & ") nicht zulässig ist. Er wird nicht in die Ordnerliste eingetragen und wieder entfernt.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                            End If
                        End If
                    End If

                Catch ex As Exception


                    ' Any error on a row is logged as critical and the loop continues with the
                    ' next row, so one bad row never stops the load.
                    Dim errortext1 As String = "("
                    If o IsNot Nothing AndAlso Not IsDBNull(o) Then
                        errortext1 = errortext1 & "FolderID=" & o.ToString
                    End If
                    If oname IsNot Nothing AndAlso Not IsDBNull(oname) Then
                        If errortext1 = "(" Then
                            errortext1 = errortext1 & "FolderTitle=" & oname.ToString
                        Else
                            errortext1 = errortext1 & ", FolderTitle=" & oname.ToString
                        End If
                    End If
                    If errortext1 = "(" Then
                        errortext1 = "(keine Ordnerangaben verfügbar)"
                    Else
                        errortext1 = errortext1 & ")"
                    End If

                    CERPTracing.GetInstance.Trace("Folder: Ein Ordner-Ressourceneintrag konnte nicht aus der Datenbank gelesen werden " & errortext1 & ". Die Fehlernachricht war: " & ex.Message, LibSystem.CERPTracing.TraceLevels.Critical, 1, False)

                End Try
            Next
        End If

        CERPTracing.GetInstance.Trace("Folder: Die dynamischen Unterordner des Ordners " & FolderIdentification & " werden erstellt.", LibSystem.CERPTracing.TraceLevels.Infos, 1, False)
        ' Dynamic folders are created after the static ones at every level, also when only
        ' dynamic folders are rebuilt. The recursion below then descends into both kinds.
        OnLoadDynamicSubfolders(context)

        'Für die nächste Ressourcenebene aufrufen:
        For Each res As FolderBase In m_SubFolders
            ' With OnlyDynamicFolders the static folders are kept, and their own dynamic
            ' children are rebuilt in turn.
            res.LoadSubfoldersInternal(ns, ds, context, OnlyDynamicFolders)
        Next
    End Sub

    ''' <summary>
    ''' Wird aufgerufen, um dynamische Unterordner anzulegen.
    ''' </summary>
    ''' <param name="context">Gibt an, in welchem Kontext die Ordnerstruktur geladen wird.</param>
    ''' <remarks></remarks>
    Protected Overridable Sub OnLoadDynamicSubfolders(context As String)
    End Sub
    ''' <summary>
    ''' Fügt einen dynamischen Ordner in die Liste der Unterordner ein.
    ''' </summary>
    ''' <param name="fldr"></param>
    ''' <remarks></remarks>
    Protected Sub AddDynamicFolder(fldr As FolderBase)
        ' Marks the folder as dynamic so a later dynamic-only reload removes it. Its ID is not
        ' registered in DynamicFolderIDs.
        fldr.IsDynamicInternal = True
        m_SubFolders.Add(fldr)
    End Sub
    ''' <summary>
    ''' Erzeugt einen dynamischen Ordner der angegebenen Ordnerklasse und fügt ihn in die Liste der Unterordner ein.
    ''' </summary>
    ''' <param name="FolderClassName"></param>
    ''' <param name="title"></param>
    ''' <param name="icon"></param>
    ''' <param name="folderfilter"></param>
    ''' <param name="key"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AddDynamicFolder(FolderClassName As String, title As String, icon As Integer, Optional folderfilter As String = "", Optional key As String = "", Optional ByVal FolderClassNameSpace As String = "") As FolderBase
        Dim fres As FolderBase
        ' Without an explicit namespace the main window's namespace is used. The class is
        ' still looked up only in this folder's assembly.
        If FolderClassNameSpace.Trim.Length = 0 Then
            FolderClassNameSpace = CERPApplication.Instance.MainWindow.GetType().Namespace
        End If

        Dim fullclassname As String = FolderClassNameSpace & "." & FolderClassName
        ' The new ID is the first key already registered, minus one. After LoadSubfolders has
        ' cleared the list, the first dynamic folder gets -2 (-1 minus 1). The ID is
        ' registered before the class lookup, so it stays taken even when creation fails.
        Dim newid As Integer = -1
        If CERPApplication.Instance.DynamicFolderIDs.Count > 0 Then
            newid = CERPApplication.Instance.DynamicFolderIDs.Keys(0)
        End If
        newid = newid - 1
        CERPApplication.Instance.DynamicFolderIDs.Add(newid, fullclassname)

        Dim p As New SortedList
        p.Add("title", title)
        p.Add("icon", icon)
        p.Add("id", newid)

        Dim vasm As Assembly = Me.GetType.Assembly
        If vasm.GetType(fullclassname, False, True) Is Nothing Then
            CERPTracing.GetInstance.Trace("Folder: Die angegebene Ordnerklasse '" & FolderClassName & "' für den zu erstellenden Ordner '" & title & "' (id=" & newid & ") wurde nicht gefunden. Der Ordner kann nicht erstellt werden. Entweder es wurde ein benötigtes Add-In nicht geladen oder die Ordnerstruktur des aktuellen Benutzers weist Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
            fres = Nothing
        Else
            Dim args() As Object = {p, folderfilter}
            Try
                Dim res As Object = Activator.CreateInstance(vasm.GetType(fullclassname, False, True), BindingFlags.CreateInstance, Nothing, args, Nothing)
                fres = DirectCast(res, FolderBase)
                ' Only a successfully created folder is marked dynamic and added. On failure
                ' Nothing is returned and the subfolders stay unchanged.
                fres.IsDynamicInternal = True
                m_SubFolders.Add(fres)
            Catch ex As Reflection.TargetInvocationException
                Dim text As String = ""
                If ex.InnerException IsNot Nothing Then
                    text = " (Grund:  " & ex.InnerException.Message & ")"
                End If
                CERPTracing.GetInstance.Trace("Folder: Bei der Erstellung des Ordners '" & title & "' (id=" & newid & ") der Klasse '" & FolderClassName & "' wurde folgender Aufrufzielfehler (Konstruktor) zurückgegeben: " & ex.Message & text & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                fres = Nothing
            Catch mme As MissingMethodException
                CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & title & "' (id=" & newid & ") der Klasse '" & FolderClassName & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & mme.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                fres = Nothing
            Catch tle As TypeLoadException
                CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & title & "' (id=" & newid & ") der Klasse '" & FolderClassName & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & tle.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                fres = Nothing
            Catch maec As MethodAccessException
                CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & title & "' (id=" & newid & ") der Klasse '" & FolderClassName & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & maec.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                fres = Nothing
            Catch ex As Exception
                CERPTracing.GetInstance.Trace("Folder: Die Erstellung des Ordners '" & title & "' (id=" & newid & ") der Klasse '" & FolderClassName & "' konnte aufgrund des folgenden Fehlers nicht ausgeführt werden: " & ex.Message & ". Der Ordner kann nicht erstellt werden. Die Ordnerstruktur des aktuellen Benutzers weist u.U. Fehler auf und muss überprüft werden.", LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
                fres = Nothing
            End Try
        End If
        Return fres
    End Function
    ''' <summary>
    ''' Diese Methode füllt das übergebene Strukturansicht-Steuerelement "tree" mit dem Knoten dieses Ordners und rekursiv mit den Knoten aller Unterordner.
    ''' </summary>
    ''' <remarks>Ein Ordnerknoten wird nur eingefügt, wenn kein Filter angegeben ist, der Ordner keinen eigenen Filter besitzt oder sein Filter den angegebenen Filter enthält.</remarks>
    Public Overridable Sub CreateTree(tree As TreeView, parent As TreeNode, Optional ByVal FilterFolder As String = "")
        tree.ShowRootLines = False
        tree.ShowLines = False
        tree.ItemHeight = 23
        tree.HotTracking = False
        ' OwnerDrawAll leaves all painting to the control's DrawNode handler. These settings
        ' are reapplied on every recursive call.
        tree.DrawMode = Windows.Forms.TreeViewDrawMode.OwnerDrawAll
        Dim newnode As TreeNode = Nothing
        tree.ShowNodeToolTips = True

        'Erstellen eines Symbols für den aktuellen Folder.
        If CBool(If(m_Parameters("systemfolder") Is Nothing, False, m_Parameters("systemfolder"))) Then
            ' For non-admins a system folder is dropped together with its whole subtree,
            ' because this returns before the children are visited.
            If Not CERPApplication.Instance.ContentDatabase.IsAdmin Then
                Exit Sub
            End If

        End If


        ' And binds tighter than Or here. A node is added when no filter is requested, when
        ' this folder has no filter of its own, or when its filter contains the requested one,
        ' ignoring case. Example: a folder filter "sales;invoice" with FilterFolder "Invoice"
        ' is added.
        If (((FilterFolder = "" Or FolderFilter.Trim.Length = 0) Or (FolderFilter.ToLower.Contains(FilterFolder.ToLower)) And FolderFilter.Length > 0)) Then
            If parent Is Nothing Then
                ' Nodes are keyed by FolderID. The icon parameter is an image index; absent or
                ' null means image index 0.
                newnode = tree.Nodes.Add(FolderID, FolderTitle, Conv.ToInteger(m_Parameters("icon"), 0), Conv.ToInteger(m_Parameters("icon"), 0))
                ' The top-level node always shows "Startseite", whatever the title parameter
                ' says.
                newnode.Text = "Startseite"
            Else
                newnode = parent.Nodes.Add(FolderID, FolderTitle, Conv.ToInteger(m_Parameters("icon"), 0), Conv.ToInteger(m_Parameters("icon"), 0))
                newnode.ToolTipText = Conv.ToString(m_Parameters("description"), "")
                ' graytext is read as an integer; any value above zero grays the node.
                If CInt((If(m_Parameters("graytext") Is Nothing, 0, m_Parameters("graytext"))).ToString) > 0 Then
                    newnode.ForeColor = SystemColors.GrayText
                End If
            End If

            ' Reading tree.Handle creates the control's window handle if it does not exist
            ' yet.
            CERPTracing.GetInstance.Trace("Folder: Ein Symbol für den Ordner " & FolderIdentification & " wurde im Strukturansichts-Steuerelement '" & tree.Name & "' mit dem Handle=" & CInt(tree.Handle) & " erzeugt.", LibSystem.CERPTracing.TraceLevels.Infos, 1, False)

        End If
        ' When this folder was filtered out, its children are placed under the tree's first
        ' top-level node instead of disappearing. If the tree is still empty, newnode stays
        ' Nothing and each child adds itself as a top-level node labelled Startseite.
        If newnode Is Nothing AndAlso tree.Nodes.Count > 0 Then
            newnode = tree.Nodes(0)
        End If
        'Aufrufen der untergeordneten Knoten, falls bereits SubFolders initiiert wurden
        For Each f As FolderBase In m_SubFolders
            f.CreateTree(tree, newnode, FilterFolder)
        Next
        ' Only the top-level node is expanded by default. Deeper nodes expand only with the
        ' expanded parameter.
        If parent Is Nothing And newnode IsNot Nothing Then newnode.Expand()

        If CBool(If(m_Parameters("expanded") Is Nothing, False, m_Parameters("expanded"))) And newnode IsNot Nothing Then
            newnode.Expand()
        End If


        If newnode IsNot Nothing Then
            ' The Tag holds the parameter list itself, not a copy, so edits made through the
            ' Tag show up in the folder.
            newnode.Tag = m_Parameters
        End If

    End Sub

    Public Overridable Sub ChangeAlternatingRows()
        'Diese Methode wird ausgeführt, wenn ein Ordner eine Liste Controls mit abwechselnden Zeilen enthält und die Darstellung wechselt.
    End Sub

    Public Overridable Sub Resize()

    End Sub

#End Region

    ''' <summary>
    ''' Ermittelt rekursiv im Ordnerbaum den Ordner mit der angegebenen Ordner-ID.
    ''' </summary>
    ''' <param name="ID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindFolder(ID As String) As FolderBase
        Dim f As FolderBase, fres As FolderBase
        ' Unlike the other searches, this one includes the folder itself. IDs compare as
        ' strings, so "5" does not match "05".
        If FolderID = ID Then
            Return Me
        End If
        For Each f In m_SubFolders
            fres = f.FindFolder(ID)
            If fres IsNot Nothing Then
                Return fres
            End If
        Next
        Return Nothing
    End Function

#Region "Aktualisieren"
    Public Overridable Sub UpdatePreview(UpdateArgs As Object)
    End Sub
#Region "Drucken"

    Public Overridable Sub PrintPreview()
    End Sub
#End Region

#End Region

#Region "Einstellungen speichern"
    ''' <summary>
    ''' Saves a key/value pair to registry. Call this from the subclass and the SaveStartupParameters method
    ''' </summary>
    ''' <param name="key"></param>
    ''' <param name="value"></param>
    ''' <remarks>The registry key will be saved in a subkey of application name + \Folders\ + inherited classname without the first ten characters.</remarks>
    Protected Overridable Sub SaveToRegistry(key As String, value As MemoryStream)
        ' The registry subkey comes from the runtime type's full name minus its first ten
        ' characters. A class Quavitix.CERP.LibApplication.FolderX is stored under
        ' Folders\P.LibApplication.FolderX. Renaming or moving a subclass into another
        ' namespace therefore leaves its saved settings behind. A full type name shorter than
        ' ten characters makes Substring throw.
        CERPRegistry.SetMemoryStream("Folders\" & Me.GetType.ToString.Substring(10), key, value, CERPRegistry.Hives.CurrentUser)
    End Sub
    Protected Overridable Sub SaveToRegistry(key As String, value As String)
        CERPRegistry.SetValue("Folders\" & Me.GetType.ToString.Substring(10), key, value, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
    End Sub
    Protected Overridable Function LoadFromRegistry(key As String) As MemoryStream
        Return CERPRegistry.GetMemoryStream("Folders\" & Me.GetType.ToString.Substring(10), key, CERPRegistry.Hives.CurrentUser)
    End Function

    Public Overridable Sub ResetFolderSettings()
        ' Only the GridSettingsSimple value is reset, and only under the per-folder subkey
        ' that ends in the folder ID. It is overwritten with an empty string rather than
        ' deleted. The class-level key written by SaveToRegistry is not touched.
        CERPRegistry.SetValue("Folders\" & Me.GetType.ToString.Substring(10) & "\" & FolderID, "GridSettingsSimple", "", Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
        For Each child As FolderBase In SubFolders
            child.ResetFolderSettings()
        Next
    End Sub

#End Region

#Region "Öffnen/Schließen von Elementen"
    Public Overridable Sub OpenItemsFinalize()
    End Sub

    Public Overridable Sub CloseItem(id As Integer)
    End Sub
#End Region


#Region "Ordnermethoden"
    ''' <summary>
    ''' Wird aufgerufen, um einen angegebenen Befehl auszuführen.
    ''' </summary>
    ''' <param name="cmd">Der auszuführende Befehl.</param>
    ''' <remarks></remarks>
    Public Overridable Sub ExecuteCommand(cmd As String)
        OnExecuteCommand(cmd)
    End Sub
    Protected Overridable Sub OnExecuteCommand(cmd As String)

    End Sub
    ''' <summary>
    ''' Wird von der Anwendung aufgerufen, wenn der Ordner eine erneute Aktualisierung durchführen soll.
    ''' </summary>
    Public Overridable Sub Update()

    End Sub
    ''' <summary>
    ''' Convenience-Funktion zur Rückgabe des IsNull-Werts.
    ''' </summary>
    ''' <param name="o">Objekt, das auf DBNull geprüft wird</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function IsNull(o As Object, Optional defaultvalue As Object = Nothing) As Object
        ' Only DBNull is replaced by the default; Nothing is returned unchanged.
        If IsDBNull(o) Then
            Return defaultvalue
        Else
            Return o
        End If
    End Function
    ''' <summary>
    ''' Wird aufgerufen, sobald ein entsprechender Ordner geöffnet wird.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub OnBackstageOpening()

    End Sub
    ''' <summary>
    ''' Wird aufgerufen, sobald ein entsprechender Ordner geschlossen wird.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub OnBackstageClosing()

    End Sub

#End Region

#Region "Elemente für Steuerungsmethoden"

    ''' <summary>
    ''' Gibt alle geöffneten Elementinstanzen zurück.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function OpenItems() As List(Of WinObjectGenericBase)
        Return Nothing
    End Function
    ''' <summary>
    ''' Gibt alle geöffneten Elementinstanzen zurück.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function OpenItemsEx() As List(Of WinObjectGenericBaseEx)
        Return Nothing
    End Function

    ''' <summary>
    ''' Gibt eine geöffnete Elementinstanz zurück.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function OpenItems(id As Integer) As WinObjectGenericBase
        Return Nothing
    End Function
    ''' <summary>
    ''' Gibt eine geöffnete Elementinstanz zurück.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function OpenItemsEx(id As Integer) As WinObjectGenericBaseEx
        Return Nothing
    End Function
    ''' <summary>
    ''' Gibt eine geöffnete Elementinstanz zurück.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function OpenItemsEx(id As Integer, objecttype As String) As WinObjectGenericBaseEx
        Return Nothing
    End Function
    ''' <summary>
    ''' Neues Element erzeugen.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function CreateItem(Optional key As String = "") As WinObjectGenericBase
        Return Nothing
    End Function
    ''' <summary>
    ''' Neues Element erzeugen.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function CreateItemEx(Optional key As String = "") As WinObjectGenericBaseEx
        Return Nothing
    End Function
#End Region

#Region "Parameter liefern"
    ''' <summary>
    ''' Gibt den Wert zu einem Parameter zurück. 
    ''' </summary>
    ''' <param name="parameter"></param>
    ''' <param name="Defaultvalue"></param>
    ''' <returns></returns>
    ''' <remarks>Wenn der Parameter nicht existiert, wird der Defaultvalue-Wert zurückgegeben.</remarks>
    Public Function GetParameterValue(parameter As String, Optional Defaultvalue As Object = Nothing) As Object
        ' A key that exists with the value Nothing returns Nothing, not the default.
        If m_Parameters.ContainsKey(parameter) Then
            Return m_Parameters(parameter)
        Else
            Return Defaultvalue
        End If
    End Function

    Public Function GetParameterValueAsString(parameter As String, Optional defaultvalue As String = "") As String
        Return Conv.ToString(GetParameterValue(parameter, defaultvalue), "")
    End Function

    Public Function GetParameterValueAsInteger(parameter As String, Optional defaultvalue As Integer = 0) As Integer
        Return Conv.ToInteger(GetParameterValue(parameter, defaultvalue), 0)
    End Function

    Public Function GetParameterValueAsBool(parameter As String, Optional defaultvalue As Boolean = False) As Boolean
        Return Conv.ToBool(GetParameterValue(parameter, defaultvalue), False)
    End Function
    Public Function GetParameterValueAsDecimal(parameter As String, Optional defaultvalue As Decimal = 0.0) As Decimal
        Return Conv.ToDecimal(GetParameterValue(parameter, defaultvalue), Decimal.Zero, 2)
    End Function

#End Region

    Sub ContentUpdate() Implements IContentUpdatable.ContentUpdate
        ' This goes through ShowData, so an update that arrives during a running read is
        ' dropped with a warning.
        ShowData()
    End Sub

    Sub ContentUpdateFinished() Implements IContentUpdatable.ContentUpdateFinished
    End Sub

    ''' <summary>
    ''' Defaults to False, so GetUnreadItems skips this folder's own count unless a subclass
    ''' overrides it.
    ''' </summary>
    Public Overridable ReadOnly Property CanCheckForNewItems As Boolean = False

    'Internal property, that can only be set from framework, value is returned by property
    Friend Property IsDynamicInternal() As Boolean
        Get
            Return m_isdynamic
        End Get
        Set(value As Boolean)
            m_isdynamic = value
        End Set
    End Property
    ''' <summary>
    ''' Gibt an, ob ein Ordner dynamisch angelegt wurde bzw. nicht aus den Ordnerressourcen des Benutzers stammt.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsDynamic() As Boolean
        Get
            Return m_isdynamic
        End Get
    End Property

End Class
