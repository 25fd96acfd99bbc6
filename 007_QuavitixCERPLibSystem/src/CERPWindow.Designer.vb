<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPWindow
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If

        If disposing Then
            DisposeDataResources()
        End If

        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPWindow))
        Me.PanelManager = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.PanelContent = New Janus.Windows.UI.Dock.UIPanel()
        Me.PanelContentContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.JanusSuperTip = New Janus.Windows.Common.JanusSuperTip(Me.components)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelManager
        '
        Me.PanelManager.ContainerControl = Me
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        Me.PanelContent.Id = New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(483, 281), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContent
        '
        Me.PanelContent.BorderPanel = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelContent.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelContent.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.ControlGroupBox
        Me.PanelContent.InnerContainer = Me.PanelContentContainer
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        Me.PanelContent.Name = "PanelContent"
        '
        'PanelContentContainer
        '
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Name = "PanelContentContainer"
        '
        'JanusSuperTip
        '
        Me.JanusSuperTip.AutoPopDelay = 8000
        Me.JanusSuperTip.ImageList = Nothing
        '
        'CERPWindow
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelContent)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CERPWindow"
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents PanelContent As Janus.Windows.UI.Dock.UIPanel
    Protected WithEvents PanelManager As Janus.Windows.UI.Dock.UIPanelManager
    Protected WithEvents PanelContentContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Public WithEvents JanusSuperTip As Janus.Windows.Common.JanusSuperTip

End Class
