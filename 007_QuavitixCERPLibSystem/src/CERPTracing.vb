''' <summary>
''' Writes application trace messages either to size-limited log files or to the Windows event log,
''' filtered by a trace level. The usual entry point is the shared instance that one of the two
''' Initialize overloads creates, and several members log through GetInstance rather than Me, so
''' they need that instance to exist. In file mode the constructor only chooses a file path, after
''' optional purging, and Trace opens the file on first use, rolls it over at a size limit, writes
''' one tab-separated line per message and passes the entry as a one-row DataSet to the registered
''' callbacks and to the debug delegate. ReadLogToDataset and Clear close and reopen the same
''' streams, and the m_Locked flag keeps Trace from writing while they do. A simple wall-clock
''' performance counter that reports to a message box or to the log is also included.
''' </summary>
Public Class CERPTracing
    Private Structure CallBackStruct
        Public CallBackProc As CallBackDelegate
        Public CallBackGuid As Guid
    End Structure

    ''' <summary>
    ''' Lower values mean higher priority, and a message is kept when its level is at or below the
    ''' current level. The many aliases map onto the nine base values, so callers can use any of
    ''' their names. Startup (-1) is never stored as a level, because the TraceLevel setter turns it
    ''' into Verbose2.
    ''' </summary>
    Public Enum TraceLevels
        NoTrace = 0
        Critical = 1
        AppError = 2
        Warning = 3
        Information = 4
        Verbose1 = 5
        Verbose2 = 6
        Verbose3 = 7
        Verbose4 = 8
        Startup = -1
        'weitere Namen der Aufrufer
        LEVEL_CRITICAL = Critical
        Exception = Critical
        [Error] = AppError
        Errors = AppError
        lvlError = AppError
        LEVEL_ERRORS = AppError
        High = AppError
        Warnings = Warning
        Warnung = Warning
        lvlWarning = Warning
        LEVEL_WARNING = Warning
        Info = Information
        Infos = Information
        Hinweis = Information
        lvlInfo = Information
        LEVEL_INFO = Information
        LEVEL_MESSAGE = Information
        Verbose = Verbose1
        lvlVerbose = Verbose1
        Detail = Verbose1
        LEVEL_NAVIGATE = Verbose1
        Debug = Verbose2
        lvlDebug = Verbose2
        Low = Verbose2
        LEVEL_MINORFLOW = Verbose3
        TraceDiagnostics = Verbose3
        LEVEL_ALL = Verbose4
        L5_SYSTEM_DEBUG_INFO = Verbose4
    End Enum
    ''' <summary>
    ''' Flag values can be combined, e.g. ToDisplay Or ToTraceLog = 3 reports to both targets.
    ''' </summary>
    <Flags>
    Public Enum PerfCountModes
        ToDisplay = 1
        ToTraceLog = 2
    End Enum
#Region " DATE COMPARERS "
    ''' <summary>
    ''' Sorts FileInfo objects by creation time in ascending order, so index 0 is the oldest file;
    ''' the purge in InitializeNewLogFile relies on this to delete the oldest files first.
    ''' </summary>
    Private Class DateComparer
        Implements IComparer

        Public Function Compare(ByVal info1 As Object, ByVal info2 As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim fi1 As System.IO.FileInfo = info1
            Dim fi2 As System.IO.FileInfo = info2

            Dim ctime1 As Date = fi1.CreationTime
            Dim ctime2 As Date = fi2.CreationTime

            If ctime1 > ctime2 Then
                Return 1
            ElseIf ctime1 < ctime2 Then
                Return -1
            End If
            Return 0
        End Function
    End Class
#End Region
    ''' <summary>
    ''' EndQuery takes the implicit value 2.
    ''' </summary>
    Public Enum SQLPerformanceModes
        StartQuery = 1
        EndQuery
    End Enum
    ''' <summary>
    ''' File-mode constructor: it stores the purge settings and calls InitializeNewLogFile, which
    ''' purges and picks a path but creates no file; the file is opened by the first Trace call that
    ''' passes the level filter.
    ''' </summary>
    Public Sub New(ByVal appid As String, _
                   ByVal logpath As String, _
                   Optional ByVal purgeOldFiles As Boolean = False, _
                   Optional ByVal purgeDays As Integer = 10, _
                   Optional ByVal purgeFileCount As Integer = 10)
        Me.m_appid = "acescerplog_" & appid
        m_sessionid = Guid.NewGuid.ToString
        m_purgeoldfiles = purgeOldFiles
        m_purgedays = purgeDays
        m_purgefilecount = purgeFileCount
        m_logpath = logpath
        InitializeNewLogFile()
    End Sub
    ''' <summary>
    ''' Event-log constructor: a non-null m_eventlog makes Trace write event entries instead of file
    ''' lines. No log path is set, so the file-based members (Clear, ReadLogToDataset) have no file
    ''' to work with in this mode.
    ''' </summary>
    Public Sub New(ByVal isEventLog As Boolean, ByVal logname As String, ByVal sourcename As String)
        m_sessionid = Guid.NewGuid.ToString
        m_eventlog = New Diagnostics.EventLog
        m_eventlog.Source = sourcename
        m_eventlog.Log = logname
    End Sub
    ''' <summary>
    ''' Returns a new Guid as the token for UnregisterCallback; the same delegate can be registered
    ''' more than once and is then called once per registration.
    ''' </summary>
    Public Function RegisterCallBack(ByVal d As CallBackDelegate) As Guid
        Dim cbd As CallBackStruct = Nothing
        Dim guid1 As Guid = Guid.NewGuid

        cbd.CallBackProc = d
        cbd.CallBackGuid = guid1
        m_CallBacks.Add(cbd)
        Return guid1
    End Function
    Public Sub UnregisterCallback(ByVal guid As Guid)
        Dim cbd As CallBackStruct
        ' Exit For right after Remove is needed, because continuing to enumerate a list that has
        ' just changed would throw.
        For Each cbd In m_CallBacks
            If cbd.CallBackGuid = guid Then
                m_CallBacks.Remove(cbd)
                Exit For
            End If
        Next
    End Sub
    Public Property IsTracingSQLPerformance As Boolean
        Set(value As Boolean)
            Me.mTraceSQLPerformanceData = value
        End Set
        Get
            Return mTraceSQLPerformanceData
        End Get
    End Property
    ''' <summary>
    ''' The previous level is saved only on the first Mute, so nested calls don't overwrite it: with
    ''' Verbose1 active, Mute() then Mute(Warning) gives Warning, and UnMute restores Verbose1.
    ''' Information-level and higher messages still pass, see the filter in Trace.
    ''' </summary>
    Public Sub Mute(Optional level As TraceLevels = TraceLevels.NoTrace)
        If Not Me.m_ismuted Then Me.mTraceLevelOld = mTraceLevel
        Me.m_ismuted = True
        Me.mTraceLevel = level
    End Sub
    Public Sub UnMute()
        If Me.m_ismuted Then
            Me.m_ismuted = False
            Me.mTraceLevel = Me.mTraceLevelOld
        End If
    End Sub
    ''' <summary>
    ''' Each call replaces the shared instance, so a later call starts a new session id and a new
    ''' log file.
    ''' </summary>
    Public Shared Sub Initialize(ByVal appid As String, _
                                 ByVal logpath As String, _
                                 Optional ByVal purgeOldFiles As Boolean = False, _
                                 Optional ByVal purgeDays As Integer = 10, _
                                 Optional ByVal purgeFileCount As Integer = 10)

        myInstance = New CERPTracing(appid, logpath, purgeOldFiles, purgeDays, purgeFileCount)
        m_isinitialized = True

    End Sub
    Private Sub InitializeNewLogFile()
        ' The name combines the app id, the session Guid, a timestamp to the second and 8 random
        ' characters, so two instances started in the same second still get different files.
        Dim lfile As String = m_appid & "_" & m_sessionid & "_" & Format(Date.Now, "yyyy-MM-dd_HH-mm-ss") & "_" & UtilString.GetRandomString(8) & ".log"
        Dim lfilepath As String = My.Computer.FileSystem.CombinePath(m_logpath, lfile)
        If m_purgeoldfiles Then
            ' Count-based purge: with 12 matching files and m_purgefilecount = 10, archivecount =
            ' 12 - 10 + 1 = 3, so the three oldest are deleted, leaving 9 plus the new file, which
            ' makes 10.
            If m_purgefilecount > 0 Then
                Dim di As New System.IO.DirectoryInfo(m_logpath)
                Dim arInfo As System.IO.FileInfo() = di.GetFiles(m_appid & "_*.log")

                Array.Sort(arInfo, New DateComparer())
                Dim archivecount As Integer = arInfo.Length - m_purgefilecount + 1
                If archivecount > 0 Then
                    For i As Integer = 0 To archivecount - 1
                        My.Computer.FileSystem.DeleteFile(arInfo(i).FullName)
                    Next
                End If
            End If
            ' Age-based purge: files created before midnight of today minus m_purgedays are
            ' deleted. Any file that cannot be read or deleted is skipped so that startup isn't
            ' stopped.
            If m_purgedays > 0 Then
                Dim xfiledate As Date = Date.Today.AddDays(-m_purgedays)
                For Each logfile As String In My.Computer.FileSystem.GetFiles(m_logpath, FileIO.SearchOption.SearchTopLevelOnly, m_appid & "_*.log")

                    Try
                        Dim fi As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(logfile)
                        If fi.CreationTime < xfiledate Then
                            fi.Delete()
                        End If
                    Catch ex As Exception
                        'do nothing
                    End Try

                Next

            End If
        End If

        ' While a directory with the chosen name exists, a new name with a fresh timestamp and
        ' random part is drawn.
        While My.Computer.FileSystem.DirectoryExists(lfilepath)
            lfile = m_appid & "_" & m_sessionid & "_" & Format(Date.Now, "yyyy-MM-dd_HH-mm-ss") & "_" & UtilString.GetRandomString(8) & ".log"
            lfilepath = My.Computer.FileSystem.CombinePath(m_logpath, lfile)
        End While
        m_logfilepath = lfilepath

    End Sub
    Public Shared Sub Initialize(ByVal isEventLog As Boolean, ByVal logname As String, ByVal sourcename As String)
        myInstance = New CERPTracing(isEventLog, logname, sourcename)
        m_isinitialized = True
    End Sub
    Public Sub SetTraceLevel(ByVal level As TraceLevels)
        Me.mTraceLevel = level
    End Sub
    Public Sub Flush()
        Try
            If Me.m_f IsNot Nothing Then m_f.Flush()
            If Me.m_fs IsNot Nothing Then m_fs.Flush()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' stackpos selects the stack frame reported as the source; 1 is the direct caller of Trace, so
    ''' wrappers pass a higher value to report their own caller. With SuppressLog the message itself
    ''' is always dropped, and a single notice is logged the first time only.
    ''' </summary>
    Public Sub [Trace](ByVal message As String, Optional ByVal level As TraceLevels = TraceLevels.Information, Optional ByVal stackpos As Integer = 1, Optional ByVal SuppressLog As Boolean = False)
        ' Set by ReadLogToDataset while the streams are closed; messages traced during that window
        ' are lost.
        If m_Locked Then Exit Sub
        If SuppressLog Then
            If Not m_LoggingSuppressed Then
                m_LoggingSuppressed = True
                GetInstance.Trace("Bestimmte Log-Einträge werden auf Anwendungsanforderung unterdrückt.")
            End If
        Else


            ' Levels at or below Information (including Startup) are always written, whatever the
            ' current level or StopLoggingVerbose. E.g. with the level at Warning (3), a Verbose1
            ' (5) message is dropped but an Information (4) message is still kept.
            If (Me.mVerboseLoggingStopped = False And level <= Me.mTraceLevel) _
                    Or (level <= TraceLevels.Information) Then
                Try
                    Dim st As New StackFrame(stackpos, True)
                    Dim stsource As String = st.GetMethod().DeclaringType.ToString & ": " & st.GetMethod().ToString
                    Dim stfile As String = st.GetFileName
                    Dim stline As Integer = st.GetFileLineNumber

                    If stsource Is Nothing Then stsource = "(Keine Quelle angegeben)"
                    If stfile Is Nothing Then stfile = "(Keine Quelldatei angegeben)"
                    If Me.m_eventlog Is Nothing Then
                        ' Rollover: once the open file exceeds m_maxlogfilesize (2 * 1024 * 1024 =
                        ' 2,097,152 bytes), it is closed and a new path is chosen, and purging
                        ' runs again if enabled.
                        If Me.m_f IsNot Nothing AndAlso Me.m_f.Length > Me.m_maxlogfilesize Then
                            Me.m_f.Close()
                            Me.m_f.Dispose()
                            Me.m_f = Nothing
                            Me.InitializeNewLogFile()
                        End If
                        If Me.m_f Is Nothing Then
                            Me.m_f = New IO.FileStream(m_logfilepath, IO.FileMode.Append, IO.FileAccess.Write, IO.FileShare.ReadWrite)
                            Me.m_fs = New IO.StreamWriter(m_f)
                            ' The first file of a session gets a "started" header line and every
                            ' later file opened after a rollover gets a "continued" line; both
                            ' carry the session id and the current level.
                            If Not Me.m_isbannerwritteninthissession Then
                                Me.m_fs.WriteLine(Date.Now.ToString("G") & vbTab & TraceLevels.Information & vbTab & "--- " & CERPReflection.GetAssemblyTitle(CERPReflection.AssemblyTypes.EntryAssembly) & " Version " & CERPReflection.GetAssemblyVersion(CERPReflection.AssemblyTypes.EntryAssembly) & ": Das Logging wurde gestartet. Session=" & Me.m_sessionid.ToString & ", Log-Level=" & Conv.ToInteger(Me.mTraceLevel, 0) & " (" & Me.mTraceLevel.ToString & ")" & vbTab & "-" & vbTab & "-" & vbTab & "-")
                                Me.m_isbannerwritteninthissession = True
                            Else
                                Me.m_fs.WriteLine(Date.Now.ToString("G") & vbTab & TraceLevels.Information & vbTab & "--- " & CERPReflection.GetAssemblyTitle(CERPReflection.AssemblyTypes.EntryAssembly) & " Version " & CERPReflection.GetAssemblyVersion(CERPReflection.AssemblyTypes.EntryAssembly) & ": Das Logging wird fortgesetzt. Session=" & Me.m_sessionid.ToString & ", Log-Level=" & Conv.ToInteger(Me.mTraceLevel, 0) & " (" & Me.mTraceLevel.ToString & ")" & vbTab & "-" & vbTab & "-" & vbTab & "-")
                            End If
                        End If
                        ' Line breaks are replaced so each entry stays on one physical line, which
                        ' ReadLogToDataset needs to split records by line.
                        message = message.Replace(vbCrLf, " ")
                        message = message.Replace(vbCr, " ")
                        message = message.Replace(vbLf, " ")
                        ' Fields are date, level, message, an empty field, source, file and line
                        ' number; because of the empty fourth field, ReadLogToDataset reads source
                        ' from index 4.
                        Dim logline As String = Date.Now.ToString("G") & vbTab & CInt(level) & vbTab & message & vbTab & vbTab & stsource & vbTab & stfile & vbTab & stline
                        Me.m_fs.WriteLine(logline)
                        m_fs.Flush()
                        ' Flushing after every line keeps the file up to date for other readers,
                        ' which the ReadWrite share mode permits.
                        m_f.Flush()
                        m_lastlinenum += 1

                        ' A new one-row DataSet with the same schema as ReadLogToDataset is built
                        ' for each entry, so callbacks can merge it into a table they loaded
                        ' earlier; m_lastlinenum supplies the matching line number.
                        Dim xds As New DataSet("eventlog")
                        Dim xdt As New DataTable("events")
                        xdt.Columns.Add(New DataColumn("category", GetType(String)))
                        xdt.Columns.Add(New DataColumn("line", GetType(Integer)))
                        xdt.Columns.Add(New DataColumn("date", GetType(Date)))
                        xdt.Columns.Add(New DataColumn("message", GetType(String)))
                        xdt.Columns.Add(New DataColumn("source", GetType(String)))
                        xdt.Columns.Add(New DataColumn("sourcefile", GetType(String)))
                        xdt.Columns.Add(New DataColumn("sourceline", GetType(String)))
                        Dim xdr As DataRow = xdt.NewRow
                        xdr("line") = m_lastlinenum
                        ' Round-tripping through the "G" string drops the fractions of a second,
                        ' so the row's date equals what is parsed back from the file.
                        xdr("date") = CDate(Date.Now.ToString("G"))
                        xdr("category") = CType(level, Integer)
                        xdr("message") = message
                        xdr("source") = stsource
                        xdr("sourcefile") = stfile.ToLower
                        xdr("sourceline") = CStr(stline)
                        xdt.Rows.Add(xdr)
                        xds.Tables.Add(xdt)
                        Dim cbd As CallBackStruct
                        For Each cbd In m_CallBacks
                            cbd.CallBackProc.Invoke(xds)
                        Next
                        If m_debugcallback IsNot Nothing Then
                            m_debugcallback.Invoke(logline)
                        End If
                    Else
                        ' Event-log mode: Critical and AppError map to Error entries, Warning to
                        ' Warning, and all other levels to Information.
                        Dim msg As String = message & " - " & stsource & ", " & stfile & "(" & stline & ")"
                        Dim EventType As Diagnostics.EventLogEntryType = EventLogEntryType.Information
                        Select Case level
                            Case TraceLevels.Critical, TraceLevels.AppError
                                EventType = EventLogEntryType.Error
                            Case TraceLevels.Warning
                                EventType = EventLogEntryType.Warning
                            Case Else
                                EventType = EventLogEntryType.Information
                        End Select
                        Me.m_eventlog.WriteEntry(msg, EventType)
                    End If
                Catch ex As Exception
                    ' Any failure while writing is swallowed so tracing never breaks the caller;
                    ' the flag is only set and nothing is shown.
                    If Not Me.m_IsErrorShown Then
                        Me.m_IsErrorShown = True
                    End If

                Finally

                End Try


            End If
        End If
    End Sub
    ''' <summary>
    ''' Empties the current log by deleting the file and reopening it in Append mode. The streams
    ''' are opened first if needed, so the Close calls have objects to act on. Throws
    ''' FileNotFoundException if the file was never created.
    ''' </summary>
    Public Sub Clear()

        If Not My.Computer.FileSystem.FileExists(m_logfilepath) Then _
            Throw New IO.FileNotFoundException("Logdatei '" & m_logfilepath & "' nicht gefunden.")

        If Me.m_f Is Nothing Then
            Me.m_f = New IO.FileStream(m_logfilepath, IO.FileMode.Append, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            Me.m_fs = New IO.StreamWriter(m_f)
        End If

        m_fs.Close()
        m_f.Close()

        My.Computer.FileSystem.DeleteFile(m_logfilepath)
        m_f = Nothing
        m_fs = Nothing
        If m_f Is Nothing Then
            Me.m_f = New IO.FileStream(m_logfilepath, IO.FileMode.Append, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            Me.m_fs = New IO.StreamWriter(m_f)
        End If
        GetInstance.Trace("Die aktuelle Log-Datei wurde geleert.")


    End Sub
    ''' <summary>
    ''' Parses the current log file into a new DataSet stored in m_ds. It closes the writer streams
    ''' to read the file, so they must already be open, as after at least one file-mode Trace.
    ''' m_Locked keeps Trace calls from writing in the meantime.
    ''' </summary>
    Public Function ReadLogToDataset() As DataSet

        If Not My.Computer.FileSystem.FileExists(m_logfilepath) Then Throw New IO.FileNotFoundException("Logdatei '" & m_logfilepath & "' nicht gefunden.")
        Me.Flush()
        Me.m_ds = New DataSet("eventlog")
        Me.m_dt = New DataTable("events")
        m_dt.Columns.Add(New DataColumn("category", GetType(String)))
        m_dt.Columns.Add(New DataColumn("line", GetType(Integer)))
        m_dt.Columns.Add(New DataColumn("date", GetType(Date)))
        m_dt.Columns.Add(New DataColumn("message", GetType(String)))
        m_dt.Columns.Add(New DataColumn("source", GetType(String)))
        m_dt.Columns.Add(New DataColumn("sourcefile", GetType(String)))
        m_dt.Columns.Add(New DataColumn("sourceline", GetType(String)))
        m_Locked = True
        Dim i As Integer = 0
        Dim ln As String
        Me.m_fs.Close()
        Me.m_f.Close()
        Dim sr As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(m_logfilepath)
        While Not sr.EndOfStream
            ln = sr.ReadLine
            ' The counter advances for every physical line, including skipped ones, so "line"
            ' matches the position in the file.
            i += 1
            Dim arSp As String() = ln.Split(vbTab)
            Dim xdr As DataRow = m_dt.NewRow
            ' Lines that don't parse are skipped silently. A header line has only six tab fields
            ' (date, level, text and three dashes), so reading arSp(6) throws and the header is
            ' left out.
            Try
                xdr("line") = i
                xdr("date") = CDate(arSp(0))
                xdr("category") = CInt(arSp(1))
                xdr("message") = arSp(2)
                xdr("source") = arSp(4)
                xdr("sourcefile") = arSp(5).ToLower
                xdr("sourceline") = arSp(6)
                m_dt.Rows.Add(xdr)
            Catch ex As Exception

            End Try
        End While
        ' Resyncs the counter so later callback rows continue the numbering from the end of the
        ' file.
        m_lastlinenum = i
        sr.Close()
        m_ds.Tables.Add(m_dt)

        ' Reopens the file for appending so the next Trace continues in the same file.
        m_f = Nothing
        m_fs = Nothing
        If m_f Is Nothing Then
            Me.m_f = New IO.FileStream(m_logfilepath, IO.FileMode.Append, IO.FileAccess.Write, IO.FileShare.ReadWrite)
            Me.m_fs = New IO.StreamWriter(m_f)
        End If
        m_Locked = False
        Return Me.m_ds
    End Function
    Public Shared ReadOnly Property IsInitialized As Boolean
        Get
            Return m_isinitialized
        End Get
    End Property
    Public Shared ReadOnly Property GetInstance() As CERPTracing
        Get
            Return myInstance
        End Get
    End Property
    ''' <summary>
    ''' When True, messages above Information are dropped regardless of the trace level; False makes
    ''' the level apply again.
    ''' </summary>
    Public WriteOnly Property StopLoggingVerbose() As Boolean
        Set(ByVal value As Boolean)
            If value Then
                Me.mVerboseLoggingStopped = True
            Else
                Me.mVerboseLoggingStopped = False
            End If
        End Set
    End Property
    ReadOnly Property LogFile As String
        Get
            Return m_logfilepath
        End Get
    End Property
    ReadOnly Property LogPath As String
        Get
            Return m_logpath
        End Get
    End Property
    ReadOnly Property SessionID As String
        Get
            Return m_sessionid
        End Get
    End Property
    ReadOnly Property AppID As String
        Get
            Return m_appid
        End Get
    End Property

    ''' <summary>
    ''' Setting Startup stores Verbose2 without a notice; any other value is logged through the
    ''' shared instance, and that notice is written because its Information level always passes the
    ''' filter.
    ''' </summary>
    Public Property TraceLevel As TraceLevels
        Get
            Return Me.mTraceLevel
        End Get
        Set(value As TraceLevels)
            If value = TraceLevels.Startup Then
                Me.mTraceLevel = TraceLevels.Verbose2
            Else
                Me.mTraceLevel = value
                GetInstance.Trace("Das Tracelevel der Anwendung wurde geändert. Es werden Nachrichten mit einer Priorität '" & CType(value, Integer) & "' oder höher gespeichert.")
            End If

        End Set
    End Property
    Public Delegate Sub CallBackDelegate(ds As DataSet)
    Public Delegate Sub DebugCallbackDelegate(msg As String)
    ''' <summary>
    ''' Receives each formatted file line after the DataSet callbacks; it isn't used in event-log
    ''' mode.
    ''' </summary>
    Public Property DebugCallBack As DebugCallbackDelegate
        Get
            Return Me.m_debugcallback
        End Get
        Set(value As DebugCallbackDelegate)
            Me.m_debugcallback = value
        End Set
    End Property
#Region " PRIVATE "
#Region " Fields "
    Private Shared myInstance As CERPTracing
    Private m_appid As String = "acescerplog"
    Private m_logpath As String = ""
    Private m_logfilepath As String = ""
    Private m_sessionid As String = ""
    Private m_purgeoldfiles As Boolean = False
    Private m_purgedays As Integer = 10
    Private m_purgefilecount As Integer = 10
    Private mTraceSQLPerformanceData As Boolean = False
    Private mTraceLevel As TraceLevels = TraceLevels.NoTrace
    Private mTraceLevelOld As TraceLevels = TraceLevels.NoTrace
    Private mVerboseLoggingStopped As Boolean
    Private msql_fs As IO.StreamWriter
    Private msql_f As IO.FileStream
    Private m_fs As IO.StreamWriter
    Private m_f As IO.FileStream
    Private m_IsErrorShown As Boolean
    Private m_Locked As Boolean
    Private m_ds As DataSet
    Private m_dt As DataTable
    Private m_lastlinenum As Integer
    Private m_LoggingSuppressed As Boolean
    Private m_ismuted As Boolean = False
    Private m_eventlog As Diagnostics.EventLog
    ''' <summary>
    ''' Rollover threshold in bytes for the log file, compared with the stream length in Trace.
    ''' </summary>
    Private m_maxlogfilesize As Integer = 2 * 1024 * 1024
    Private m_isbannerwritteninthissession As Boolean = False
    Private Shared m_isinitialized As Boolean = False
    Private m_perfcount0 As Date
    Private m_perfcount1 As Date
    Private m_isperfcounting As Boolean = False
    Private m_perfcountmode As PerfCountModes
    Private m_perfcountname As String
    Private m_debugcallback As DebugCallbackDelegate
    ''' <summary>
    ''' Holds each registered callback with its Guid token; Trace calls them in registration order.
    ''' </summary>
    Private m_CallBacks As New List(Of CallBackStruct)
#End Region
#End Region

    ''' <summary>
    ''' Does nothing unless the Debug/PerfCounter registry value is true. Only one count can run at
    ''' a time; starting a second one before EndPerfCount throws.
    ''' </summary>
    Public Sub StartPerfCount(perfcountname As String, mode As PerfCountModes)
        If Not CERPRegistry.GetBoolValue("Debug", "PerfCounter", False, CERPRegistry.Hives.UsePredefined) Then Exit Sub
        If Me.m_isperfcounting Then
            Throw New InvalidOperationException("PerformanceCounter wurde bereits gestartet")
        End If
        Me.m_isperfcounting = True
        Me.m_perfcountmode = mode
        Me.m_perfcountname = perfcountname
        Me.m_perfcount0 = Date.Now
    End Sub
    ''' <summary>
    ''' Returns without output if no count is running, which includes every case where
    ''' StartPerfCount was disabled by the registry.
    ''' </summary>
    Public Sub EndPerfCount()
        If Not Me.m_isperfcounting Then Exit Sub
        m_perfcount1 = Date.Now
        Me.m_isperfcounting = False
        ' Each mode bit is tested on its own, so a mode of 3 both shows the elapsed milliseconds
        ' and logs them at Information level.
        If (Me.m_perfcountmode And PerfCountModes.ToDisplay) > 0 Then
            MessageBox.ShowInfo("PerformanceCounter '" & m_perfcountname & "' Laufzeit: " & (m_perfcount1 - m_perfcount0).TotalMilliseconds & " ms", "Information", Nothing)
        End If
        If (Me.m_perfcountmode And PerfCountModes.ToTraceLog) > 0 Then
            GetInstance.Trace("PerformanceCounter '" & m_perfcountname & "' Laufzeit: " & (m_perfcount1 - m_perfcount0).TotalMilliseconds & " ms")
        End If
    End Sub


End Class
