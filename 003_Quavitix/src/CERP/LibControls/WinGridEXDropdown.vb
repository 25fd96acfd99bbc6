' Provides a popup form that opens just below a GridEX cell, lets the user pick a value, and
' writes that value back into the cell. The constructor records the target grid, row and column
' key, and places the form using the cell's bounds; OnLoad then applies the requested width again.
' Enter and F4 call SelectItem, which gets the value from the overridable GetCurrentItem and
' stores it in the cell. Escape, or the form losing activation, only closes it. Helper methods
' switch window redrawing off and on with the Win32 redraw message.
Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls

Namespace CERP.LibControls
Public Class WinGridEXDropdown
    Inherits System.Windows.Forms.Form

    Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, _
   ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr

    Public Property Grid As GridEX
    Public Property GridRow As GridEXRow
    Public Property ColumnKey As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Return MyBase.CreateParams
        End Get
    End Property


    ''' <summary>
    ''' Places the form's top-left corner at the cell's screen position, moved down by one row
    ''' height; e.g. a cell whose corner maps to screen (300, 150) with row height 20 opens the form
    ''' at (300, 170).
    ''' </summary>
    Public Sub New(grid As GridEX, gr As GridEXRow, colkey As String, Optional width As Integer = 200)
        Me.Grid = grid
        GridRow = gr
        Me.ColumnKey = colkey

        InitializeComponent()

        Dim r As Rectangle = gr.GridEX.GetCellBounds(gr.Position, gr.Cells(Me.ColumnKey).Column.Position)
        Dim pOpen = gr.GridEX.PointToScreen(New Point(r.Left, r.Top))
        Me.Left = pOpen.X
        Me.Top = pOpen.Y + gr.GridEX.RootTable.RowHeight
        Me.Width = width
        m_width = width

    End Sub

    ''' <summary>
    ''' Width passed to the constructor, applied again in OnLoad in case loading the form changed
    ''' the size.
    ''' </summary>
    Protected m_width As Integer
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Me.Width = m_width
    End Sub


    ''' <summary>
    ''' Closes the dropdown as soon as another window becomes active, so clicking elsewhere cancels
    ''' without writing a value.
    ''' </summary>
    Private Sub WinDropdown_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Close()

    End Sub

    Protected Overrides Sub OnKeyDown(e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        Select Case e.KeyCode

            Case Keys.Escape
                Me.Close()

            Case Keys.Enter
                Me.SelectItem()
                Me.Close()

            Case Keys.F4
                Me.SelectItem()
                Me.Close()

        End Select
    End Sub

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)

    End Sub

    ''' <summary>
    ''' Writes the GetCurrentItem result into the target cell between BeginEdit and EndEdit, then
    ''' takes the grid out of edit mode; with the base GetCurrentItem the cell is set to DBNull.
    ''' </summary>
    Protected Overridable Sub SelectItem()
        Dim obj As Object = Me.GetCurrentItem
        Me.GridRow.BeginEdit()
        Me.GridRow.Cells(Me.ColumnKey).Value = obj
        Me.GridRow.EndEdit()
        Me.Grid.EditMode = EditMode.NotInEdit
    End Sub

    Protected Overridable Function GetCurrentItem() As Object
        Return DBNull.Value

    End Function


    Const WM_SETREDRAW As Int32 = &HB

    ''' <summary>
    ''' Tells the window to stop repainting; any exception raised by the call is caught and ignored.
    ''' </summary>
    Public Sub SuspendDrawing()
        Try
            SendMessage(Me.Handle, WM_SETREDRAW, 0, 0)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub SuspendDrawing(ctl As Control)
        Try
            SendMessage(ctl.Handle, WM_SETREDRAW, 0, 0)
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' A nonzero wParam turns redrawing back on; forcerefresh repaints at once so changes made
    ''' while drawing was suspended become visible.
    ''' </summary>
    Public Sub ResumeDrawing(Optional forcerefresh As Boolean = False)
        SendMessage(Me.Handle, WM_SETREDRAW, -1, 0)
        If forcerefresh Then
            Me.Refresh()
        End If
    End Sub
    Public Sub ResumeDrawing(ctl As Control, Optional forcerefresh As Boolean = False)
        SendMessage(ctl.Handle, WM_SETREDRAW, -1, 0)
        If forcerefresh Then
            ctl.Refresh()
        End If
    End Sub


End Class
End Namespace
