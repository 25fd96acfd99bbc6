' Declares the designer-managed fields of a ribbon window built on an Office 2016 style ribbon
' panel base. These are a status bar with three panels, ribbon groups and drop-down commands for
' saving, confirming, archiving and notifying, and four Janus rebars. Every control is declared
' WithEvents, so Handles clauses in the class can attach to its events. Alongside them sits the
' window's own state: the Activity shown, a print preview control, save status icons, an unlock
' thread and a SendMessage import for setting an edit control's formatting rectangle.
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.NativeStructs
Imports Janus.Windows.Ribbon
Imports Janus.Windows.UI.CommandBars
Imports Syncfusion.Windows.Forms.Tools


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WinActivity
    Inherits LibSystem.CERPWindowOffice2016ExRibbonPanel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents StatusBar As Janus.Windows.Ribbon.RibbonStatusBar
    Friend WithEvents StatusCommon As Janus.Windows.Ribbon.StatusBarPanel
    Friend WithEvents StatusCreated As Janus.Windows.Ribbon.StatusBarPanel
    Friend WithEvents StatusSave As Janus.Windows.Ribbon.StatusBarPanel
    ''' <summary>
    ''' Each command's declared type decides which events a Handles clause can bind to, so changing
    ''' a field's type breaks any handler that expects DropDownCommand events.
    ''' </summary>
    Friend WithEvents rtgCmdStartRelations As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgStartOrganize As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdStartActionsSaveCloseConfirmation As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartActionsSaveCloseConfirm As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartActionsSaveCloseUnconfirm As Janus.Windows.Ribbon.DropDownCommand
    ''' <summary>
    ''' Separator commands only divide neighbouring commands visually and carry no action of their
    ''' own.
    ''' </summary>
    Friend WithEvents SeparatorCommand1 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents rtgCmdStartActionsSaveClose2 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartConfirmations As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgStartOrganizeArchivePDFA3B As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartOrganizeArchiveZip As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents SeparatorCommand2 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents rtgCmdStartOrganizeArchiveBrowse As Janus.Windows.Ribbon.DropDownCommand
    ''' <summary>
    ''' These rebars come from the Janus CommandBars library, not the Ribbon library used by the
    ''' fields above.
    ''' </summary>
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents rtgCmdStartOrganizeNotify As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartOrganizeNotifyClerks As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents SeparatorCommand3 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents rtgCmdStartOrganizeNotifyUsers As Janus.Windows.Ribbon.DropDownCommand
    ''' <summary>
    ''' Label commands show text inside the ribbon and raise no command of their own.
    ''' </summary>
    Friend WithEvents rtgLblStartOrganizeNotifyDivider As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents rtgLblStartOrganizeNotifyUsers As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents RibbonTab1 As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents rtgStartShare As Janus.Windows.Ribbon.RibbonGroup

    'partial class cerpwindow implementation
    Protected m_activity As Activity

    'printpreview
    Protected ppc As System.Windows.Forms.PrintPreviewControl

    'auto show textfield panel
    Private m_paneltextfields_closed As Boolean

    'save methods statusbar icons
    Private m_ico_save As System.Drawing.Icon
    ''' <summary>
    ''' The icons are instance fields, so each open window holds its own set.
    ''' </summary>
    Private m_ico_save_tick As System.Drawing.Icon
    Private m_ico_save_revert As System.Drawing.Icon

    'form object lock: unlock thread (optional if objectbase is locked and unlockable)
    Private m_UnlockFormThread As System.Threading.Thread

    ''' <summary>
    ''' Windows edit-control message code for setting the formatting rectangle; it must keep the
    ''' value Windows defines.
    ''' </summary>
    Private Const EM_SETRECT As Int32 = &HB3

    ''' <summary>
    ''' SendMessage overload that passes RECT ByRef, so the marshaler hands the native call a
    ''' pointer to the structure as lParam, which is what EM_SETRECT expects.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("User32.dll", EntryPoint:="SendMessage", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Private Shared Function SendMessageRefRect(ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wParam As Int32, ByRef rect As RECT) As Int32
    End Function

End Class
