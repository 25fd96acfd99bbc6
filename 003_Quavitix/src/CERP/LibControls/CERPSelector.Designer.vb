Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CERPSelector
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang zum Bereinigen der Komponentenliste.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPSelector))
        Dim SuperTipSettings1 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings2 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim gridItems_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim gridItems_DesignTimeLayout_Reference_0 As Janus.Windows.Common.Layouts.JanusLayoutReference = New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column1.Image")
        Dim SuperTipSettings3 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings4 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings5 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Me.RadioNo = New Janus.Windows.EditControls.UIRadioButton()
        Me.RadioYes = New Janus.Windows.EditControls.UIRadioButton()
        Me.gridItems = New Quavitix.CERP.LibControls.FolderGridEX()
        Me.LinkExtended = New System.Windows.Forms.LinkLabel()
        Me.LinkNew = New System.Windows.Forms.LinkLabel()
        Me.JanusSuperTip = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.lblSpacer = New System.Windows.Forms.Label()
        CType(Me.gridItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadioNo
        '
        resources.ApplyResources(Me.RadioNo, "RadioNo")
        Me.RadioNo.Name = "RadioNo"
        resources.ApplyResources(SuperTipSettings1, "SuperTipSettings1")
        SuperTipSettings1.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.RadioNo, SuperTipSettings1)
        Me.RadioNo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'RadioYes
        '
        resources.ApplyResources(Me.RadioYes, "RadioYes")
        Me.RadioYes.Checked = True
        Me.RadioYes.Name = "RadioYes"
        resources.ApplyResources(SuperTipSettings2, "SuperTipSettings2")
        SuperTipSettings2.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.RadioYes, SuperTipSettings2)
        Me.RadioYes.TabStop = True
        Me.RadioYes.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'gridItems
        '
        resources.ApplyResources(Me.gridItems, "gridItems")
        Me.gridItems.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridItems.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.gridItems.CellToolTip = Janus.Windows.GridEX.CellToolTip.Row
        Me.gridItems.ColumnAutoResize = True
        Me.gridItems.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        gridItems_DesignTimeLayout_Reference_0.Instance = CType(resources.GetObject("gridItems_DesignTimeLayout_Reference_0.Instance"), Object)
        gridItems_DesignTimeLayout.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {gridItems_DesignTimeLayout_Reference_0})
        resources.ApplyResources(gridItems_DesignTimeLayout, "gridItems_DesignTimeLayout")
        Me.gridItems.DesignTimeLayout = gridItems_DesignTimeLayout
        Me.gridItems.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridItems.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridItems.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.AlwaysVisible
        Me.gridItems.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridItems.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridItems.GridLines = Janus.Windows.GridEX.GridLines.Vertical
        Me.gridItems.GroupByBoxVisible = False
        Me.gridItems.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridItems.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridItems.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridItems.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.OutlookGroup
        Me.gridItems.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.gridItems.Name = "gridItems"
        Me.gridItems.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Tile
        Me.gridItems.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridItems.RowFormatStyle.FontName = "Tahoma"
        Me.gridItems.RowFormatStyle.FontSize = 8.0!
        Me.gridItems.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridItems.SelectedFormatStyle.Alpha = 200
        Me.gridItems.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
        Me.gridItems.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        resources.ApplyResources(SuperTipSettings3, "SuperTipSettings3")
        SuperTipSettings3.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.gridItems, SuperTipSettings3)
        Me.gridItems.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.gridItems.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'LinkExtended
        '
        resources.ApplyResources(Me.LinkExtended, "LinkExtended")
        Me.LinkExtended.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.LinkExtended.DisabledLinkColor = System.Drawing.SystemColors.GrayText
        Me.LinkExtended.Name = "LinkExtended"
        resources.ApplyResources(SuperTipSettings4, "SuperTipSettings4")
        SuperTipSettings4.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.LinkExtended, SuperTipSettings4)
        Me.LinkExtended.TabStop = True
        Me.LinkExtended.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'LinkNew
        '
        resources.ApplyResources(Me.LinkNew, "LinkNew")
        Me.LinkNew.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.LinkNew.DisabledLinkColor = System.Drawing.SystemColors.GrayText
        Me.LinkNew.Name = "LinkNew"
        resources.ApplyResources(SuperTipSettings5, "SuperTipSettings5")
        SuperTipSettings5.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.LinkNew, SuperTipSettings5)
        Me.LinkNew.TabStop = True
        Me.LinkNew.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'JanusSuperTip
        '
        Me.JanusSuperTip.AutoPopDelay = 2000
        Me.JanusSuperTip.ImageList = Nothing
        Me.JanusSuperTip.InitialDelay = 1500
        '
        'lblSpacer
        '
        resources.ApplyResources(Me.lblSpacer, "lblSpacer")
        Me.lblSpacer.Name = "lblSpacer"
        '
        'CERPSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblSpacer)
        Me.Controls.Add(Me.LinkNew)
        Me.Controls.Add(Me.LinkExtended)
        Me.Controls.Add(Me.gridItems)
        Me.Controls.Add(Me.RadioYes)
        Me.Controls.Add(Me.RadioNo)
        Me.Name = "CERPSelector"
        CType(Me.gridItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LinkExtended As LinkLabel
    Friend WithEvents LinkNew As LinkLabel
    Friend WithEvents JanusSuperTip As Janus.Windows.Common.JanusSuperTip
    Friend WithEvents lblSpacer As Label
    Protected WithEvents RadioNo As Janus.Windows.EditControls.UIRadioButton
    Protected WithEvents RadioYes As Janus.Windows.EditControls.UIRadioButton
    Protected WithEvents gridItems As FolderGridEX

End Class
End Namespace
