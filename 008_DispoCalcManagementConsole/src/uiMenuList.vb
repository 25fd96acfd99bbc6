''' <summary>
''' Funnels command activations from the ribbon, its three view-list checkboxes and the command
''' manager into one OnCommandClicked event carrying the command's key string, so one listener
''' handles every menu action.
''' </summary>
Public Class uiMenuList

#Region "Class Events"

    ''' <summary>
    ''' Subscribers get only the key, so they cannot tell which of the three sources raised it.
    ''' </summary>
    Public Event OnCommandClicked(ByVal cmd As String)
#End Region

#Region "Class Eventhandler"

    Private Sub CheckBoxes_CheckedChanged(ByVal sender As Object, _
                                          ByVal e As Janus.Windows.Ribbon.CommandEventArgs) _
                                          Handles rtgChkViewListGroupbox.CheckedChanged, _
                                                  rtgChkViewListFilterrow.CheckedChanged, _
                                                  rtgChkViewListAlternateColors.CheckedChanged
        ' The key comes from the sender cast to CommandBase; the new checked state is not passed
        ' on.
        RaiseEvent OnCommandClicked(CType(sender, Janus.Windows.Ribbon.CommandBase).Key)
    End Sub
    Private Sub Ribbon_CommandClick(ByVal sender As Object, _
                                    ByVal e As Janus.Windows.Ribbon.CommandEventArgs) _
                                    Handles Ribbon.CommandClick
        RaiseEvent OnCommandClicked(e.Command.Key)
    End Sub
    Private Sub CommandManager_CommandClick(ByVal sender As Object, _
                                            ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) _
                                            Handles CommandManager.CommandClick
        RaiseEvent OnCommandClicked(e.Command.Key)
    End Sub
#End Region
End Class
