' Drives the backstage print page and the attachment commands of an activity window. Opening the
' backstage saves and collapses the text-field panel, fills the audit labels, and builds a preview
' through PreparePrintView when the activity can print. Closing restores the panel and disposes
' both the activity's print document and the preview control. The print settings dialog feeds its
' PrinterSettings back into PreparePrintView, which rebuilds the preview. A timer keeps the
' save-and-close ribbon group in step with the current user's confirmation state, and the
' attachment helpers build menus whose command keys encode a member's object type and ID.
Imports Quavitix.CERP.LibSystem
Imports System.Reflection

Partial Public Class WinActivity
    Inherits LibSystem.CERPWindowOffice2016ExRibbonPanel

    Protected Overrides Sub OnBackstageOpening()
        MyBase.OnBackstageOpening()

        ' Remember the panel's closed state so OnBackstageClosing can restore it, because the
        ' panel is forced closed while the backstage is shown.
        m_paneltextfields_closed = PanelTextfields.Closed
        PanelTextfields.Closed = True

        lblActivityTypeName.Text = m_activity.ActivityTypeName
        lblActivityId.Text = Me.Activity.ID.ToString()

        If Not m_activity Is Nothing Then
            ' The labels first receive the stored user identifiers. Each one is replaced by the
            ' username_full column when GetUserData returns a row; otherwise the raw identifier
            ' stays visible.
            lblSysUserCreated.Text = m_activity.User_Created
            lblSysUserChanged.Text = m_activity.User_Changed
            Dim row As DataRow = CERPApplication.Instance.GetUserData(lblSysUserCreated.Text)
            If Not row Is Nothing Then
                lblSysUserCreated.Text = row("username_full").ToString
            End If
            row = CERPApplication.Instance.GetUserData(lblSysUserChanged.Text)
            If Not row Is Nothing Then
                lblSysUserChanged.Text = row("username_full").ToString
            End If

            ' The pattern gives day.month.four-digit year, then two spaces and the time on a
            ' 24-hour clock.
            lblSysDateCreated.Text = Format(m_activity.Date_Created, "dd.MM.yyyy  HH:mm:ss")
            lblSysDateChanged.Text = Format(m_activity.Date_Changed, "dd.MM.yyyy  HH:mm:ss")
        End If

        ' The print page is shown, and a document requested, only for printable activities.
        If m_activity.CanPrint() Then
            backstage_print.Visible = True
            PreparePrintView()
        Else
            backstage_print.Visible = False
        End If


    End Sub


    Protected Overrides Sub OnBackstageClosing()
        MyBase.OnBackstageClosing()
        PanelTextfields.Closed = m_paneltextfields_closed

        ' The preview host is emptied and the start panel shown again, so cmdPrintPreview has to
        ' hide it on the next visit.
        rtcPrintPreview.Controls.Clear()
        rtcPrintPreviewStart.Show()

        ' The activity releases its print document first. The preview control is then disposed and
        ' set to Nothing, so the next PreparePrintView starts from an empty field.
        m_activity.Print_DisposeDocument()
        Memory.DisposeObject(Me.ppc)
        Me.ppc = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the preview from scratch on every call. The settings are passed unchanged to
    ''' Print_GetDocument together with PrintEndCallBack, and the page-count label depends on that
    ''' callback.
    ''' </summary>
    Public Overridable Sub PreparePrintView(Optional settings As Printing.PrinterSettings = Nothing)
        ' Disposing a WinForms control also removes it from its parent, so repeated calls from the
        ' settings dialog leave only one preview in rtcPrintPreview.
        If Not Me.ppc Is Nothing Then
            Me.ppc.Dispose()
            Me.ppc = Nothing
        End If

        Me.ppc = New System.Windows.Forms.PrintPreviewControl
        Me.rtcPrintPreview.Controls.Add(Me.ppc)
        If m_activity.CanPrint() = True Then
            Me.ppc.Document = m_activity.Print_GetDocument(settings, AddressOf PrintEndCallBack)
            If Not Me.ppc.Document Is Nothing Then
                Me.ppc.BackColor = SystemColors.Window
                Me.ppc.Dock = DockStyle.Fill
                ' StartPage is zero-based and the box is one-based, so StartPage 0 shows 1.
                Me.txtPrintPreviewPage.Text = Me.ppc.StartPage + 1
                Me.rtcPrint.Refresh()
                ' The count is cleared here and filled later by PrintEndCallBack once the activity
                ' knows its total pages.
                lblPrintPreviewCount.Text = ""
                lblPrintCurrentPrinter.Text = Me.ppc.Document.PrinterSettings.PrinterName
                ' A network printer name such as \\host\queue is cut to the part after the last
                ' backslash, which gives "queue".
                If lblPrintCurrentPrinter.Text.Contains("\") Then lblPrintCurrentPrinter.Text = lblPrintCurrentPrinter.Text.Substring(lblPrintCurrentPrinter.Text.LastIndexOf("\") + 1)
                ' Each PrintRange value maps to a localized label. A value outside these four
                ' cases leaves the previous text in place.
                Select Case Me.ppc.Document.PrinterSettings.PrintRange
                    Case Printing.PrintRange.AllPages : lblPrintCurrentRange.Text = My.Resources.GlobalStrings.all_items
                    Case Printing.PrintRange.Selection : lblPrintCurrentRange.Text = My.Resources.GlobalStrings.only_selected_items
                    Case Printing.PrintRange.CurrentPage : lblPrintCurrentRange.Text = My.Resources.GlobalStrings.only_current_page
                    Case Printing.PrintRange.SomePages : lblPrintCurrentRange.Text = My.Resources.GlobalStrings.only_a_few_pages
                End Select

                lblPrintCurrentCopies.Text = Me.ppc.Document.PrinterSettings.Copies.ToString()
            Else
                ' With no document, the preview control stays empty and only a diagnostic trace
                ' naming the activity type is written.
                Quavitix.CERP.LibSystem.CERPTracing.GetInstance.Trace(ApplicationCommon.LocStr(My.Resources.GlobalStrings.the_activity_p1_has_returned_no_printable_document, m_activity.ActivityTypeName), CERPTracing.TraceLevels.TraceDiagnostics)
            End If
        Else
        End If
    End Sub


    ''' <summary>
    ''' Handed to Print_GetDocument as the end-of-print callback. A total of 3 pages gives "von 3".
    ''' </summary>
    Private Sub PrintEndCallBack()
        Me.lblPrintPreviewCount.Text = "von " & m_activity.Print_GetTotalPages
    End Sub

    ''' <summary>
    ''' Counts the preview's pages by invoking PrintPreviewControl's non-public CalculatePageInfo on
    ''' ppc. It then reads the non-public pageInfo array, whose length is the page count. Both
    ''' depend on those member names existing in the framework.
    ''' </summary>
    Private Function NumberOfPages() As Integer
        ' Get PrintPreviewControl type.
        ' ... Get method with private flag.
        Dim TypeInfo As Type = GetType(PrintPreviewControl)
        Dim MethodInfo = TypeInfo.GetMethod("CalculatePageInfo", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Invoke method.
        MethodInfo.Invoke(ppc, Nothing)
        ' Get field info. The field is internal so use NonPublic.
        Dim FieldInfo = TypeInfo.GetField("pageInfo", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Invoke method and get field value.
        FieldInfo.GetValue(ppc)
        Dim PageInfo() As Printing.PreviewPageInfo = CType(FieldInfo.GetValue(ppc), Printing.PreviewPageInfo())
        Return PageInfo.Length
    End Function


    ''' <summary>
    ''' Prints the document shown in the preview, so the printout uses the settings chosen last. The
    ''' backstage is hidden only after Print returns. Any exception is shown through ShowException,
    ''' and the backstage stays open.
    ''' </summary>
    Protected Overridable Sub CmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint.Click
        If Not Me.ppc Is Nothing Then
            Try
                Me.ppc.Document.Print()
                Ribbon.BackstageMenu.Hide()
            Catch ex As Exception
                CERPException.ShowException(ex, False, Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The dialog gets a fresh document without a callback, which seeds its printer settings.
    ''' AllowSelection makes the Selection range available, and that range maps to the
    ''' only_selected_items label. On OK the preview is rebuilt with the chosen settings.
    ''' </summary>
    Private Sub cmdPrintSettings_Click(sender As Object, e As System.EventArgs) Handles cmdPrintSettings.Click
        Dim dlg As New PrintDialog
        dlg.Document = m_activity.Print_GetDocument(Nothing, Nothing)
        dlg.AllowSelection = True
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            'set printsettings
            PreparePrintView(dlg.PrinterSettings)
        End If
    End Sub

    Private Sub cmdPrintPreviewPagePrevious_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintPreviewPagePrevious.Click
        ' The guard keeps StartPage at zero or above.
        If Me.ppc.StartPage > 0 Then
            Me.ppc.StartPage -= 1
        End If
        Me.txtPrintPreviewPage.Text = Me.ppc.StartPage + 1
    End Sub

    Private Sub cmdPrintPreviewPageNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreviewPageNext.Click
        ' Moves the preview one page forward and shows the new one-based page number.
        Me.ppc.StartPage += 1
        Me.txtPrintPreviewPage.Text = Me.ppc.StartPage + 1
    End Sub

    Private Sub cmdPrintPreview_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintPreview.Click
        rtcPrintPreviewStart.Hide()
    End Sub


    Private Sub StatusBar_CommandClick(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles StatusBar.CommandClick
        ' The key is compared in lower case. A status bar save runs through the same
        ' startactionssave command as the ribbon.
        If e.Command.Key.ToLower = "statussave" Then
            ExecuteCommand("startactionssave")
        End If
    End Sub

    Private Sub m_updatetimer_Tick(sender As Object, e As EventArgs) Handles m_updatetimer.Tick
        ' Ticks that arrive before the window has finished loading do nothing.
        If Not m_isloaded Then Return

        UpdateView()

        ' NotEnabled means no confirming member matches the current user. EnabledNotSet means the
        ' matching member's state is still New, and EnabledSet covers any other state.
        If m_activity.CanUseConfirmations Then
            Dim bthave As ConfirmationStates = ConfirmationStates.NotEnabled
            Dim member As ActivityMember = OnCheckMemberConfirmation()
            If member IsNot Nothing Then
                If member.ConfirmationState <> ActivityMember.ConfirmationStates.New Then
                    bthave = ConfirmationStates.EnabledSet
                Else
                    bthave = ConfirmationStates.EnabledNotSet
                End If
            End If

            If bthave = ConfirmationStates.NotEnabled Then

                ' Properties are written only when they differ, so each tick without a state
                ' change leaves the ribbon untouched.
                If rtgCmdStartActionsSaveClose.Visible = False Then
                    rtgCmdStartActionsSaveClose.Visible = True
                    rtgCmdStartActionsSaveCloseConfirmation.Visible = False
                End If
            ElseIf bthave = ConfirmationStates.EnabledNotSet Then
                If rtgCmdStartActionsSaveClose.Visible = True Then
                    rtgCmdStartActionsSaveClose.Visible = False
                End If

                ' The Enabled flag of the confirm command marks which mode the confirmation group
                ' is in. Icon, text and both Enabled flags therefore change only once per
                ' transition into the unconfirmed mode.
                If rtgCmdStartActionsSaveCloseConfirm.Enabled = False Then
                    rtgCmdStartActionsSaveCloseConfirmation.Icon = m_ico_save_tick
                    rtgCmdStartActionsSaveCloseConfirmation.Text = My.Resources.GlobalStrings.confirm_and_close
                    rtgCmdStartActionsSaveCloseConfirm.Enabled = True
                    rtgCmdStartActionsSaveCloseUnconfirm.Enabled = False
                End If

                If rtgCmdStartActionsSaveCloseConfirmation.Visible = False Then
                    rtgCmdStartActionsSaveCloseConfirmation.Visible = True
                End If

            Else
                If rtgCmdStartActionsSaveClose.Visible = True Then
                    rtgCmdStartActionsSaveClose.Visible = False
                End If

                ' This mirrors the branch above: the flag of the unconfirm command marks the
                ' switch into the confirmed mode, showing the plain save icon and text.
                If rtgCmdStartActionsSaveCloseUnconfirm.Enabled = False Then
                    rtgCmdStartActionsSaveCloseConfirmation.Icon = m_ico_save
                    rtgCmdStartActionsSaveCloseConfirmation.Text = My.Resources.GlobalStrings.save_and_close
                    rtgCmdStartActionsSaveCloseConfirm.Enabled = False
                    rtgCmdStartActionsSaveCloseUnconfirm.Enabled = True
                End If


                If rtgCmdStartActionsSaveCloseConfirmation.Visible = False Then
                    rtgCmdStartActionsSaveCloseConfirmation.Visible = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the first member whose MemberType bit is set in the ConfirmationMembers mask and
    ''' which is a "user" entry with the current user's ID, or Nothing. With mask 5, a type 4 member
    ''' passes because 5 And 4 = 4, while a type 2 member is skipped because 5 And 2 = 0.
    ''' </summary>
    Protected Overridable Function OnCheckMemberConfirmation() As ActivityMember
        Dim retval As ActivityMember = Nothing
        For Each member As ActivityMember In m_activity.Members.Values
            If (CInt(m_activity.ConfirmationMembers) And CInt(member.MemberType)) > 0 Then
                If member.ObjectType = "user" AndAlso member.ObjectID = CERPApplication.Instance.UserInfo.ID Then
                    retval = member
                    Exit For
                End If
            End If
        Next
        Return retval
    End Function

    Public Enum ConfirmationStates
        NotEnabled
        EnabledNotSet
        EnabledSet
    End Enum

    ''' <summary>
    ''' Shows the activity's attachment secret in the password box of a modal dialog owned by this
    ''' window.
    ''' </summary>
    Protected Sub ShowEncryptionInfo()
        Dim view As New WinActivityAttachmentEncryption
        view.txtPassword.Text = m_activity.Attachment_Secret
        view.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Rebuilds both menus from the Regarding members that are not users. Type "customer" with ID
    ''' 42 gives the key "insertfilesfromfilestorage:customer:42". A separator is added only when at
    ''' least one member entry was added, and the folder search entry always comes last.
    ''' </summary>
    Protected Sub UpdateAttachmentMenu(cmd As Janus.Windows.Ribbon.DropDownCommand, cmd2 As Janus.Windows.UI.CommandBars.UICommand)
        If Not cmd Is Nothing Then
            cmd.Commands.Clear()

            Dim i As Integer = 0
            For Each member As ActivityMember In m_activity(Activity.ActivityMemberTypes.Regarding).Values
                If member.ObjectType <> "user" Then
                    ' The ribbon text goes through Conv.ToString, while the UICommand variant
                    ' receives MemberName directly.
                    AddRibbonCommnand(cmd, "insertfilesfromfilestorage:" & member.ObjectType & ":" & member.ObjectID.ToString, LibSystem.Conv.ToString(member.MemberName))
                    i += 1
                End If
            Next

            If i > 0 Then AddRibbonSeparatorCommand(cmd)
            AddRibbonCommnand(cmd, "insertfilesfromfolder", My.Resources.GlobalStrings.search_this_pc)
        End If

        If Not cmd2 Is Nothing Then
            cmd2.Commands.Clear()

            Dim i As Integer = 0
            For Each member As ActivityMember In m_activity(Activity.ActivityMemberTypes.Regarding).Values
                If member.ObjectType <> "user" Then
                    AddCommand(cmd2, "insertfilesfromfilestorage:" & member.ObjectType & ":" & member.ObjectID.ToString, member.MemberName)
                    i += 1
                End If
            Next

            ' The classic menu uses the fixed key "sep01", whereas ribbon separators get a random
            ' key.
            If i > 0 Then AddCommand(cmd2, "sep01", "", True)
            AddCommand(cmd2, "insertfilesfromfolder", My.Resources.GlobalStrings.search_this_pc)
        End If
    End Sub

    Public Enum AttachmentInsertModes
        FilesFromFolder = 1
        FilesFromFilestorage = 2

    End Enum

    ''' <summary>
    ''' objecttype and objectid are read only in the FilesFromFilestorage mode.
    ''' </summary>
    Protected Sub InsertAttachment(mode As AttachmentInsertModes, objecttype As String, objectid As Integer)
        Select Case mode
            Case AttachmentInsertModes.FilesFromFolder
                Dim dlg As New OpenFileDialog
                dlg.Title = My.Resources.GlobalStrings.add_attachment
                dlg.CheckFileExists = True
                dlg.Multiselect = True
                dlg.CheckPathExists = True
                dlg.Filter = My.Resources.GlobalStrings.file_chooser_all_files

                If dlg.ShowDialog = DialogResult.OK Then
                    Dim attachadd As New WinActivityAttachmentAdd
                    attachadd.Activity = m_activity

                    ' Each selected file's name and full path are queued in the add dialog before
                    ' it is shown.
                    For Each f In dlg.FileNames
                        Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(f)
                        attachadd.AddAttachment(fi.Name, fi.FullName)
                    Next

                    If attachadd.ShowDialog(Me) = DialogResult.OK Then
                        UpdateAttachments()
                    End If
                    attachadd.Dispose()
                End If
            Case AttachmentInsertModes.FilesFromFilestorage
                ' Opens the SQLInternal storage of the given object and calls UpdateAllFiles
                ' before the browser lists it. The Using block disposes the storage after the
                ' dialogs close.
                Using fls As FileStorage = FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, objecttype, objectid, "", "object", "documents", Nothing)
                    fls.UpdateAllFiles()
                    Dim view As New WinFileStorageFileBrowser
                    view.Mode = WinFileStorageFileBrowser.FileBrowserModes.FileSelector
                    view.MultipleSelection = True
                    view.FileStorage = fls
                    If view.ShowDialog(Me) = DialogResult.OK Then
                        Dim attachadd As New WinActivityAttachmentAdd
                        attachadd.Activity = m_activity

                        For Each s In view.SelectedFilesGuid
                            Dim sf As FileStorageItem = fls.GetFile(s)
                            ' Each selected item is copied to a temporary file, and the add dialog
                            ' receives the temporary file's name and path.
                            Dim tf As TempFile = fls.OpenItemCopy(sf, 0)
                            attachadd.AddAttachment(tf.Name, tf.Path)
                        Next

                        If attachadd.ShowDialog(Me) = DialogResult.OK Then
                            UpdateAttachments()
                        End If
                        attachadd.Dispose()
                    End If
                    view.Dispose()
                End Using
            Case Else
                ' Any other mode throws before the final refresh runs.
                Throw New InvalidOperationException(My.Resources.GlobalStrings.invalid_attachmend_mode_selected)
        End Select

        ' This runs after either valid mode, even when a dialog was cancelled.
        UpdateAttachments()
    End Sub

    Protected Sub DeleteAttachment(id As Integer)
        m_activity.RemoveAttachment(id)
        UpdateAttachments()
    End Sub

    Protected Sub OpenAttachment(id As Integer)
        m_activity.OpenAttachment(id)
    End Sub

    Private Sub AddRibbonCommnand(cmd As Janus.Windows.Ribbon.DropDownCommand, key As String, text As String)
        Dim subcmd As New Janus.Windows.Ribbon.DropDownCommand(key, text)
        cmd.Commands.Add(subcmd)
    End Sub

    Private Sub AddRibbonSeparatorCommand(cmd As Janus.Windows.Ribbon.DropDownCommand)
        ' The random suffix gives each separator its own key.
        Dim subcmd As New Janus.Windows.Ribbon.SeparatorCommand("sep" & StringHelper.GetRandomString(5))
        cmd.Commands.Add(subcmd)
    End Sub

    Private Sub AddCommand(cmd As Janus.Windows.UI.CommandBars.UICommand, key As String, text As String, Optional isSeparator As Boolean = False)
        Dim subcmd2 As New Janus.Windows.UI.CommandBars.UICommand(key, text)
        ' The separator flag changes only the command type; the key and text stay as passed.
        If isSeparator Then subcmd2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        cmd.Commands.Add(subcmd2)
    End Sub

    ''' <summary>
    ''' The edit box's text is replaced with whatever AddressSelect returns. Subclasses can override
    ''' this to change how a location is chosen.
    ''' </summary>
    Protected Overridable Sub OnLocationChange(ctl As Janus.Windows.GridEX.EditControls.EditBox)
        ctl.Text = CERPApplication.Instance.AddressSelect(True)
    End Sub

    Private Sub txtText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtText.Load
    End Sub
End Class
