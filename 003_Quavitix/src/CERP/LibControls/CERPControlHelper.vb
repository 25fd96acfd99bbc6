' Searches a control tree, turns window painting off and on through user32 calls, and briefly
' flashes registered edit boxes orange. GetFocusedControl and GetControls both walk the tree depth
' first from the parent they are given. SetLock must be called with True and later with False on
' the same handle, because only the False call turns drawing back on and repaints.
' ControlFlashRegister adds controls to a shared list that FlashControls consumes and then
' empties.
Imports System.Runtime.InteropServices

Namespace CERP.LibControls

Public Class CERPControlHelper

    ''' <summary>
    ''' Sequential layout keeps the fields in Win32 RECT order, so the structure can be passed by
    ''' reference to GetClientRect and RedrawWindow.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    <System.Runtime.InteropServices.DllImportAttribute("user32.dll", CharSet:=CharSet.Auto)> _
    Private Shared Function GetClientRect(ByVal hWnd As IntPtr, ByRef lpRECT As RECT) As Integer
    End Function
    Private Const RDW_INVALIDATE As Integer = 1
    Private Const WM_SETREDRAW = &HB ' 11
    Private Const RDW_ALLCHILDREN = 128 ' paint child
    Private Const RDW_UPDATENOW = 256 ' force wm_paint
    Private Const RDW_ERASE = 4 ' force wm_erasebackground


    ' Sends a message to the control
    Public Declare Auto Function SendMessage Lib "user32.dll" ( _
            ByVal hWnd As IntPtr, ByVal msg As Int32, _
            ByVal wParam As IntPtr, ByVal lParam As IntPtr _
            ) As IntPtr

    ' Forces the re-paint of the region in some window.
    <System.Runtime.InteropServices.DllImportAttribute("user32.dll", CharSet:=CharSet.Auto)> _
    Private Shared Function RedrawWindow( _
            ByVal hWnd As IntPtr, ByRef lprcUpdate As RECT, _
            ByVal hrgnUpdate As IntPtr, ByVal flags As Integer) As Integer
    End Function

    ''' <summary>
    ''' One list is shared by every caller. It accepts duplicates and is emptied only at the end of
    ''' FlashControls.
    ''' </summary>
    Private Shared m_controls4flash As New Generic.List(Of System.Windows.Forms.Control)

    ' per al control Janus.Windows.GridEX.EditControls.EditBox
    Public Shared Function GetFocusedControl(ByVal parent As System.Windows.Forms.Control) As System.Windows.Forms.Control
        ' Returns the first focused control found depth first. For the three types below, a
        ' control that merely contains the focus is returned itself, so the search stops there and
        ' does not reach an inner child. Returns Nothing when nothing in the tree has focus.
        If parent.Focused Then Return parent
        If TypeOf parent Is Janus.Windows.GridEX.EditControls.EditBox Then
            If DirectCast(parent, Janus.Windows.GridEX.EditControls.EditBox).ContainsFocus Then Return parent
        End If
        If TypeOf parent Is Janus.Windows.EditControls.UIComboBox Then
            If DirectCast(parent, Janus.Windows.EditControls.UIComboBox).ContainsFocus Then Return parent
        End If
        If TypeOf parent Is CERPRichText Then
            If DirectCast(parent, CERPRichText).ContainsFocus Then Return parent
        End If
        For Each ch As System.Windows.Forms.Control In parent.Controls
            Dim ctl As System.Windows.Forms.Control = GetFocusedControl(ch)
            If ctl IsNot Nothing Then Return ctl
        Next
        Return Nothing
    End Function

    Public Shared Function GetControls(ByVal tp As Type, ByVal parent As System.Windows.Forms.Control) As Generic.List(Of System.Windows.Forms.Control)
        Dim controls As New Generic.List(Of System.Windows.Forms.Control)
        ' Only the exact runtime type matches, so a subclass of tp is not collected. Results are
        ' in pre-order, with each parent before its descendants.
        If parent.GetType Is tp Then controls.Add(parent)

        For Each ch As System.Windows.Forms.Control In parent.Controls
            controls.AddRange(GetControls(tp, ch))
        Next

        Return controls
    End Function

    Public Shared Sub SetLock(ByVal hWnd As IntPtr, ByVal wLock As Boolean)
        Dim rc As New RECT
        If wLock Then
            ' A zero wParam turns drawing off, so later changes to the window and its children are
            ' not painted until unlocked.
            SendMessage(hWnd, WM_SETREDRAW, 0, 0)
        Else
            SendMessage(hWnd, WM_SETREDRAW, -1, 0)
            ' Once drawing is back on, the whole client area, children included, is invalidated,
            ' erased and painted at once, so changes made while locked appear immediately.
            GetClientRect(hWnd, rc)
            RedrawWindow(hWnd, rc, 0, RDW_ERASE Or RDW_INVALIDATE Or RDW_ALLCHILDREN Or RDW_UPDATENOW)
        End If
    End Sub

    Public Shared Sub ControlFlashRegister(ByVal ctl As System.Windows.Forms.Control)
        ' Each registered edit box keeps its own saved colour in FlashControls.
        m_controls4flash.Add(ctl)
    End Sub

    Public Shared Sub FlashControls()
        Dim clrs As New Generic.Dictionary(Of System.Windows.Forms.Control, Color)
        For Each ctl As System.Windows.Forms.Control In m_controls4flash
            If TypeOf ctl Is Janus.Windows.GridEX.EditControls.EditBox Then
                ' The key check keeps the first saved colour when a control is registered twice;
                ' otherwise the second pass would record Orange as the original.
                If Not clrs.ContainsKey(ctl) Then clrs.Add(ctl, ctl.BackColor)
                ctl.BackColor = Color.Orange
                DirectCast(ctl, Janus.Windows.GridEX.EditControls.EditBox).Refresh()
            End If
        Next
        ' The orange stays for 250 ms while the calling thread sleeps, and the Refresh above
        ' paints it before the pause.
        Threading.Thread.Sleep(250)
        For Each ctl As System.Windows.Forms.Control In m_controls4flash
            If TypeOf ctl Is Janus.Windows.GridEX.EditControls.EditBox Then
                ' Falls back to the system window colour when the colour was not saved.
                Dim clr As Color = Drawing.SystemColors.Window
                If clrs.ContainsKey(ctl) Then clr = clrs(ctl)
                ctl.BackColor = clr

            End If
        Next
        ' Registered controls of other types are skipped above but still removed here, so each
        ' registration flashes at most once.
        m_controls4flash.Clear()
    End Sub

End Class
End Namespace
