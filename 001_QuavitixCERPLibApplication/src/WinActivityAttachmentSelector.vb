' Shows a grid of attachments and lets the user pick what to do with one, by double-clicking a row
' or through a right-click menu. The choice is stored in Action as "attachmentopen" or
' "attachmentdelete", then the form closes so the caller can read Action and act on the current
' row.
Imports Quavitix.CERP.LibSystem

Public Class WinActivityAttachmentSelector

  ''' <summary>
  ''' Stays unset when the form is closed any other way, which lets the caller treat that as no
  ''' action.
  ''' </summary>
  Public Property Action As String
  ''' <summary>
  ''' Set this before showing the form; it is only checked on right-click, to hide the delete
  ''' command.
  ''' </summary>
  Public Property IsAttachmentsReadOnly As Boolean = False

  Public Sub New()
    AutoScaleMode = FrameWork.GetAutoScaleMode()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    With gridAttachments
      .RootTable.RowHeight = 23
      .BoundMode = Janus.Windows.GridEX.BoundMode.Bound
      .AddHiddenColumn("id")
      ' This column is added as text and then switched to an image column that shows the
      ' attachment icon.
      With .AddColumn("attachment",
                      "Dateianlage", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True,
                      Janus.Windows.GridEX.ColumnType.Text, LibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit,
                      Janus.Windows.GridEX.FilterEditType.Default, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True,
                      "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
        .ColumnType = Janus.Windows.GridEX.ColumnType.Image
        .Image = My.Resources.png_16_attachment
      End With
    End With

  End Sub

  Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
    ' z.B: Application-Style
    MyBase.OnSetAppearance(bDontStyle)

    ' Appearence:
    CERPAppearance.Set(CommandManager, False)
  End Sub


  Private Sub gridAttachments_RowDoubleClick(sender As Object, e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridAttachments.RowDoubleClick
    ' Only record rows count, so double-clicking a header or group row neither closes the form nor
    ' sets Action.
    If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
      Action = "attachmentopen"
      Me.Close()
    End If
  End Sub

  Private Sub gridAttachments_MouseUp(sender As Object, e As MouseEventArgs) Handles gridAttachments.MouseUp
    If e.Button = Windows.Forms.MouseButtons.Right Then
      ' GetRow returns Nothing when no row is current, for example in an empty grid.
      If gridAttachments.GetRow() IsNot Nothing Then
        If gridAttachments.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
          If IsAttachmentsReadOnly Then
            ctxAttachments.Commands("attachmentdelete").Visible = Janus.Windows.UI.InheritableBoolean.False
          End If
          ctxAttachments.Show()
        End If
      End If
    End If
  End Sub

  Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
    ' The command keys match the values written to Action, so the caller receives the same strings
    ' from the menu as from a double-click.
    Select Case e.Command.Key
      Case "attachmentopen"
        Action = "attachmentopen"
        Me.Close()

      Case "attachmentdelete"
        Action = "attachmentdelete"
        Me.Close()
    End Select
  End Sub


End Class
