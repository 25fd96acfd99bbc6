<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPWizard
    Inherits Quavitix.CERP.LibSystem.CERPDialog

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPWizard))
        Me.Tab = New Janus.Windows.UI.Tab.UITab()
        Me.Page1 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkStartPageDontShow = New Janus.Windows.EditControls.UICheckBox()
        Me.lblStartPageInstruction = New System.Windows.Forms.Label()
        Me.lblStartPageText = New System.Windows.Forms.Label()
        Me.lblStartpageTitle = New System.Windows.Forms.Label()
        Me.cmdButton4 = New Janus.Windows.EditControls.UIButton()
        Me.cmdButton3 = New Janus.Windows.EditControls.UIButton()
        Me.cmdButton2 = New Janus.Windows.EditControls.UIButton()
        Me.cmdButton1 = New Janus.Windows.EditControls.UIButton()
        Me.lblPageDisplay = New System.Windows.Forms.Label()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab.SuspendLayout()
        Me.Page1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 12.0!)
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Vertical
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelTitle.Id = New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(554, 342), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(554, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.lblPageDisplay)
        Me.PanelContentContainer.Controls.Add(Me.cmdButton1)
        Me.PanelContentContainer.Controls.Add(Me.cmdButton2)
        Me.PanelContentContainer.Controls.Add(Me.cmdButton3)
        Me.PanelContentContainer.Controls.Add(Me.cmdButton4)
        Me.PanelContentContainer.Controls.Add(Me.Tab)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        '
        'lblDialogCaption
        '
        resources.ApplyResources(Me.lblDialogCaption, "lblDialogCaption")
        '
        'PictureLogo
        '
        resources.ApplyResources(Me.PictureLogo, "PictureLogo")
        '
        'm_updatetimer
        '
        Me.m_updatetimer.Enabled = True
        '
        'Tab
        '
        Me.Tab.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Tab, "Tab")
        Me.Tab.Name = "Tab"
        Me.Tab.PageBorder = Janus.Windows.UI.Tab.PageBorder.Flat
        Me.Tab.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.Page1})
        Me.Tab.TabStripAlignment = CType(3, Janus.Windows.UI.Tab.TabStripAlignment)
        Me.Tab.VisualStyle = CType(7, Janus.Windows.UI.Tab.TabVisualStyle)
        '
        'Page1
        '
        Me.Page1.Controls.Add(Me.chkStartPageDontShow)
        Me.Page1.Controls.Add(Me.lblStartPageInstruction)
        Me.Page1.Controls.Add(Me.lblStartPageText)
        Me.Page1.Controls.Add(Me.lblStartpageTitle)
        resources.ApplyResources(Me.Page1, "Page1")
        Me.Page1.Name = "Page1"
        Me.Page1.PanelFormatStyle.BackgroundImage = CType(resources.GetObject("Page1.PanelFormatStyle.BackgroundImage"), System.Drawing.Image)
        Me.Page1.TabStop = True
        '
        'chkStartPageDontShow
        '
        resources.ApplyResources(Me.chkStartPageDontShow, "chkStartPageDontShow")
        Me.chkStartPageDontShow.BackColor = System.Drawing.Color.Transparent
        Me.chkStartPageDontShow.Name = "chkStartPageDontShow"
        '
        'lblStartPageInstruction
        '
        resources.ApplyResources(Me.lblStartPageInstruction, "lblStartPageInstruction")
        Me.lblStartPageInstruction.BackColor = System.Drawing.Color.Transparent
        Me.lblStartPageInstruction.Name = "lblStartPageInstruction"
        '
        'lblStartPageText
        '
        resources.ApplyResources(Me.lblStartPageText, "lblStartPageText")
        Me.lblStartPageText.BackColor = System.Drawing.Color.Transparent
        Me.lblStartPageText.Name = "lblStartPageText"
        '
        'lblStartpageTitle
        '
        resources.ApplyResources(Me.lblStartpageTitle, "lblStartpageTitle")
        Me.lblStartpageTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblStartpageTitle.Name = "lblStartpageTitle"
        '
        'cmdButton4
        '
        resources.ApplyResources(Me.cmdButton4, "cmdButton4")
        Me.cmdButton4.HighlightActiveButton = False
        Me.cmdButton4.Name = "cmdButton4"
        '
        'cmdButton3
        '
        resources.ApplyResources(Me.cmdButton3, "cmdButton3")
        Me.cmdButton3.HighlightActiveButton = False
        Me.cmdButton3.Name = "cmdButton3"
        '
        'cmdButton2
        '
        resources.ApplyResources(Me.cmdButton2, "cmdButton2")
        Me.cmdButton2.HighlightActiveButton = False
        Me.cmdButton2.Name = "cmdButton2"
        '
        'cmdButton1
        '
        resources.ApplyResources(Me.cmdButton1, "cmdButton1")
        Me.cmdButton1.HighlightActiveButton = False
        Me.cmdButton1.Name = "cmdButton1"
        '
        'lblPageDisplay
        '
        resources.ApplyResources(Me.lblPageDisplay, "lblPageDisplay")
        Me.lblPageDisplay.BackColor = System.Drawing.Color.Transparent
        Me.lblPageDisplay.Name = "lblPageDisplay"
        '
        'Timer
        '
        Me.Timer.Enabled = True
        '
        'CERPWizard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Neuen Auftrag erstellen"
        Me.CaptionDescription = "Startseite des Assistenten"
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPDialog.HelpButtonModes.Disabled
        Me.IsCaptionAreaIcon = True
        Me.IsCaptionDescription = True
        Me.Name = "CERPWizard"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelContentContainer.PerformLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab.ResumeLayout(False)
        Me.Page1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdButton1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdButton2 As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdButton3 As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdButton4 As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblPageDisplay As System.Windows.Forms.Label
    Public WithEvents Page1 As Janus.Windows.UI.Tab.UITabPage
    Public WithEvents Tab As Janus.Windows.UI.Tab.UITab
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents lblStartpageTitle As System.Windows.Forms.Label
    Friend WithEvents lblStartPageText As System.Windows.Forms.Label
    Friend WithEvents lblStartPageInstruction As System.Windows.Forms.Label
    Friend WithEvents chkStartPageDontShow As Janus.Windows.EditControls.UICheckBox

End Class
