' Starts files or documents as processes, brings a running process's window to the front, and
' finds which processes hold a file open. Missing files are reported as FileNotFoundException, and
' one variant shows the error itself and returns Nothing. Another variant uses a shell verb and
' falls back to the "open with" dialog. WhoIsLocking drives the Restart Manager in a fixed order:
' start a session, register the path, query the list, and always end the session. The private
' structures and enums mirror the native layouts that those calls marshal.
Option Explicit On
Option Strict On
Imports System.Runtime.InteropServices
Public Class ProcessManager

    ''' <summary>
    ''' This structure contains information about the application specified by Restart Manager.
    ''' </summary>
    <StructLayoutAttribute(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
    Private Structure RM_PROCESS_INFO
        Public Process As RM_UNIQUE_PROCESS

        ''' <summary>
        ''' ByValTStr with CCH_RM_MAX_APP_NAME + 1 makes a fixed inline character buffer with room
        ''' for the terminating null. The structure size must match the native one, or every element
        ''' after the first in the RmGetList array is read at the wrong offset.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=CCH_RM_MAX_APP_NAME + 1)> _
        Public strAppName As String

        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=CCH_RM_MAX_SVC_NAME + 1)> _
        Public strServiceShortName As String

        Public ApplicationType As RM_APP_TYPE

        Public AppStatus As UInt32

        Public TSSessionId As UInt32

        <MarshalAs(UnmanagedType.Bool)> _
        Public bRestartable As Boolean
    End Structure

    ''' <summary>
    ''' A unique identifier for a process, used by Restart Manager to identify running processes.
    ''' </summary>
    Private Structure RM_UNIQUE_PROCESS
        ''' <summary>
        ''' Only this field of the returned data is used, to look up the Process object.
        ''' </summary>
        Public dwProcessId As Integer
        Public ProcessStartTime As System.Runtime.InteropServices.ComTypes.FILETIME
    End Structure

    Private Enum RM_APP_TYPE
        RmUnknownApp
        RmMainWindow
        RmOtherWindow
        RmService
        RmExplorer
        RmConsole
        ''' <summary>
        ''' The earlier members count up from 0 to 5, so only this one needs an explicit value.
        ''' </summary>
        RmCritical = 1000
    End Enum

    Private Const RmRebootReasonNone As Int32 = 0
    Private Const CCH_RM_MAX_APP_NAME As Integer = 255
    Private Const CCH_RM_MAX_SVC_NAME As Integer = 63

    <Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Private Shared Function ShowWindow(ByVal hWnd As IntPtr, ByVal flags As ShowWindowEnum) As Boolean
    End Function

    ''' <summary>
    ''' ShowMaximized and Maximize share the value 3; only Restore is used below.
    ''' </summary>
    Private Enum ShowWindowEnum
        Hide = 0
        ShowNormal = 1
        ShowMinimized = 2
        ShowMaximized = 3
        Maximize = 3
        ShowNormalNoActivate = 4
        Show = 5
        Minimize = 6
        ShowMinNoActivate = 7
        ShowNoActivate = 8
        Restore = 9
        ShowDefault = 10
        ForceMinimized = 11
    End Enum

    <Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Private Shared Function SetForegroundWindow(ByVal hwnd As IntPtr) As Integer
    End Function

    <Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Private Shared Function IsIconic(ByVal hWnd As IntPtr) As <MarshalAs(UnmanagedType.Bool)> Boolean
    End Function

    ''' <summary>
    ''' Native error 2 (file not found) becomes a FileNotFoundException that carries the path, and
    ''' every other error is passed on to the caller.
    ''' </summary>
    Public Shared Function StartProcess(fpath As String) As Process
        Try
            Return Process.Start(fpath)
        Catch ex As ComponentModel.Win32Exception
            If ex.NativeErrorCode = 2 Then Throw New IO.FileNotFoundException(ex.Message, fpath, ex)
            Throw ex
        Catch ex2 As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Any failure is shown softly with a German message and the path, then Nothing is returned.
    ''' Process.Start can also return Nothing when no new process was started, so Nothing does not
    ''' always mean an error.
    ''' </summary>
    Public Shared Function StartProcessSafe(fpath As String) As Process
        Try
            Return StartProcess(fpath)
        Catch ex As Exception
            ErrorHandlerMaster.ShowError(ex, ErrorHandlerMaster.ErrorDisplayModes.Soft, "Die Datei '" & fpath & "' konnte nicht geöffnet oder gestartet werden", "Dateifehler")
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' An empty verb leaves ProcessStartInfo on its default action; otherwise a verb such as
    ''' "print" picks the shell action.
    ''' </summary>
    Public Shared Function StartProcessWithShellExecute(fpath As String, Optional verb As String = "") As Process
        Try
            Dim psi As New ProcessStartInfo(fpath)
            If verb.Length > 0 Then psi.Verb = verb
            Return Process.Start(psi)
        Catch ex As ComponentModel.Win32Exception
            If ex.NativeErrorCode = 2 Then Throw New IO.FileNotFoundException(ex.Message, fpath, ex)
            ' In this case the returned Process is the rundll32 host showing the dialog, not an
            ' application that has opened the file.
            If ex.NativeErrorCode = 1155 Then 'Diese Datei enthält keine Anwendung zum Ausführen der gewünschten Aktion. Informationen zum Auswählen eines Programms erhalten Sie in der Systemsteuerung unter "Standardprogramme". Möchten Sie die Informationen jetzt anzeigen?
                Return Process.Start("rundll32.exe", "shell32.dll,OpenAs_RunDLL " & fpath) 'open the explorer "open with" dialog
            End If
            Throw ex
        Catch ex2 As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The window is restored only when it is minimized and has a handle, and SetForegroundWindow
    ''' is then called on that same handle.
    ''' </summary>
    Public Shared Sub ActivateRunningProcess(processid As Integer)
        Dim p As Process = Process.GetProcessById(processid)
        If p IsNot Nothing Then
            If p.MainWindowHandle <> IntPtr.Zero AndAlso IsIconic(p.MainWindowHandle) Then ShowWindow(p.MainWindowHandle, ShowWindowEnum.Restore)

            SetForegroundWindow(p.MainWindowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Only a failure to start the session throws to the caller. Later errors are shown through
    ''' CERPException, and the list gathered so far is returned, which is empty unless the final
    ''' fill succeeded.
    ''' </summary>
    Public Shared Function WhoIsLocking(path As String) As List(Of Process)
        Dim handle As UInt32
        ' A fresh GUID gives each call its own session key.
        Dim key As String = Guid.NewGuid().ToString()
        Dim processes As New List(Of Process)()
        Dim res = RmStartSession(handle, 0, key)

        If (res <> 0) Then
            Throw New Exception("Could not begin restart session.  Unable to determine file locker.")
        End If

        Try
            Const ERROR_MORE_DATA As Integer = 234
            Dim pnProcInfoNeeded As UInt32 = 0
            Dim pnProcInfo As UInt32 = 0
            Dim lpdwRebootReasons As UInt32 = RmRebootReasonNone
            Dim resources As String() = {path}

            ' One file is registered, with no applications or services, so the list covers only
            ' processes using this path.
            res = RmRegisterResources(handle, CUInt(resources.Length), resources, 0, Nothing, 0, Nothing)

            If (res <> 0) Then
                Throw New Exception("Could not register resource.")
            End If

            Dim loopCounter As Integer = 0

            'Note: there's a race condition here -- the first call to RmGetList() returns
            '	   the total number of process. However, when we call RmGetList() again to get
            '	   the actual processes this number may have increased.
            res = RmGetList(handle, pnProcInfoNeeded, pnProcInfo, Nothing, lpdwRebootReasons)

            ' The first call passes no buffer. A result of 0 means no process holds the file and
            ' the empty list is returned; ERROR_MORE_DATA means pnProcInfoNeeded now holds the
            ' count.
            If (res = ERROR_MORE_DATA) Then
                Do
                    ' The upper bound is count minus one, so for example a needed count of 3 gives
                    ' bound 2 and three elements.
                    Dim processInfo As RM_PROCESS_INFO() = New RM_PROCESS_INFO(CType(pnProcInfoNeeded - 1, Integer)) {}
                    ' On input pnProcInfo tells RmGetList the buffer capacity; on output it holds
                    ' how many entries were filled.
                    pnProcInfo = pnProcInfoNeeded

                    'Get the list
                    res = RmGetList(handle, pnProcInfoNeeded, pnProcInfo, processInfo, lpdwRebootReasons)

                    If (res = 0) Then
                        ' The list is replaced rather than appended to, so a retry never keeps
                        ' entries from an earlier pass.
                        processes = New List(Of Process)(CType(pnProcInfo, Integer))

                        'Enumerate all of the results and add them to the 
                        'list to be returned
                        Dim i As Integer
                        ' This walks only the filled entries; with pnProcInfo = 2 it reads indexes
                        ' 0 and 1.
                        For i = 0 To CType(pnProcInfo - 1, Integer)
                            Try
                                ' A process that exited after the query makes GetProcessById throw
                                ' ArgumentException, and it is skipped.
                                processes.Add(Process.GetProcessById(processInfo(i).Process.dwProcessId))
                                'catch the error -- in case the process is no longer running
                            Catch generatedExceptionName As ArgumentException
                            End Try
                        Next
                    Else
                        ' If more processes appeared between the two calls, the loop resizes the
                        ' buffer from the new pnProcInfoNeeded and tries again, giving up on the
                        ' fifth retry.
                        If (res = ERROR_MORE_DATA) Then

                            'Update loopCounter
                            loopCounter += 1

                            'After the fifth retry of RmGetList() -- bail.
                            'The system state is changing too rapidly for this call to
                            'be useful.
                            If (loopCounter >= 5) Then

                                Debug.Assert(False)

                                Throw New Exception("Could not list processes locking resource (" & res.ToString() & ").")
                            End If

                        Else

                            'Some other error...
                            Debug.Assert(False)
                            Throw New Exception("Could not list processes locking resource (" & res.ToString() & ").")
                        End If
                    End If
                Loop While (res = ERROR_MORE_DATA)
            ElseIf (res <> 0) Then
                Throw New Exception("Could not list processes locking resource. Failed to get size of result.")
            End If

        Catch ex As Exception
            CERPException.ShowException(ex, False, Nothing)
        Finally
            ' Ending the session in Finally releases it on every path, including the exceptions
            ' thrown inside the Try.
            RmEndSession(handle)
        End Try

        Return processes
    End Function

    ''' <summary>
    ''' A Unicode CharSet marshals the file names as wide strings.
    ''' </summary>
    <DllImport("rstrtmgr.dll", CharSet:=CharSet.Unicode)> _
    Private Shared Function RmRegisterResources(pSessionHandle As UInt32, nFiles As UInt32, rgsFilenames As String(), nApplications As UInt32, <[In]> rgApplications As RM_UNIQUE_PROCESS(), nServices As UInt32, rgsServiceNames As String()) As Int32
    End Function

    <DllImport("rstrtmgr.dll", CharSet:=CharSet.Auto)> _
    Private Shared Function RmStartSession(ByRef pSessionHandle As UInt32, dwSessionFlags As Int32, strSessionKey As String) As Int32
    End Function

    <DllImport("rstrtmgr.dll")> _
    Private Shared Function RmEndSession(pSessionHandle As UInt32) As Int32
    End Function

    ''' <summary>
    ''' [In, Out] makes the marshaler copy the filled structures back into the managed array.
    ''' </summary>
    <DllImport("rstrtmgr.dll")> _
    Private Shared Function RmGetList(dwSessionHandle As UInt32, ByRef pnProcInfoNeeded As UInt32, ByRef pnProcInfo As UInt32, <[In], Out> rgAffectedApps As RM_PROCESS_INFO(), ByRef lpdwRebootReasons As UInt32) As Int32
    End Function

End Class
