' Designer-generated partial part of the IDE window, a subclass of CERPWindowOffice2016Ex, that
' declares the window's Janus command-bar commands, context menus, docking panels, status bar,
' timer, grid and shell control as fields. It also holds two FileStorage references and a Win32
' key-state import. The controls are only declared here, so their layout and event wiring are set
' up in the class's other partial parts.
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibSystem

Namespace ACPL
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinIDE
    Inherits CERPWindowOffice2016Ex

    ''' <summary>
    ''' Designer container for non-visual components; in the usual WinForms pattern the form
    ''' disposes whatever is added to it when the form is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any partial part of this class attach handlers with Handles clauses.
    ''' Some names differ only by a trailing digit, such as file_open, file_open1 and file_open2, so
    ''' match them exactly when wiring handlers.
    ''' </summary>
    Friend WithEvents ctxObjectExplorer As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents object_addindentifier1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents object_addgetobject1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents filestartpage1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents view_titlepage1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents view_titlepage As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents filestartpage As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator10 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents runprogrambreakinto1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents runprogrambreakinto As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents StatusBar As Janus.Windows.Ribbon.RibbonStatusBar
    Friend WithEvents StatusBarPanel1 As Janus.Windows.Ribbon.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As Janus.Windows.Ribbon.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As Janus.Windows.Ribbon.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As Janus.Windows.Ribbon.StatusBarPanel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so a Tick handler can update the status
    ''' bar panels without marshalling.
    ''' </summary>
    Friend WithEvents StatusBarTimer As System.Windows.Forms.Timer
    Friend WithEvents file_open1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents fileopen_server As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents file_open As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents fileopen_client1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents fileopen_server2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents filenew1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents filenew As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents filenew_client1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents filenew_server1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents filenew_server As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents file_open2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents PanelExplorerGroup As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents PanelOpenCodeUnits As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents PanelCodeunitExplorerContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents PanelObjectexplorer As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents PanelObjectexplorer2Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents gridCodeunits As CERPGridEX
    Friend WithEvents copy_fileguid As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ctxOpenCodeunits As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents copy_fileguid1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents runprogram3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents runprogrambreakinto3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents runprogrambreak3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents contextaddcurrentcontext_value1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents context1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents contextremove1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents contextremove As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents contextaddobject1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents PanelDirect As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents PanelDirectContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents ShellDirect As Quavitix.CERP.LibControls.ShellControl.ShellControl

    ''' <summary>
    ''' Protected so derived windows can reach the client and server storages; both start as Nothing
    ''' and must be assigned before any member is read through them.
    ''' </summary>
    Protected m_fs_acplclient As FileStorage
    Protected m_fs_acplserver As FileStorage

    ''' <summary>
    ''' Win32 GetKeyState returns a Short whose high bit is set while the key is held, so a negative
    ''' result means pressed, for example GetKeyState(Keys.ShiftKey) &lt; 0 while Shift is down. The
    ''' low bit reports the toggle state of keys such as Caps Lock. ExactSpelling stops the runtime
    ''' from adding an A or W suffix, and CharSet has no effect because the function takes no
    ''' strings.
    ''' </summary>
    <Runtime.InteropServices.DllImport("User32.dll", EntryPoint:="GetKeyState", ExactSpelling:=True, CharSet:=Runtime.InteropServices.CharSet.Auto)> _
    Friend Shared Function GetKeyState(ByVal KeyCode As Integer) As Short
    End Function
End Class
End Namespace
