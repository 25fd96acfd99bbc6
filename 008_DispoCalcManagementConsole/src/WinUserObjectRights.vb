' Lets an administrator set, for one user, whether deleting is denied for each of fourteen fixed
' object types. On load, the whole cerp_admin.cerpuser_objectrights table is read into m_ds, an
' unbound grid is built, and one row per object type is added with its flag looked up through
' CheckObjectDelete. FormattingRow replaces each type key with a German label and shows a red or
' green point depending on the flag. Closing with OK rewrites the user's rows in the table over
' one shared connection, and m_ds is disposed after the form has closed. UserID must be set before
' the form loads, because both the lookups and the save use it.
Imports Quavitix.CERP
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX

Public Class WinUserObjectRights
  Inherits CERPWindowOffice2016ExDialogWhite_OKCancel

  Private _UserID As Integer

  Public Property UserID As Integer
    Get
      Return _UserID
    End Get
    Set(ByVal value As Integer)
      _UserID = value
    End Set
  End Property

  Protected m_ds As LibDatabase.Sql.CERPSqlDataObject

  Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
    MyBase.OnSetAppearance(bDontStyle)
    CERPAppearance.Set(CommandManager, False)
  End Sub

  Protected Overrides Sub OnLoadInternal()
    MyBase.OnLoadInternal()
    ' The query is not filtered by user, so every user's rows are loaded; CheckObjectDelete
    ' narrows them in memory per user and type.
    m_ds = My.Application.ContentDatabase.GetData("select * from cerp_admin.cerpuser_objectrights", Nothing, "Datenobjekt", Nothing, False, "", False, False)
    With gridObjectRights
      .RootTable.RowHeight = 23
      ' The hidden userid column comes first, so the arrays passed to AddItem must follow the
      ' order userid, objecttype, deny_delete.
      Call .AddHiddenColumn("userid")
      Dim c = .AddColumn("objecttype", "Objekttyp", 100, "", True, True, False, InheritableBoolean.True, ColumnType.Text, Nothing, Janus.Windows.GridEX.EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
      c.CompareTarget = ColumnCompareTarget.ImageIndex
      ' This image is only the starting value; FormattingRow sets each record's image from its
      ' deny_delete flag.
      c.Image = My.Resources.png_16_point_green2
      c = .AddColumn("deny_delete", "Löschen", 100, "", True, True, False, InheritableBoolean.True, ColumnType.Text, Nothing, Janus.Windows.GridEX.EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", LibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
      c.HasValueList = True
      ' The keys "1" and "0" match the integers CheckObjectDelete returns, so loaded flags show as
      ' Verbieten or Erlauben and can be changed from the drop-down.
      c.ValueList.Add("1", "Verbieten")
      c.ValueList.Add("0", "Erlauben")
      c.EditType = Janus.Windows.GridEX.EditType.DropDownList
      c.EditValueList = c.ValueList
      c.CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.ImageIndex
      ' Rows are not bound to m_ds; they are added one by one below, so edits live only in the
      ' grid until the dialog closes with OK.
      .BoundMode = BoundMode.Unbound
    End With
    gridObjectRights.AddItem(New Object() {UserID, "job", CheckObjectDelete("job")})
    gridObjectRights.AddItem(New Object() {UserID, "staff", CheckObjectDelete("staff")})
    gridObjectRights.AddItem(New Object() {UserID, "applicant", CheckObjectDelete("applicant")})
    gridObjectRights.AddItem(New Object() {UserID, "report", CheckObjectDelete("report")})
    gridObjectRights.AddItem(New Object() {UserID, "tool", CheckObjectDelete("tool")})
    gridObjectRights.AddItem(New Object() {UserID, "training", CheckObjectDelete("training")})
    gridObjectRights.AddItem(New Object() {UserID, "vendor", CheckObjectDelete("vendor")})
    gridObjectRights.AddItem(New Object() {UserID, "contact", CheckObjectDelete("contact")})
    gridObjectRights.AddItem(New Object() {UserID, "opportunity", CheckObjectDelete("opportunity")})
    gridObjectRights.AddItem(New Object() {UserID, "article", CheckObjectDelete("article")})
    gridObjectRights.AddItem(New Object() {UserID, "articlegroup", CheckObjectDelete("articlegroup")})
    gridObjectRights.AddItem(New Object() {UserID, "material", CheckObjectDelete("material")})
    gridObjectRights.AddItem(New Object() {UserID, "marketingcampaign", CheckObjectDelete("marketingcampaign")})
    gridObjectRights.AddItem(New Object() {UserID, "vendorpersoncontact", CheckObjectDelete("vendorpersoncontact")})

  End Sub
  Private Sub gridObjectRights_FormattingRow(sender As Object, e As RowLoadEventArgs) Handles gridObjectRights.FormattingRow
    If e.Row.RowType = RowType.Record Then
      ' Keys are lowercased before matching; a type not listed here keeps its raw key as its text.
      Select Case Conv.ToString(e.Row.Cells("objecttype").Value, "").ToLower
        Case "job"
          e.Row.Cells("objecttype").Text = "Aufträge"
        Case "staff"
          e.Row.Cells("objecttype").Text = "Mitarbeiter"
        Case "applicant"
          e.Row.Cells("objecttype").Text = "Bewerber"
        Case "report"
          e.Row.Cells("objecttype").Text = "Leistungsberichte"
        Case "tool"
          e.Row.Cells("objecttype").Text = "Ressourcen/Assets für Mitarbeiter"
        Case "training"
          e.Row.Cells("objecttype").Text = "Schulungen/Trainings"
        Case "vendor"
          e.Row.Cells("objecttype").Text = "Lieferanten"
        Case "contact"
          e.Row.Cells("objecttype").Text = "CRM-Kontakte"
        Case "opportunity"
          e.Row.Cells("objecttype").Text = "Verkaufschancen"
        Case "article"
          e.Row.Cells("objecttype").Text = "Artikel"
        Case "articlegroup"
          e.Row.Cells("objecttype").Text = "Warengruppen"
        Case "material"
          e.Row.Cells("objecttype").Text = "Verbrauchsmaterial für Mitarbeiter"
        Case "marketingcampaign"
          e.Row.Cells("objecttype").Text = "Marketing-Kampagnen"
        Case "vendorpersoncontact"
          e.Row.Cells("objecttype").Text = "Lieferanten-Personenkontakte"
      End Select
      ' A flag that converts to true, as "1" does, shows the red point; any other value shows the
      ' green one.
      If Conv.ToBool(e.Row.Cells("deny_delete").Value, False) Then
        e.Row.Cells("objecttype").Image = My.Resources.png_16_point_red2
      Else

        e.Row.Cells("objecttype").Image = My.Resources.png_16_point_green2
      End If
    End If
  End Sub

  Protected Function CheckObjectDelete(objecttype As String) As Integer
    ' Builds a filter such as "userid=7 and objecttype='job'" for UserID 7 and returns that row's
    ' deny_delete. If no row matches, 0 comes back, so a type with no stored row counts as
    ' allowed.
    Return Conv.ToInteger(m_ds.GetFirstTableValue("userid=" & UserID.ToString & " and objecttype='" & objecttype & "'", "deny_delete", 0), 0)
  End Function

  Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
    MyBase.OnFormClosing(e)
    ' Only OK writes anything; any other result leaves the table unchanged.
    If DialogResult = Windows.Forms.DialogResult.OK Then
      Using c As New LibDatabase.Sql.SharedConnection(My.Application.ContentDatabase, Nothing, True)
        ' All of the user's rows are deleted first and then only denied types are inserted again,
        ' so allowed types end up with no row, which CheckObjectDelete reads back as 0.
        My.Application.ContentDatabase.ExecuteCommand(c, "delete from cerp_admin.cerpuser_objectrights where userid=" & UserID, Nothing)
        For Each row In gridObjectRights.GetDataRows
          If Conv.ToBool(row.Cells("deny_delete").Value, False) Then My.Application.ContentDatabase.ExecuteCommand(c, "insert into cerp_admin.cerpuser_objectrights (userid, objecttype, deny_delete) " &
                                                    "values (" & UserID.ToString & ",'" & Conv.ToString(row.Cells("objecttype").Value, "") & "'," & Conv.ToInteger(row.Cells("deny_delete").Value, 0) & ")", Nothing)
        Next
        ' The commit comes after the delete and all the inserts have run on the same connection.
        c.Commit()
      End Using
    End If
  End Sub
  Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
    MyBase.OnFormClosed(e)
    ' m_ds is released only here, after closing, since the lookups during load depend on it.
    Memory.DisposeObject(m_ds)
  End Sub

  Private Sub gridObjectRights_MouseUp(sender As Object, e As MouseEventArgs) Handles gridObjectRights.MouseUp
    ' The context menu opens only on a right click while the current row is a record row, not a
    ' group or header row.
    If e.Button = MouseButtons.Right AndAlso gridObjectRights.GetRow IsNot Nothing AndAlso gridObjectRights.GetRow.RowType = RowType.Record Then
      ctxRights.Show()
    End If
  End Sub

  Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
    ' Command keys are lowercased before they are passed on, so keys are matched without regard to
    ' case.
    ExecuteCommand(e.Command.Key.ToLower)
  End Sub

  Protected Sub ExecuteCommand(cmd As String)
  End Sub

End Class
