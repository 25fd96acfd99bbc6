<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPWindowApplicationSettingsSearch
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPWindowApplicationSettingsSearch))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSearch = New Janus.Windows.GridEX.EditControls.EditBox()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        '
        'PanelTitle
        '
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        '
        'PanelContent
        '
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        '
        'UiPanelManager1
        '
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(426, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(426, 119), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.txtSearch)
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtSearch, 0)
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        '
        'DialogCaption
        '
        resources.ApplyResources(Me.DialogCaption, "DialogCaption")
        '
        'GadgetClose
        '
        resources.ApplyResources(Me.GadgetClose, "GadgetClose")
        '
        'GadgetMaximize
        '
        resources.ApplyResources(Me.GadgetMaximize, "GadgetMaximize")
        '
        'GadgetMinimize
        '
        resources.ApplyResources(Me.GadgetMinimize, "GadgetMinimize")
        '
        'GadgetHelp
        '
        resources.ApplyResources(Me.GadgetHelp, "GadgetHelp")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'txtSearch
        '
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'CERPWindowApplicationSettingsSearch
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "CERPWindowApplicationSettingsSearch"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelContentContainer.PerformLayout()
        Me.PanelTitleContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtSearch As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
