<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPWindowOffice2016Ribbon
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016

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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPWindowOffice2016Ribbon))
        Me.Ribbon = New Janus.Windows.Ribbon.Ribbon()
        Me.FormInnerContainer = New System.Windows.Forms.Panel()
        Me.StatusBar = New Janus.Windows.Ribbon.RibbonStatusBar()
        Me.StatusBarTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BackstageClosedTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FormContainer.SuspendLayout()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FormContainer
        '
        Me.FormContainer.Controls.Add(Me.FormInnerContainer)
        Me.FormContainer.Controls.Add(Me.Ribbon)
        resources.ApplyResources(Me.FormContainer, "FormContainer")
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
        'Ribbon
        '
        Me.Ribbon.AllowMinimize = False
        resources.ApplyResources(Me.Ribbon, "Ribbon")
        Me.Ribbon.EnableGlassEffect = False
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        Me.Ribbon.Name = "Ribbon"
        Me.Ribbon.OfficeScrollBarStyle = Janus.Windows.Ribbon.OfficeScrollBarStyle.Office2016Style
        Me.Ribbon.ShowCaptionBar = False
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        Me.Ribbon.TabStripHeight = 30
        Me.Ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2016
        '
        'FormInnerContainer
        '
        resources.ApplyResources(Me.FormInnerContainer, "FormInnerContainer")
        Me.FormInnerContainer.Name = "FormInnerContainer"
        '
        'StatusBar
        '
        resources.ApplyResources(Me.StatusBar, "StatusBar")
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.ShowSizeGrip = False
        Me.StatusBar.SuperTipComponent.AutoPopDelay = 2000
        Me.StatusBar.SuperTipComponent.ImageList = Nothing
        Me.StatusBar.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2016
        '
        'StatusBarTimer
        '
        Me.StatusBarTimer.Enabled = True
        Me.StatusBarTimer.Interval = 250
        '
        'BackstageClosedTimer
        '
        Me.BackstageClosedTimer.Interval = 250
        '
        'CERPWindowOffice2016Ribbon
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.StatusBar)
        Me.Name = "CERPWindowOffice2016Ribbon"
        Me.UseRegistryCoordinates = True
        Me.Controls.SetChildIndex(Me.StatusBar, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        Me.Controls.SetChildIndex(Me.FormContainer, 0)
        Me.FormContainer.ResumeLayout(False)
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Ribbon As Janus.Windows.Ribbon.Ribbon
    Public WithEvents FormInnerContainer As System.Windows.Forms.Panel
    Public WithEvents StatusBar As Janus.Windows.Ribbon.RibbonStatusBar
    Friend WithEvents StatusBarTimer As System.Windows.Forms.Timer
    Friend WithEvents BackstageClosedTimer As System.Windows.Forms.Timer
End Class
