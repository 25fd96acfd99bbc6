' Provides the window for a note activity, showing its regarding members, attachments, category
' info bar and text. On load it refreshes the category, attachments, category dropdown and
' regarding list, then builds the insert-attachment ribbon menu. Handlers on the regarding and
' attachment list controls forward to the inherited member and attachment operations. Adding or
' removing a regarding member rebuilds the category dropdown and re-checks the current category,
' because which categories are allowed depends on the object type of the first regarding member.
Imports Quavitix.CERP.LibSystem

Public Class WinActivityNote

    Public Sub New()
        ' Set before InitializeComponent, so the designer-built controls are created under this
        ' scaling mode.
        Me.AutoScaleMode = FrameWork.GetAutoScaleMode()
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Protected Overrides Sub OnCustomLoad()
        MyBase.OnCustomLoad()

        Me.UpdateCategory()
        Me.UpdateAttachments()
        Me.UpdateCategorySelector()
        Me.UpdateRegarding()

        ' The ribbon dropdown is built from the attachment list's "insert" context command, and it
        ' is rebuilt each time the dropdown opens.
        Me.UpdateAttachmentMenu(Me.rtgCmdStartInsertAttachment, Me.lstAttachments.ctxSelectFiles.Commands("insert"))
    End Sub

    Protected Overrides Sub LockActivity()
        MyBase.LockActivity()

        ' Besides the inherited locking, both lists are disabled so members and attachments can no
        ' longer be added or removed.
        Me.lstRegarding.Enabled = False
        Me.lstAttachments.Enabled = False

    End Sub


#Region "Regarding/Mitglieder"
    Protected Overridable Sub UpdateRegarding()
        Me.lstRegarding.ShowMembers(CType(Me.m_activity, ActivityNote).Regarding.Values, False)
    End Sub

    Private Sub lstregarding_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstRegarding.ObjectSelected
        ' Inserted as a Regarding member with an empty extra value. The selector and category are
        ' refreshed afterwards because the new first member may change which categories are
        ' allowed.
        Me.m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.Regarding, "")
        Me.UpdateCategorySelector()
        Me.UpdateCategory()
        Me.UpdateRegarding()
    End Sub

    Private Sub lstRegarding_ObjectOpen(ByVal key As String) Handles lstRegarding.ObjectOpen
        Me.OpenMember(key)
    End Sub

    Public Overrides Sub ContentUpdate()
        MyBase.ContentUpdate()
        Me.UpdateRegarding()
    End Sub

    Private Sub lstRegarding_MemberDelete(ByVal key As String) Handles lstRegarding.MemberDelete
        Me.DeleteMember(key)
        Me.UpdateCategorySelector()
        Me.UpdateCategory()

    End Sub

#End Region


#Region "Dateien"
    Protected Overrides Sub UpdateAttachments()
        MyBase.UpdateAttachments()
        Me.lstAttachments.ShowAttachments(CType(Me.m_activity, ActivityNote).Attachments.Values)

        ' Rearranges the view after the list contents change.
        Me.UpdateView()

    End Sub
    Private Sub lstAttachments_AttachmentInsert(ByVal mode As WinActivity.AttachmentInsertModes, ByVal objecttype As String, ByVal objectid As Integer) Handles lstAttachments.AttachmentInsert
        Me.InsertAttachment(mode, objecttype, objectid)
    End Sub
    Private Sub lstAttachments_AttachmentDelete(ByVal id As Integer) Handles lstAttachments.AttachmentDelete
        Me.DeleteAttachment(id)
    End Sub
    Private Sub lstAttachments_AttachmentOpen(ByVal id As Integer) Handles lstAttachments.AttachmentOpen
        Me.OpenAttachment(id)
    End Sub


#End Region

#Region "Sonstige Commands"

    Protected Overrides Sub ExecuteCommand(ByVal cmd As String)
        Select Case cmd
        End Select
        MyBase.ExecuteCommand(cmd)

    End Sub


#End Region

#Region "Speichern"
    Protected Overrides Sub OnActivitySaved()
        MyBase.OnActivitySaved()

        ' Re-displays attachments after saving so the list reflects the saved activity's
        ' attachment collection.
        Me.UpdateAttachments()

    End Sub


#End Region


#Region "Kategoriendropdown erstellen erstellen"

    Protected Sub UpdateCategorySelector()
        Me.rtgCmdStartCategoriesSelect.Commands.Clear()

        Dim cmd As Janus.Windows.Ribbon.ButtonCommand
        Dim sep As Janus.Windows.Ribbon.SeparatorCommand
        Dim objok As Boolean
        Dim catcount As Integer
        catcount = 0

        ' Only category rows with activitytype=1 are offered. A row with a null objecttype is
        ' accepted. Otherwise its objecttype must match, case-insensitively, the object type of
        ' the first regarding member. With no regarding member, sType stays empty.
        For Each r As DataRow In CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("activitytype=1")
            objok = False
            If IsDBNull(r("objecttype")) = True Then
                objok = True
            Else
                Dim sType As String = ""
                If Me.m_activity(Activity.ActivityMemberTypes.Regarding).Count > 0 Then sType = Me.m_activity(Activity.ActivityMemberTypes.Regarding).Values(0).ObjectType.ToLower
                If sType = r("objecttype").ToString.ToLower Then
                    objok = True
                End If
            End If
            ' and not the id for all activities or the selected activity
            If (Conv.ToInteger(r("objecttype"), 0) = 0) Or (Conv.ToInteger(r("objecttype"), 0) = Me.m_activity.ActivityType) Then
            Else
                objok = False
            End If

            If objok Then
                ' The command key carries the category id, e.g. id 7 gives "selectcategory:7".
                cmd = New Janus.Windows.Ribbon.ButtonCommand("selectcategory:" & r("id").ToString, r("category").ToString)
                Me.rtgCmdStartCategoriesSelect.Commands.Add(cmd)
                catcount += 1
            End If
        Next

        ' The separator and the "Keine Kategorie" entry are added only when at least one category
        ' qualified. Otherwise the whole category group is hidden.
        If catcount > 0 Then
            sep = New Janus.Windows.Ribbon.SeparatorCommand
            Me.rtgCmdStartCategoriesSelect.Commands.Add(sep)
            cmd = New Janus.Windows.Ribbon.ButtonCommand("selectcategory_none", "Keine Kategorie")
            Me.rtgCmdStartCategoriesSelect.Commands.Add(cmd)
            Me.rtgStartCategories.Visible = True
        Else
            Me.rtgStartCategories.Visible = False
        End If

    End Sub
#End Region


    Protected Overrides Sub UpdateCategory()
        MyBase.UpdateCategory()

        ' No category set hides the info bar, but the text box layout at the end still runs.
        If IsDBNull(Me.m_activity.CategoryID) Then
            Me.PanelInfoBar.Hide()
        Else

            Dim dt As DataTable = CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0)
            Dim rows() As DataRow = dt.Select("id=" & Conv.ToInteger(Me.m_activity.CategoryID, 0).ToString)
            ' An id with no matching row shows a gray "Unbekannte Kategorie" but keeps the
            ' CategoryID.
            If rows.Length = 0 Then
                Me.lblInfobar.GradientColorTwo = Color.Gray
                Me.lblInfobar.TextBold = "Unbekannte Kategorie"
            Else
                ' prüfen ob kategorie für objecttype gültig ist
                Dim objok As Boolean
                objok = False
                ' Same object-type test as in UpdateCategorySelector, without the ActivityType
                ' check.
                If IsDBNull(rows(0)("objecttype")) = True Then
                    objok = True
                Else
                    Dim sType As String = ""
                    If Me.m_activity(Activity.ActivityMemberTypes.Regarding).Count > 0 Then sType = Me.m_activity(Activity.ActivityMemberTypes.Regarding).Values(0).ObjectType.ToLower
                    If sType = rows(0)("objecttype").ToString.ToLower Then
                        objok = True
                    End If
                End If
                ' kategorie löschen
                If objok = False Then
                    ' Clears the category on the activity itself, so a category that no longer
                    ' fits the regarding member is dropped, not just hidden.
                    Me.m_activity.CategoryID = DBNull.Value
                    Me.lblInfobar.GradientColorTwo = Color.Gray
                    Me.lblInfobar.TextBold = "Unbekannte Kategorie"
                Else
                    Dim clr As Color
                    ' The color is stored as a signed ARGB integer, e.g. -16776961 (0xFF0000FF)
                    ' gives opaque blue.
                    clr = Color.FromArgb(Conv.ToInteger(rows(0)("color"), 0))
                    Me.lblInfobar.TextBold = rows(0)("category").ToString
                    Me.lblInfobar.GradientColorTwo = clr
                End If
            End If

            Me.lblInfobar.Text = " "
            ' The gradient runs from a 0.9-brightness variant of the category color to the color
            ' itself. The marker uses the full color.
            Me.lblInfobar.GradientColorOne = RGBHSL.SetBrightness(Me.lblInfobar.GradientColorTwo, 0.9)
            Me.lblInfobar.MarkerColor = Me.lblInfobar.GradientColorTwo

            Me.PanelInfoBar.Show()

        End If

        ' Places the text 6 px below the attachment list and stretches it to 10 px above the panel
        ' bottom. For example, list Top 40 and Height 60 give Top 106, and a client height of 400
        ' gives Height 284.
        Me.txtText.Top = Me.lstAttachments.Top + Me.lstAttachments.Height + 6
        Me.txtText.Height = Me.PanelMain.ClientSize.Height - Me.txtText.Top - 10

    End Sub

    Private Sub lstAttachments_ShowEncyrptionInfo() Handles lstAttachments.ShowEncyrptionInfo
        Me.ShowEncryptionInfo()
    End Sub

    Private Sub rtgCmdInsertAttachment_DropDownOpening(sender As Object, e As Janus.Windows.Ribbon.CommandCancelEventArgs) Handles rtgCmdStartInsertAttachment.DropDownOpening
        Me.UpdateAttachmentMenu(Me.rtgCmdStartInsertAttachment, Me.lstAttachments.ctxSelectFiles.Commands("insert"))
        ' The button stays checked while its dropdown is open. The closing handler below clears
        ' it.
        Me.rtgCmdStartInsertAttachment.Checked = True
    End Sub

    Private Sub rtgCmdStartInsertAttachment_DropDownClosing(sender As Object, e As Janus.Windows.Ribbon.DropDownClosingEventArgs) Handles rtgCmdStartInsertAttachment.DropDownClosing
        Me.rtgCmdStartInsertAttachment.Checked = False
    End Sub

End Class
