''' <summary>
''' Turns a folder list into an editable grid whose unsaved changes are watched by a timer.
''' OnCreateControls merges an extra command menu into the inherited ribbon and puts in an editable
''' grid. OnShow starts the timer and applies the ID-column setting. OnHide offers to save pending
''' changes in m_ds_master before stopping the timer. Commands from the editable menu go through
''' ExecuteCommand to OnExecuteCommand, which handles save, delete, copy, the ID toggle and admin
''' edit mode, and passes any other command to the base class.
''' </summary>
Public Class FolderListEditable
    Inherits FolderList

#Region "Control Definitions"
    Protected WithEvents m_menulisteditable As uiMenuListEditable
#End Region

#Region "Properties/Members"
    ''' <summary>
    ''' Started in OnShow and stopped in OnHide; each tick rechecks pending changes and whether
    ''' delete is available.
    ''' </summary>
    Protected WithEvents tmrCheckChanges As New Timer
    ''' <summary>
    ''' Starts False and is only ever toggled, so the ID column is hidden until the user switches it
    ''' on.
    ''' </summary>
    Protected m_idvisible As Boolean = False


#End Region

    Public Sub New(ByVal Parameters As System.Collections.SortedList, ByVal FolderFilter As String)
        MyBase.New(Parameters, FolderFilter)
    End Sub


#Region "Layout/Controls"
    Protected Overrides Sub OnCreateControls()
        MyBase.OnCreateControls()

        ' ----------- Wir tragen die Ribbon Bar um (ACHTUNG: Reihenfolge ist wichtig)
        ' -------------------------------------------------------------------------
        m_menulisteditable = New uiMenuListEditable
        ' After merging, the delete command is looked up through m_menulist's ribbon, while the
        ' save command is looked up in m_menulisteditable's own ribbon.
        m_menulist.CommandManager.MergeCommandManager(m_menulisteditable.CommandManager)
        m_menulist.Ribbon.MergeRibbon(m_menulisteditable.Ribbon)

        ' ----------- Hier nun den GridEX initialisieren
        ' --------------------------------------------------
        m_List = New Quavitix.CERP.LibControls.FolderGridEXEditable
        ' With this setting, Tab moves from column to column while the user edits cells.
        m_List.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ColumnNavigation
        m_List.BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.NoItemsFoundMessage) = "In dieser Ansicht wurden keine Elemente gefunden"
        m_List.BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.AddNewFilter) = "Hier Filterbegriff eingeben, um nach der Liste zu filtern"

        ' The delete and copy commands act on GetSelectedRecords.
        m_List.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        m_List.BorderStyle = Janus.Windows.GridEX.BorderStyle.None

        ' ----------- Wir fügen einen Eventhandler hinzu, um einen Standardbefehl (double click ausführen zu können)
        AddHandler m_List.RowDoubleClick, AddressOf List_RowDoubleClick

        ' ----------- Die PreviewPanel wird im CreateControl erstellt
        ' ------------------------------------------------------------
        m_PreviewPanel = New Quavitix.CERP.LibControls.CERPPreviewPanel
    End Sub
#End Region

#Region "Methods"
    Protected Overrides Sub OnShow()
        MyBase.OnShow()

        tmrCheckChanges.Start()
        ' Reapplies m_idvisible each time the folder is shown, so the ID column keeps its toggled
        ' state across hide and show.
        UpdateIDColumnVisibility()
    End Sub

    Protected Sub UpdateIDColumnVisibility()
        ' If the root table has no "id" column, only the two menu check marks are updated.
        If m_List.RootTable.Columns.Contains("id") Then
            m_List.RootTable.Columns("id").Visible = m_idvisible
        End If
        ' Both buttons mirror the same flag, so either command leaves them in step.
        m_menulisteditable.ButtonCommandStartViewColumnID.Checked = m_idvisible
        m_menulisteditable.ButtonCommandViewColumnID.Checked = m_idvisible
    End Sub

    Protected Overrides Sub OnHide()
        ' ------------- Check for changes and request saving
        If Not (m_ds_master Is Nothing) Then
            ' The user is asked only when there are pending changes; answering No leaves the
            ' changes pending in m_ds_master.
            If m_ds_master.HasChanges Then
                If Quavitix.CERP.LibSystem.MessageBox.Show("Die Daten des Ordners '" & FolderTitle & "' wurden geändert. Möchten Sie die Änderungen in der Datenbank speichern?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Speichern", Nothing) = Windows.Forms.DialogResult.Yes Then
                    ' ------------- Save information to database
                    m_ds_master.Update()
                End If
            End If
        End If


        ' -------- Hide save changes
        WinMain.HideSaveChanges()
        ' Stopped before the base hide runs, so no more ticks update the save indicator while the
        ' folder is hidden.
        tmrCheckChanges.Stop()

        MyBase.OnHide()
    End Sub

    Protected Overrides Sub OnDisposeControls()
        MyBase.OnDisposeControls()
        ' ----------------------------------------------------------------------
        m_menulisteditable = Nothing
    End Sub

    Private Sub m_menulisteditable_OnCommandClicked(ByVal cmd As String) Handles m_menulisteditable.OnCommandClicked
        ' Clicks are ignored while m_menulockupdate is True.
        If m_menulockupdate Then Return
        ExecuteCommand(cmd)
    End Sub

    Protected Overrides Sub OnExecuteCommand(ByVal cmd As String)

        ' Commands are matched in lower case, so the case of the incoming name does not matter.
        Select Case cmd.ToLower
            Case "starteditadmin"
                If Quavitix.CERP.LibSystem.MessageBox.ShowWarningYesNo("ACHTUNG! Mit dieser Funktion werden auch Spalten der Liste, die vor versehentlicher Bearbeitung geschützt sind, für die Bearbeitung freigegeben." & vbCrLf & vbCrLf & "Die Änderung geschützter Spalten kann dazu führen, dass DispoCalc nicht mehr korrekt funktioniert. Möchten Sie wirklich fortfahren?", "Warnung", Nothing) = Windows.Forms.DialogResult.Yes Then
                    ' ------------------- Switch mode
                    CanEditAdministrative = True
                End If
            ' Either name flips the same flag; for example, False becomes True, which shows the
            ' column and checks both buttons.
            Case "startviewcolumnid", "viewcolumnid"
                ' ------------------ Toggle Column visibility
                m_idvisible = Not m_idvisible
                UpdateIDColumnVisibility()
            Case "starteditsave"
                ' ------------------- Auch in Datenmodel schreiben
                ' -------------------------------------------------------
                m_ds_master.Update()
                ' After writing, invokes the refresh command so the list reloads from the data
                ' model.
                m_menulist.CommandManager.Commands("viewdatarefresh").InvokeOnClick()

            Case "starteditdelete"
                ' --------------------- Datensatz in Liste löschen
                ' -------------------------------------------------------
                If m_List.EditMode = Janus.Windows.GridEX.EditMode.EditOn Then
                    ' Rows are deleted only when the grid is in edit mode and the user confirms.
                    If Quavitix.CERP.LibSystem.MessageBox.ShowWarningYesNo("Möchten Sie die markierten Datensätze wirklich entfernen?", "Warnung", Nothing) = Windows.Forms.DialogResult.Yes Then
                        For Each g As Janus.Windows.GridEX.GridEXRow In m_List.GetSelectedRecords
                            g.Delete()
                        Next
                        ' Called at once rather than at the next tick, so the save button is
                        ' enabled straight away.
                        CheckChanges()
                    End If
                End If


            Case "starteditcopynew"
                For Each g As Janus.Windows.GridEX.GridEXRow In m_List.GetSelectedRecords
                    ' Copies every column except "id" (compared in lower case), so the new row
                    ' does not take over the source row's id.
                    Dim r As DataRow = DirectCast(g.DataRow, DataRowView).Row
                    ' New rows always go into table 0 of the master dataset and are filled by
                    ' column name, so every source column name must exist there.
                    Dim nr As DataRow = m_ds_master.Dataset.Tables(0).NewRow

                    nr.BeginEdit()
                    For Each c As DataColumn In r.Table.Columns
                        If c.ColumnName.ToLower <> "id" Then
                            nr(c.ColumnName) = r(c)
                        End If
                    Next
                    nr.EndEdit()
                    m_ds_master.Dataset.Tables(0).Rows.Add(nr)
                Next
                ' Refetch and then Refresh so the grid shows the added rows.
                m_List.Refetch()
                m_List.Refresh()

            Case Else
                ' Any command not handled here goes to the base class.
                MyBase.OnExecuteCommand(cmd)

        End Select
    End Sub
#End Region

#Region "Event Handlers Layout"

    Protected Sub tmrCheckChanges_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrCheckChanges.Tick
        CheckChanges()

        ' Delete is enabled only when the current row is a record and m_allowdelete is True.
        If m_List.IsRecord AndAlso m_allowdelete Then
            m_menulist.Ribbon.GetAllCommands("starteditdelete").Enabled = True
        Else
            m_menulist.Ribbon.GetAllCommands("starteditdelete").Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when m_ds_master is Nothing, so the indicator and the save button keep their
    ''' last state.
    ''' </summary>
    Friend Overridable Sub CheckChanges()
        If Not (m_ds_master Is Nothing) Then
            ' ------------- Check for changes and request saving
            If m_ds_master.HasChanges Then
                WinMain.ShowSaveChanges()
                m_menulisteditable.Ribbon.GetAllCommands("starteditsave").Enabled = True

            Else
                WinMain.HideSaveChanges()
                m_menulisteditable.Ribbon.GetAllCommands("starteditsave").Enabled = False

            End If
        End If



    End Sub

    ''' <summary>
    ''' An empty hook wired to RowDoubleClick in OnCreateControls; derived classes override it to
    ''' give a double-click action.
    ''' </summary>
    Protected Overridable Sub List_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs)
    End Sub
#End Region

End Class
