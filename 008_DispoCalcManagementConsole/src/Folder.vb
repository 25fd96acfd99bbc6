' Base folder for the console that ties each folder's lifecycle to the main window's workplace. On
' initialization it restores the folder's layout sizes from application settings and shows its
' title in the status bar. For container folders, SetInterface docks the folder control into
' Client1 and sets the captions. Resize writes the same sizes back to the current-user registry
' under the same key. Read callbacks and commands are passed on to the main window, and
' WM_SETREDRAW wrappers pause and resume painting of a window.
Imports Quavitix.CERP.LibApplication
Imports System.Runtime.InteropServices

Public Class Folder : Inherits FolderBase
    ''' <summary>
    ''' Set once in the constructor, but the members below read the workplace through My.Application
    ''' directly.
    ''' </summary>
    Protected m_MainUserInterface As Workplace

#Region "Windows 32 API function to suspend drawing"

    Private Const WM_SETREDRAW = 11

    'SendMessage to toggle the redraw flag
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    End Function
#End Region

    Public Overrides ReadOnly Property IsCurrentFolder() As Boolean
        Get
            ' Uses reference identity, so this is true only when the workplace's current folder is
            ' this exact instance.
            Return My.Application.WinMain.Workplace.CurrentFolder Is Me
        End Get
    End Property

    Public Overridable ReadOnly Property AllowSuspendDrawingOnFolderChange As Boolean = True

    Sub New(ByVal Parameters As System.Collections.SortedList, ByVal folderfilter As String)
        MyBase.New(Parameters, folderfilter)
        m_MainUserInterface = My.Application.WinMain.Workplace
    End Sub

    Protected Overrides Sub InitializeInterface()
        MyBase.InitializeInterface()
        ' The settings key is the full type name with its first 10 characters removed; a type name
        ' shorter than 10 characters makes Substring throw. Defaults of 100 and 200 apply when
        ' nothing is stored.
        My.Application.WinMain.Workplace.LayoutAddClientHeight = Quavitix.CERP.LibSystem.CERPApplicationSettings.GetInstance.GetSettingValue("Folders\" & Me.GetType().ToString.Substring(10), "LayoutAdditionalContentHeight", 100)
        My.Application.WinMain.Workplace.LayoutAddClient1Width = Quavitix.CERP.LibSystem.CERPApplicationSettings.GetInstance.GetSettingValue("Folders\" & Me.GetType().ToString.Substring(10), "LayoutAdditionalContent1Width", 200)

        My.Application.WinMain.SetLeftStatusText("statuscommon", FolderTitle)
    End Sub

    Protected Overrides Sub SetInterface()
        'Container-Frames einhängen, falls es sich um einen Container handelt.
        If IsContainer Then

            My.Application.WinMain.Workplace.InterfaceAdd(Quavitix.CERP.LibApplication.Workplace.UserInterfaceAreas.Client1, m_folderctl)
            My.Application.WinMain.Workplace.InterfaceCaption(Quavitix.CERP.LibApplication.Workplace.UserInterfaceAreas.Content, FolderTitle)

            ' A "clienttitle" parameter overrides the default Client1 caption.
            If m_Parameters.Contains("clienttitle") Then
                My.Application.WinMain.Workplace.InterfaceCaption(Quavitix.CERP.LibApplication.Workplace.UserInterfaceAreas.Client1, m_Parameters("clienttitle").ToString)
            Else
                My.Application.WinMain.Workplace.InterfaceCaption(Quavitix.CERP.LibApplication.Workplace.UserInterfaceAreas.Client1, "Ordner")
            End If

            My.Application.WinMain.Workplace.InterfaceStatus(Quavitix.CERP.LibApplication.Workplace.UserInterfaceAreas.Client1, True)


        End If
    End Sub

    Protected Overrides Sub AsyncFolderReadCallback(ByVal status As FolderBase.FolderStatus, ByVal ex As System.Exception)
        ' The base handler runs first, so folder state is updated before the main window reacts.
        MyBase.AsyncFolderReadCallback(status, ex)
        My.Application.WinMain.AsyncFolderReadCallback(status, ex)
    End Sub

    Protected Overrides Sub AsyncFolderReadDataFinished()
        MyBase.AsyncFolderReadDataFinished()
    End Sub

    Public Overrides Sub Resize()
        ' Persists the current sizes as strings under the key InitializeInterface reads, so the
        ' next opening restores them.
        Call Quavitix.CERP.LibSystem.CERPRegistry.SetValue("Folders\" & Me.GetType().ToString.Substring(10), "LayoutAdditionalContentHeight", My.Application.WinMain.Workplace.LayoutAddClientHeight, Microsoft.Win32.RegistryValueKind.String, Quavitix.CERP.LibSystem.CERPRegistry.Hives.CurrentUser)
        Call Quavitix.CERP.LibSystem.CERPRegistry.SetValue("Folders\" & Me.GetType().ToString.Substring(10), "LayoutAdditionalContent1Width", My.Application.WinMain.Workplace.LayoutAddClient1Width, Microsoft.Win32.RegistryValueKind.String, Quavitix.CERP.LibSystem.CERPRegistry.Hives.CurrentUser)
    End Sub
    Protected Overrides Sub OnExecuteCommand(ByVal cmd As String)
        ' Sends the folder ID with the command so the main window knows which folder issued it.
        My.Application.WinMain.SendCommand(cmd, FolderID)
    End Sub

    Protected Function GetDatabase() As Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase
        Dim dbkey As String = GetParameterValueAsString("databasekey", "")
        ' A missing or empty "databasekey" selects the content database; any other value is looked
        ' up among the external databases.
        If dbkey = "" Then
            Return My.Application.ContentDatabase
        Else
            Return My.Application.DatabasesExternal.Databases.Item(GetParameterValueAsString("databasekey", ""))
        End If
    End Function

    Public Sub SuspendDrawing(ByVal hwnd As IntPtr)
        Try
            ' A wParam of 0 turns redrawing off; any exception is swallowed.
            SendMessage(hwnd, WM_SETREDRAW, 0, 0)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ResumeDrawing(ByVal hwnd As IntPtr)
        'resume drawing
        SendMessage(hwnd, WM_SETREDRAW, -1, 0)
    End Sub
End Class
