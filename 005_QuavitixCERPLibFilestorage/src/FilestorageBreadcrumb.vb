' Builds a clickable breadcrumb of the current folder path from a FilestorageDataProvider, which
' must be assigned before ReloadData draws anything. Each element of the provider's
' PathCurrentFolder becomes a bold label laid out left to right, with an arrow image between
' neighbours, and each label's Tag carries its element's GUID. When CanSelectItem is true,
' clicking a label writes that GUID into the provider's FolderGuidCurrent and asks the provider to
' reload. The hover handlers highlight labels only while selection is allowed.
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.UI.Dock

Public Class FilestorageBreadcrumb
    Implements IAppearanceCustom
    Implements IFilestorageControl
    
    Protected m_filestoragedataprovider As FilestorageDataProvider
    Protected m_canselect As Boolean = True
    ''' <summary>
    ''' One font instance is shared by every label of every breadcrumb instead of being created per
    ''' label.
    ''' </summary>
    Private Shared ReadOnly s_partfont As New Font("Tahoma", 8, FontStyle.Bold)

#Region "Properties"
    Property FilestorageDataProvider As FilestorageDataProvider
        Get
            Return m_filestoragedataprovider
        End Get
        Set(ByVal value As FilestorageDataProvider)
            m_filestoragedataprovider = value
        End Set
    End Property
    Property CanSelectItem As Boolean
        Get
            Return m_canselect
        End Get
        Set(ByVal value As Boolean)
            m_canselect = value
        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Insets the crumb panel by one pixel at top and bottom so the container's border colour stays
    ''' visible around it.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements LibSystem.IAppearanceCustom.OnSetAppearance
        PanelContainer.BorderColor = CERPAppearance.RefPanelManager.GetDefaultColor(PanelColors.NewHeader)
        PanelBreadCrumbs.Top = 1
        PanelBreadCrumbs.Height = PanelContainer.ClientSize.Height - 2
    End Sub
    Public Sub OnSetAppearanceFinished() Implements LibSystem.IAppearanceCustom.OnSetAppearanceFinished
    End Sub
    Public Sub ReloadData(Optional ByVal IsNoTreeChange As Boolean = False) Implements IFilestorageControl.ReloadData
        ' Children are copied to a list before disposal because disposing a control removes it
        ' from its parent's Controls collection, which would disturb a direct enumeration of that
        ' collection.
        Dim ctrlList As New System.Collections.Generic.List(Of Control)
        For Each c As Control In PanelBreadCrumbs.Controls
            ctrlList.Add(c)
        Next
        For Each c2 As Control In ctrlList
            c2.Dispose()
        Next
        PanelBreadCrumbs.Controls.Clear()

        If m_filestoragedataprovider Is Nothing OrElse m_filestoragedataprovider.ObjectID <= 0 Then Return
        Dim dt = m_filestoragedataprovider.PathCurrentFolder
        If dt Is Nothing Then Return
        ' nextLeft is the running x position: each arrow and label is placed there and then
        ' advances it by its width plus a 2-pixel gap, so a 40-pixel first label at 2 puts the
        ' next arrow at 44.
        Dim nextLeft% = 2
        Dim idx% = 0
        For Each fse As FilestorageDataProvider.FilestorageElement In dt
            If idx > 0 Then
                Dim p As New PictureBox
                p.SizeMode = PictureBoxSizeMode.AutoSize
                p.Image = My.Resources.png_16_arrowblack_right
                p.Left = nextLeft
                p.Top = 3
                PanelBreadCrumbs.Controls.Add(p)
                nextLeft += p.Width + 2
            End If
            Dim lb As New Label
            lb.AutoSize = False
            ' The root folder's internal name is replaced by a display caption.
            If fse.Name = "<root>" Then
                lb.Text = "<Hauptverzeichnis>"
            Else
                lb.Text = fse.Name
            End If
            lb.Left = nextLeft
            lb.Top = -1
            ' Starting one pixel above the panel and one pixel taller makes the hover background
            ' fill the whole strip; the width is measured from the text because AutoSize is off.
            lb.Height = PanelBreadCrumbs.Height + 1
            lb.Font = s_partfont
            lb.Width = TextRenderer.MeasureText(lb.Text, lb.Font).Width
            lb.TextAlign = ContentAlignment.MiddleLeft
            lb.Tag = fse.GUID
            lb.Cursor = Cursors.Hand
            AddHandler lb.MouseEnter, AddressOf BreadCrumbPart_MouseEnter
            AddHandler lb.MouseLeave, AddressOf BreadCrumbPart_MouseLeave
            AddHandler lb.Click, AddressOf BreadCrumbPart_Click
            PanelBreadCrumbs.Controls.Add(lb)
            nextLeft += lb.Width + 2
            idx += 1
        Next
    End Sub
    Protected Sub BreadCrumbPart_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        If Not m_canselect Then Return
        DirectCast(sender, Control).BackColor = CERPAppearance.RefPanelManager.GetDefaultColor(PanelColors.Form)
    End Sub
    Protected Sub BreadCrumbPart_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        ' The reset runs even when selection is disabled, so a label highlighted before
        ' CanSelectItem was turned off still clears.
        DirectCast(sender, Control).BackColor = Color.Transparent
    End Sub
    Protected Sub BreadCrumbPart_Click(ByVal sender As Object, ByVal e As EventArgs)
        If m_filestoragedataprovider Is Nothing OrElse Not m_canselect Then Return
        m_filestoragedataprovider.FolderGuidCurrent = DirectCast(sender, Control).Tag.ToString()
        m_filestoragedataprovider.ReloadData(True)
    End Sub
#End Region
End Class
