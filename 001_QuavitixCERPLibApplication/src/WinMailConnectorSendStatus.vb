Imports Janus.Windows.GridEX

''' <summary>
''' Statusfenster des Versands (MailConnector): je E-Mail/SMS eine Zeile mit Symbol
''' (0 wartet, 1 gesendet, 2 Fehler), Empfänger und Status. PanelOK erscheint bei Fehlern.
''' </summary>
Public Class WinMailConnectorSendStatus
    Inherits LibSystem.CERPWindowOffice2016Ex

    Public WithEvents gridTasks As New LibControls.CERPGridEX With {.Dock = DockStyle.Fill}
    ''' <summary>
    ''' Hidden at first. It is public so the caller can show it.
    ''' </summary>
    Public PanelOK As New Panel With {.Dock = DockStyle.Bottom, .Height = 40, .Visible = False}
    Protected WithEvents cmdOK As New Button With {.Text = "OK", .Anchor = AnchorStyles.Right Or AnchorStyles.Top}

    Public Sub New()
        Me.Text = "Versand"
        Me.Size = New Size(520, 320)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' Placed 8 pixels in from the panel's right edge at its current width. The Right anchor
        ' keeps that gap once docking widens the panel.
        cmdOK.Location = New Point(PanelOK.Width - cmdOK.Width - 8, 8)
        PanelOK.Controls.Add(cmdOK)
        ' The Fill grid is added before the Bottom panel, so the panel docks first and the grid
        ' fills the rest.
        Me.PanelContentContainer.Controls.Add(gridTasks)
        Me.PanelContentContainer.Controls.Add(PanelOK)
        With gridTasks
            .BoundMode = BoundMode.Unbound
            .RootTable.Columns.Add("icon", ColumnType.Text).Width = 24
            .RootTable.Columns.Add("to", ColumnType.Text).Width = 240
            .RootTable.Columns.Add("status", ColumnType.Text).Width = 200
        End With
    End Sub

    ''' <summary>
    ''' Only closes the window.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
