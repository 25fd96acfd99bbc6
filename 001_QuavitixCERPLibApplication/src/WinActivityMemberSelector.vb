Imports Janus.Windows.GridEX

''' <summary>
''' Dialog "Organisieren" der Mitgliederauswahl (ActivityMemberSelector): listet die Mitglieder
''' eines Feldes; Öffnen oder Entfernen setzt Action ("memberopen", "memberdelete") für die
''' markierten Zeilen und schließt den Dialog.
''' </summary>
Public Class WinActivityMemberSelector
    Inherits LibSystem.CERPWindowOffice2016Ex

    ''' <summary>
    ''' Stays empty until a button closes the dialog. It then holds that button's Tag: "Schließen"
    ''' gives "", the other two give "memberdelete" or "memberopen". Closing the window any other
    ''' way leaves the value unchanged.
    ''' </summary>
    Public Property Action As String = ""
    Public WithEvents gridMembers As New LibControls.CERPGridEX With {.Dock = DockStyle.Fill}
    Protected m_buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}

    Public Sub New()
        Me.Text = "Organisieren"
        Me.Size = New Size(420, 360)
        Me.StartPosition = FormStartPosition.CenterParent
        With gridMembers
            .BoundMode = BoundMode.Unbound
            .SelectionMode = SelectionMode.MultipleSelection
            ' Only "text" is shown. "key" and "imagekey" are hidden columns whose cells rows can
            ' still fill.
            .RootTable.Columns.Add("key", ColumnType.Text).Visible = False
            .RootTable.Columns.Add("text", ColumnType.Text).Width = 360
            .RootTable.Columns.Add("imagekey", ColumnType.Text).Visible = False
        End With
        ' With RightToLeft flow, the first button added sits at the right. From left to right the
        ' bar reads Öffnen, Entfernen, Schließen.
        For Each b As String() In {New String() {"Schließen", ""}, New String() {"Entfernen", "memberdelete"}, New String() {"Öffnen", "memberopen"}}
            Dim btn As New Button With {.Text = b(0), .Tag = b(1)}
            ' All three buttons share this handler. The Tag of the sender, not the loop variable,
            ' decides the Action.
            AddHandler btn.Click, Sub(s As Object, e As EventArgs)
                                      Me.Action = CStr(CType(s, Button).Tag)
                                      Me.Close()
                                  End Sub
            m_buttons.Controls.Add(btn)
        Next
        ' The Fill grid is added before the Bottom panel, so WinForms docks the panel first and
        ' the grid takes only the space above the buttons.
        Me.PanelContentContainer.Controls.Add(gridMembers)
        Me.PanelContentContainer.Controls.Add(m_buttons)
    End Sub

End Class
