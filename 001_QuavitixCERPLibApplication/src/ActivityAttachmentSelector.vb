' Shows an activity's attachments in a list and turns user actions into events for the host to
' handle: insert, open, delete and show encryption info. ShowAttachments fills the list and
' records whether any attachment is encrypted. The button's context menu, the list's double-click
' and Delete key, and the manage dialog all end in ExecuteCommand or in direct event raises. The
' read-only flag is checked at each point where a delete could be raised, and it also hides the
' insert command.
Imports Quavitix.CERP.LibSystem
Public Class ActivityAttachmentSelector
    Implements CERP.LibSystem.IAppearanceCustom

    ''' <summary>
    ''' For file-storage inserts, objecttype and objectid come from the command key; folder inserts
    ''' pass "" and 0.
    ''' </summary>
    Public Event AttachmentInsert(mode As WinActivity.AttachmentInsertModes, objecttype As String, objectid As Integer)
    Public Event AttachmentOpen(id As Integer)
    Public Event AttachmentDelete(id As Integer)
    Public Event ShowEncyrptionInfo()
    Protected m_isreadonly As Boolean = False
    ''' <summary>
    ''' Reset and recomputed by every ShowAttachments call; it decides whether the "encryption" menu
    ''' command is visible.
    ''' </summary>
    Protected m_hasencrypted As Boolean = False

    Public Property ButtonText() As String
        Get
            Return cmdSelect.Text
        End Get
        Set(s As String)
            cmdSelect.Text = s
        End Set
    End Property


    Public Property IsReadOnly As Boolean
        Get
            Return m_isreadonly
        End Get
        Set(value As Boolean)
            m_isreadonly = value
        End Set
    End Property

    Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements LibSystem.IAppearanceCustom.OnSetAppearance
        CERPAppearance.Set(Me.CommandManager, False)

    End Sub

    Sub OnSetAppearanceFinished() Implements LibSystem.IAppearanceCustom.OnSetAppearanceFinished

    End Sub

    ''' <summary>
    ''' Replaces the whole list. Each item's Tag holds the AttachmentID, which the double-click
    ''' handler, the Delete-key handler and ManageAttachments read back as the event argument.
    ''' </summary>
    Public Sub ShowAttachments(l As IList(Of ActivityAttachment))
        lstAttachments.Items.Clear()
        m_hasencrypted = False

        For Each o As ActivityAttachment In l
            Dim text As String = o.AttachmentName

            Dim kvl As ListViewItem = Me.lstAttachments.Items.Add(text, 0)
            kvl.Tag = o.AttachmentID
            kvl.ImageKey = If(o.IsEncrypted, "plainfile_locked", "plainfile")
            If (o.IsEncrypted) Then
                m_hasencrypted = True
            End If
        Next
        lstAttachments.View = View.List
        ' With SB_HORZ and bShow 0, this hides the horizontal scroll bar that list view can show.
        ShowScrollBar(Me.lstAttachments.Handle.ToInt64, SB_HORZ, 0&)

    End Sub


    Private Declare Function ShowScrollBar Lib "user32" _
(ByVal hwnd As Long, ByVal wBar As Long, ByVal bShow As Long) As Long

    Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        Me.ExecuteCommand(e.Command.Key)
    End Sub

    Const SB_HORZ As Long = 0
    Const SB_VERT As Long = 1
    Const SB_BOTH As Long = 3

    ''' <summary>
    ''' A key such as "insertfilesfromfilestorage:Task:42" splits into three parts and raises
    ''' AttachmentInsert with "Task" and 42. A prefixed key with any other part count falls through
    ''' to the Select, matches no case, and throws.
    ''' </summary>
    Public Sub ExecuteCommand(cmd As String)
        If (cmd.StartsWith("insertfilesfromfilestorage:")) Then
            Dim commands = cmd.Split(":"c)
            If commands.Length = 3 Then
                RaiseEvent AttachmentInsert(WinActivity.AttachmentInsertModes.FilesFromFilestorage, commands(1), Conv.ToInteger(commands(2), 0))
                Return
            End If
        End If
        ' The remaining keys are matched after lower-casing and trimming, so "Manage " also works;
        ' any unknown key throws MissingMethodException with a localized message.
        Select Case cmd.ToLower().Trim()
            Case "manage"
                Call ManageAttachments()
            Case "encryption"
                RaiseEvent ShowEncyrptionInfo()
            Case "insertfilesfromfolder"
                RaiseEvent AttachmentInsert(WinActivity.AttachmentInsertModes.FilesFromFolder, "", 0)
            Case Else
                Throw New MissingMethodException(LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.the_command_p_is_no_implemented, cmd, "", "", ""))
        End Select
    End Sub

    Private Sub lstAttachments_DoubleClick(sender As Object, e As EventArgs) Handles lstAttachments.DoubleClick
        ' Only the first selected item is opened, even when several are selected.
        If (lstAttachments.SelectedItems.Count > 0) Then
            Dim kvl As ListViewItem = lstAttachments.SelectedItems(0)
            Dim attachmentid = CInt(kvl.Tag)
            RaiseEvent AttachmentOpen(attachmentid)
        End If
    End Sub

    Private Sub lstAttachments_KeyDown(sender As Object, e As KeyEventArgs) Handles lstAttachments.KeyDown
        If e.KeyCode = Keys.Delete Then
            If (lstAttachments.SelectedItems.Count > 0) Then
                ' A read-only control ignores the Delete key instead of raising AttachmentDelete.
                If Not m_isreadonly Then
                    Dim kvl As ListViewItem = lstAttachments.SelectedItems(0)
                    Dim attachmentid = CInt(kvl.Tag)
                    RaiseEvent AttachmentDelete(attachmentid)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the listed ids and names into a modal dialog, then acts on the dialog's Action using
    ''' the id of the grid's current row. Delete is checked against read-only again here, whatever
    ''' the dialog reports.
    ''' </summary>
    Private Sub ManageAttachments()
        Dim frm As New WinActivityAttachmentSelector()
        For Each kvl As ListViewItem In Me.lstAttachments.Items
            Dim name = kvl.Text
            Dim id = Conv.ToInteger(kvl.Tag, 0)
            frm.gridAttachments.AddItem(id, name)
        Next
        frm.IsAttachmentsReadOnly = Me.m_isreadonly
        frm.ShowDialog()
        Select Case frm.Action
            Case "attachmentopen"
                Dim id = Conv.ToInteger(frm.gridAttachments.GetRow.Cells("id").Value, 0)
                RaiseEvent AttachmentOpen(id)
            Case "attachmentdelete"
                If (Not m_isreadonly) Then
                    Dim id = Conv.ToInteger(frm.gridAttachments.GetRow.Cells("id").Value, 0)
                    RaiseEvent AttachmentDelete(id)
                End If
        End Select
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Visibility is set on every click because the encrypted and read-only state may change
    ''' between clicks. The menu opens 2 pixels below the button.
    ''' </summary>
    Private Sub CmdSelect_Click(sender As Object, e As EventArgs) Handles cmdSelect.Click
        If Not m_hasencrypted Then
            ctxSelectFiles.Commands("encryption").Visible = Janus.Windows.UI.InheritableBoolean.False
        Else
            ctxSelectFiles.Commands("encryption").Visible = Janus.Windows.UI.InheritableBoolean.True
        End If
        If m_isreadonly Then
            ctxSelectFiles.Commands("insert").Visible = Janus.Windows.UI.InheritableBoolean.False
        Else
            ctxSelectFiles.Commands("insert").Visible = Janus.Windows.UI.InheritableBoolean.True
        End If
        ctxSelectFiles.Show(cmdSelect.PointToScreen(New Point(0, cmdSelect.Height + 2)))
    End Sub

    ''' <summary>
    ''' Gives callers the same folder insert as the menu command, through the same event.
    ''' </summary>
    Public Sub PerformInsertFiles()
        Me.ExecuteCommand("insertfilesfromfolder")
    End Sub
End Class
