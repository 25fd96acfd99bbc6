Imports Quavitix.CERP.LibControls
Imports Janus.Windows.GridEX

''' <summary>
''' The page of FolderChangeTrackingAdministration: the change tracking modules with their state,
''' the commands that switch the tracking of the chosen module, and the log of the running job.
''' PanelCover lies over the page until modules are read; lblLicense tells when there are none.
''' </summary>
Public Class FolderChangeTrackingAdministrationPanel
    Inherits UserControl

    Public Property Folder As FolderChangeTrackingAdministration
    Public WithEvents gridChangeTrackingModules As New CERPGridEX With {.Dock = DockStyle.Fill}
    Public PanelCover As New Panel With {.Dock = DockStyle.Fill}
    Public lblLicense As New Label With {.Text = "Diese Funktion ist nicht lizensiert", .Dock = DockStyle.Top, .Visible = False, .Height = 30}
    Private txtLog As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = System.Windows.Forms.ScrollBars.Vertical, .Dock = DockStyle.Bottom, .Height = 150}
    Private prgProgress As New ProgressBar With {.Dock = DockStyle.Bottom, .Height = 16}
    Private bar As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}

    Public Sub New()
        Dock = DockStyle.Fill
        PanelCover.Controls.Add(lblLicense)
        bar.Items.Add("Aktivieren", Nothing, Sub() Perform(AddressOf Folder.ActivateCurrentModule))
        bar.Items.Add("Deaktivieren", Nothing, Sub() Perform(AddressOf Folder.DeactivateCurrentModule))
        bar.Items.Add("Trigger deaktivieren", Nothing, Sub() Perform(AddressOf Folder.DeactivateCurrentModuleTrigger))
        bar.Items.Add("Trigger 'Not for Replication'", Nothing, Sub() Perform(AddressOf Folder.OptimizeCurrentModuleNotForReplication))
        Controls.Add(PanelCover)
        Controls.Add(gridChangeTrackingModules)
        Controls.Add(prgProgress)
        Controls.Add(txtLog)
        Controls.Add(bar)
        PanelCover.BringToFront()
    End Sub

    Private Sub Perform(job As Action(Of FolderChangeTrackingAdministration.StatusCallback))
        ' the row shown selected after the first read (its selection came while the grid was bound) is the module
        If Folder.CurrentModule Is Nothing Then gridChangeTrackingModules_SelectionChanged(Me, EventArgs.Empty)
        If Folder.CurrentModule Is Nothing Then Return
        bar.Enabled = False
        txtLog.AppendText(Folder.CurrentModule.ModuleName & vbCrLf)
        job(AddressOf Status)
    End Sub

    ' comes from the worker thread
    Private Sub Status(action As String, prg As Double, txt As String)
        BeginInvoke(Sub()
                        Select Case action
                            Case "progress"
                                prgProgress.Value = CInt(Math.Min(100, prg))
                                txtLog.AppendText(txt)
                            Case "log"
                                txtLog.AppendText(txt)
                            Case "finished", "error"
                                bar.Enabled = True
                                Folder.ShowData()
                        End Select
                    End Sub)
    End Sub

    Private Sub gridChangeTrackingModules_SelectionChanged(sender As Object, e As EventArgs) Handles gridChangeTrackingModules.SelectionChanged
        If Folder Is Nothing OrElse Folder.ReadDataFinishedActive OrElse Not gridChangeTrackingModules.IsRecord Then Return
        Folder.CurrentModule = New FolderChangeTrackingAdministration.ModuleData(Folder, Conv.ToString(gridChangeTrackingModules.GetRow.Cells("modulekey").Value, ""))
    End Sub
End Class
