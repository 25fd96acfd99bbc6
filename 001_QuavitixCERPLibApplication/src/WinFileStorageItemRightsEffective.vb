''' <summary>
''' Zeigt die gespeicherten Berechtigungen eines Elements der Dateiablage je Recht
''' (Lesen, Schreiben, Löschen, Freigeben) mit den berechtigten Rollen.
''' </summary>
Public Class WinFileStorageItemRightsEffective
    Inherits LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    Public Property FileStorageItem As FileStorageItem

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()
        Me.Text = "Effektive Berechtigungen"
        ' The window only displays rights, so OK alone closes it.
        Me.cmdCancel.Visible = False
        Dim lv As New ListView With {.View = View.Details, .FullRowSelect = True, .Location = New Point(8, 8),
            .Size = New Size(Me.PanelContentContainer.ClientSize.Width - 16, Me.cmdOk.Top - 16),
            .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom}
        lv.Columns.Add("Recht", 120)
        lv.Columns.Add("Rollen", 400)
        ' An empty role list reads "(alle)"; several roles are joined with ", ". For example, no
        ' read roles gives the row "Lesen" with "(alle)". Each list must not be Nothing, since
        ' Count is read.
        Dim add = Sub(r As String, roles As List(Of String)) lv.Items.Add(New ListViewItem(New String() {r, If(roles.Count = 0, "(alle)", String.Join(", ", roles))}))
        ' FileStorageItem must be set before the window loads.
        add("Lesen", FileStorageItem.Roles4Read)
        add("Schreiben", FileStorageItem.Roles4Write)
        add("Löschen", FileStorageItem.Roles4Delete)
        add("Freigeben", FileStorageItem.Roles4Approval)
        Me.PanelContentContainer.Controls.Add(lv)
    End Sub

End Class
