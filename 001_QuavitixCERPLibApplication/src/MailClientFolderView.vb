' Shows the mail client's folder hierarchy as a self-referencing tree in a Janus GridEX grid and
' reports selection changes to listeners. Initialize must run first, because it builds the columns
' and the guid/parentguid tree settings. Update then rebinds the grid to a new DataView over
' MailClient.FolderHierarchy and carries the selected guid and the expand states of the rows
' across the rebind. The flags m_isinitializing and m_disableupdate are shared with the grid
' handlers, which return early while either flag is set. A selection change is passed to the main
' window, which then raises FolderChanged.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls

Public Class MailClientFolderView
    ''' <summary>
    ''' True only while Initialize configures the grid; both grid event handlers check it.
    ''' </summary>
    Protected m_isinitializing As Boolean = False
    ''' <summary>
    ''' Set during the rebind in Update so that the intermediate formatting and selection events are
    ''' ignored.
    ''' </summary>
    Protected m_disableupdate As Boolean = False
    ''' <summary>
    ''' Owned here: Update disposes the previous view before creating the next one, so only one view
    ''' is bound at a time.
    ''' </summary>
    Protected m_dv As DataView
    Public Property MailClient As MailClient
    Public Event FolderChanged(sender As Object, e As MailClientFolderViewFolderChangedEventArgs)
    Public Delegate Sub OnMailClientFolderViewFolderChangedDelegate(ByVal e As MailClientFolderViewFolderChangedEventArgs)
    Public Sub Initialize()
        m_isinitializing = True
        With gridFolderView
            .RootTable.Columns.Clear()
            .GridLines = Janus.Windows.GridEX.GridLines.Vertical
            .FilterMode = Janus.Windows.GridEX.FilterMode.None
            ' Hidden columns keep these fields reachable through Cells(...) in Update and the
            ' handlers without showing them; guid and parentguid feed the self-referencing
            ' settings below.
            .AddHiddenColumn("id")
            .AddHiddenColumn("accountguid")
            .AddHiddenColumn("guid")
            .AddHiddenColumn("parentguid")
            .AddHiddenColumn("path")
            .AddHiddenColumn("parentpath")
            .AddHiddenColumn("icon")
            .AddHiddenColumn("is_account")
            .AddHiddenColumn("foldername")
            Dim c As Janus.Windows.GridEX.GridEXColumn = .AddColumn("name", "Ordner", 100, , True, True, False, , , , , Janus.Windows.GridEX.FilterEditType.Combo, True, , True, True)
            c.CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.Text
            .Hierarchical = True
            .RootTable.HierarchicalMode = Janus.Windows.GridEX.HierarchicalMode.Standard
            ' Rows whose parentguid matches no guid are shown at the root instead of being left
            ' out.
            .RootTable.SelfReferencingSettings.TreatOrphanRowsAsRoot = True
            .RootTable.SelfReferencingSettings.ChildDataMember = "parentguid"
            .RootTable.SelfReferencingSettings.ParentDataMember = "guid"
            .RootTable.RowHeight = 23
            .SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.NoRecords) = "Keine Ordner gefunden"
        End With
        m_isinitializing = False
    End Sub

    Public Sub Update(Optional ByVal dontTrackCurrentFolder As Boolean = False, Optional ByVal expandFolder As Boolean = False)
        ' Update needs MailClient to be set and throws before touching the grid if it is not.
        If (MailClient Is Nothing) Then Throw New InvalidOperationException("Kein IMAP Client angebunden")
        Try
            m_disableupdate = True

            ControlHelper.SuspendDrawing(gridFolderView.Handle)

            Dim t As String
            ' The selected guid is remembered before the rebind; when no record row is current,
            ' the key is empty.
            If gridFolderView.GetRow IsNot Nothing AndAlso gridFolderView.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                t = Conv.ToString(gridFolderView.GetRow.Cells("guid").Value, "")
            Else
                t = ""
            End If

            Dim expandstates As SortedList(Of String, Boolean) = Nothing
            ' Expand states are captured only from the subtree of the first root row; with no rows
            ' the list stays Nothing and SetExpandStates returns at once.
            If (gridFolderView.GetRows.Length > 0) Then expandstates = GetExpandStates(gridFolderView.GetRows(0))

            Memory.DisposeObject(m_dv)
            ' The view has no row filter, is sorted by name and shows current rows only.
            m_dv = New DataView(MailClient.FolderHierarchy, "", "name", DataViewRowState.CurrentRows)
            gridFolderView.SetDataBinding(m_dv, "")

            ' A new BindingContext makes the grid use fresh currency managers for the new view.
            gridFolderView.BindingContext = New BindingContext
            If gridFolderView.GetRows.Length > 0 Then
                SetExpandStates(gridFolderView.GetRows(0), expandstates)
            End If

            If expandFolder AndAlso gridFolderView.GetRow IsNot Nothing Then
                gridFolderView.GetRow.Expanded = True
            End If
            ' After the restore, every top-level row is expanded whatever its saved state was;
            ' deeper rows keep what SetExpandStates gave them.
            For Each gr As Janus.Windows.GridEX.GridEXRow In gridFolderView.GetRows
                gr.Expanded = True
            Next

            If dontTrackCurrentFolder Then
                gridFolderView.MoveFirst()
            Else
                ' If the saved guid is no longer found, for example because the folder was
                ' removed, the cursor falls back to the first row.
                If Not gridFolderView.Find(gridFolderView.RootTable.Columns("guid"), Janus.Windows.GridEX.ConditionOperator.Equal, t, -1, 1) Then gridFolderView.MoveFirst()
            End If
            gridFolderView.EnsureVisible()

            ' The flag is cleared before drawing resumes, so the Refresh below formats rows with
            ' their icons.
            m_disableupdate = False
            UpdateAttached()

            ControlHelper.ResumeDrawing(gridFolderView.Handle, False)
            gridFolderView.Refresh()
        Catch ex As System.ObjectDisposedException
        End Try
    End Sub

    ''' <summary>
    ''' Walks the subtree depth first and maps each row's guid to its Expanded flag; the first
    ''' occurrence of a guid wins. Example: root A expanded, with child B collapsed and child C
    ''' expanded, gives {A:True, B:False, C:True}.
    ''' </summary>
    Private Function GetExpandStates(ByVal gr As Janus.Windows.GridEX.GridEXRow) As SortedList(Of String, Boolean)
        ' Expandstate von diesem Row speichern
        GetExpandStates = New SortedList(Of String, Boolean)

        Dim folderguid As String = Conv.ToString(gr.Cells("guid").Value, "")
        If (Not GetExpandStates.ContainsKey(folderguid)) Then GetExpandStates.Add(folderguid, gr.Expanded)

        For Each grchild As Janus.Windows.GridEX.GridEXRow In gr.GetChildRecords
            Dim childstates As SortedList(Of String, Boolean) = GetExpandStates(grchild)
            For Each childguid As String In childstates.Keys
                If (GetExpandStates.ContainsKey(childguid)) Then Continue For
                GetExpandStates.Add(childguid, childstates(childguid))
            Next
        Next
    End Function
    ''' <summary>
    ''' Applies the saved states recursively by guid; a row whose guid is not in the list keeps its
    ''' current state.
    ''' </summary>
    Private Sub SetExpandStates(ByVal gr As Janus.Windows.GridEX.GridEXRow, ByVal l As SortedList(Of String, Boolean))
        If l Is Nothing Then Exit Sub
        Dim folderguid As String = Conv.ToString(gr.Cells("guid").Value, "")
        ' Expandstate setzen
        If l.ContainsKey(folderguid) Then gr.Expanded = l(folderguid)
        For Each grchild As Janus.Windows.GridEX.GridEXRow In gr.GetChildRecords
            SetExpandStates(grchild, l)
        Next
    End Sub
    Public Sub UpdateAttached()
    End Sub
    Private Sub gridFolderView_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridFolderView.FormattingRow
        ' Skipped during Initialize and Update; the Refresh at the end of Update formats the rows
        ' again once the flags are cleared.
        If (m_disableupdate) Then Exit Sub
        If (m_isinitializing) Then Exit Sub
        If (e.Row.RowType <> Janus.Windows.GridEX.RowType.Record) Then Exit Sub

        Dim icon As String = Conv.ToString(e.Row.Cells("icon").Value, "")
        ' The icon value "account" gets the multi-folder image; any other value, including an
        ' empty one, gets the closed-folder image.
        Select Case (icon)
            Case "account"
                e.Row.Cells("name").Image = My.Resources.png_16_folders
            Case Else
                e.Row.Cells("name").Image = My.Resources.png_16_folder_closed
        End Select
    End Sub
    Private Sub gridFolderView_SelectionChanged(sender As Object, e As EventArgs) Handles gridFolderView.SelectionChanged
        ' Selection changes caused by Initialize or by the rebind in Update raise nothing.
        If Not Me.m_isinitializing And Not m_disableupdate Then
            ' Only a folder record fills in FolderName. The ElseIf branch handles an account row and
            ' sends only the account guid with empty names.
            If Me.gridFolderView.GetRow IsNot Nothing AndAlso Me.gridFolderView.GetRow.RowType = Janus.Windows.GridEX.RowType.Record AndAlso Not Conv.ToBool(Me.gridFolderView.GetRow.Cells("is_account").Value, False) Then
                Dim a As New MailClientFolderViewFolderChangedEventArgs
                a.AccountGUID = Conv.ToString(Me.gridFolderView.GetRow.Cells("accountguid").Value, "")
                a.FolderName = Conv.ToString(Me.gridFolderView.GetRow.Cells("foldername").Value, "")
                a.FolderNameReadable = Conv.ToString(Me.gridFolderView.GetRow.Cells("name").Value, "")

                Dim d As New OnMailClientFolderViewFolderChangedDelegate(AddressOf OnMailClientFolderViewFolderChanged)
                ' Invoke runs the delegate on the main window's thread and waits for it, so
                ' FolderChanged subscribers run on that thread.
                CERPApplication.Instance.MainWindow.Invoke(d, New Object() {a})
            ElseIf Me.gridFolderView.GetRow IsNot Nothing AndAlso Me.gridFolderView.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                ' Account geklickt
                Dim a As New MailClientFolderViewFolderChangedEventArgs
                a.AccountGUID = Conv.ToString(Me.gridFolderView.GetRow.Cells("accountguid").Value, "")
                a.FolderName = ""
                a.FolderNameReadable = ""

                Dim d As New OnMailClientFolderViewFolderChangedDelegate(AddressOf OnMailClientFolderViewFolderChanged)
                CERPApplication.Instance.MainWindow.Invoke(d, New Object() {a})

            End If
        End If
    End Sub
    ''' <summary>
    ''' Target of the invoked delegate; raises FolderChanged with this control as sender.
    ''' </summary>
    Protected Sub OnMailClientFolderViewFolderChanged(ByVal e As MailClientFolderViewFolderChangedEventArgs)
        RaiseEvent FolderChanged(Me, e)
    End Sub
End Class
