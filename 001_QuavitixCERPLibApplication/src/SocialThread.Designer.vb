<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SocialThread
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            ClearControls()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SocialThread))
        Me.ButtonForFocusParking = New System.Windows.Forms.Button()
        Me.PanelContainer = New Quavitix.CERP.LibControls.CERPPanelEx()
        Me.PanelThread = New Quavitix.CERP.LibControls.CERPPanelEx()
        Me.linkMustSave = New System.Windows.Forms.LinkLabel()
        Me.lblMustSave = New System.Windows.Forms.Label()
        Me.SocialThreadLoading1 = New Quavitix.CERP.LibApplication.SocialThreadLoading()
        Me.PanelContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonForFocusParking
        '
        resources.ApplyResources(Me.ButtonForFocusParking, "ButtonForFocusParking")
        Me.ButtonForFocusParking.Name = "ButtonForFocusParking"
        Me.ButtonForFocusParking.UseVisualStyleBackColor = True
        '
        'PanelContainer
        '
        Me.PanelContainer.BorderColor = System.Drawing.Color.Red
        Me.PanelContainer.Controls.Add(Me.PanelThread)
        Me.PanelContainer.Controls.Add(Me.linkMustSave)
        Me.PanelContainer.Controls.Add(Me.lblMustSave)
        Me.PanelContainer.Controls.Add(Me.SocialThreadLoading1)
        Me.PanelContainer.CustomScrollbar = False
        Me.PanelContainer.CustomScrollbarAutoHide = True
        resources.ApplyResources(Me.PanelContainer, "PanelContainer")
        Me.PanelContainer.Name = "PanelContainer"
        Me.PanelContainer.PanelColor = System.Drawing.Color.Empty
        Me.PanelContainer.SuppressFocusScroll = False
        '
        'PanelThread
        '
        resources.ApplyResources(Me.PanelThread, "PanelThread")
        Me.PanelThread.BorderColor = System.Drawing.Color.Empty
        Me.PanelThread.CustomScrollbar = False
        Me.PanelThread.CustomScrollbarAutoHide = False
        Me.PanelThread.Name = "PanelThread"
        Me.PanelThread.PanelColor = System.Drawing.Color.Empty
        Me.PanelThread.SuppressFocusScroll = False
        '
        'linkMustSave
        '
        resources.ApplyResources(Me.linkMustSave, "linkMustSave")
        Me.linkMustSave.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.linkMustSave.Name = "linkMustSave"
        Me.linkMustSave.TabStop = True
        '
        'lblMustSave
        '
        resources.ApplyResources(Me.lblMustSave, "lblMustSave")
        Me.lblMustSave.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblMustSave.Name = "lblMustSave"
        '
        'SocialThreadLoading1
        '
        resources.ApplyResources(Me.SocialThreadLoading1, "SocialThreadLoading1")
        Me.SocialThreadLoading1.Name = "SocialThreadLoading1"
        '
        'SocialThread
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelContainer)
        Me.Controls.Add(Me.ButtonForFocusParking)
        Me.Name = "SocialThread"
        Me.PanelContainer.ResumeLayout(False)
        Me.PanelContainer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelContainer As LibControls.CERPPanelEx
    Friend WithEvents SocialThreadLoading1 As Quavitix.CERP.LibApplication.SocialThreadLoading
    Friend WithEvents lblMustSave As System.Windows.Forms.Label
    Friend WithEvents linkMustSave As System.Windows.Forms.LinkLabel
    Public WithEvents PanelThread As LibControls.CERPPanelEx
    Friend WithEvents ButtonForFocusParking As System.Windows.Forms.Button

End Class
