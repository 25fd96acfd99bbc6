<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPWindowOffice2016ExDialogWizard
    Inherits CERPWindowOffice2016ExDialog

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPWindowOffice2016ExDialogWizard))
        Me.Tab = New Janus.Windows.UI.Tab.UITab()
        Me.Page1 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkStartPageDontShow = New Janus.Windows.EditControls.UICheckBox()
        Me.lblStartPageInstruction = New System.Windows.Forms.Label()
        Me.lblStartPageText = New System.Windows.Forms.Label()
        Me.lblStartpageTitle = New System.Windows.Forms.Label()
        Me.lblPageDisplay = New System.Windows.Forms.Label()
        Me.cmdButton1 = New Janus.Windows.EditControls.UIButton()
        Me.cmdButton2 = New Janus.Windows.EditControls.UIButton()
        Me.cmdButton3 = New Janus.Windows.EditControls.UIButton()
        Me.cmdButton4 = New Janus.Windows.EditControls.UIButton()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.PanelBottom = New System.Windows.Forms.Panel()
        Me.LineBottom = New Quavitix.CERP.LibSystem.CERPLine3DBase()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.Tab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab.SuspendLayout()
        Me.Page1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(615, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(615, 351), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.LineBottom)
        Me.PanelContentContainer.Controls.Add(Me.cmdButton1)
        Me.PanelContentContainer.Controls.Add(Me.cmdButton2)
        Me.PanelContentContainer.Controls.Add(Me.cmdButton3)
        Me.PanelContentContainer.Controls.Add(Me.cmdButton4)
        Me.PanelContentContainer.Controls.Add(Me.lblPageDisplay)
        Me.PanelContentContainer.Controls.Add(Me.Tab)
        Me.PanelContentContainer.Controls.Add(Me.PanelBottom)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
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
        'Tab
        '
        Me.Tab.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Tab, "Tab")
        Me.Tab.Name = "Tab"
        Me.Tab.PageBorder = Janus.Windows.UI.Tab.PageBorder.None
        Me.Tab.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.Page1})
        Me.Tab.TabStripAlignment = Janus.Windows.UI.Tab.TabStripAlignment.Right
        Me.Tab.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2003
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
        'lblPageDisplay
        '
        resources.ApplyResources(Me.lblPageDisplay, "lblPageDisplay")
        Me.lblPageDisplay.BackColor = System.Drawing.Color.Transparent
        Me.lblPageDisplay.Name = "lblPageDisplay"
        '
        'cmdButton1
        '
        resources.ApplyResources(Me.cmdButton1, "cmdButton1")
        Me.cmdButton1.HighlightActiveButton = False
        Me.cmdButton1.Name = "cmdButton1"
        '
        'cmdButton2
        '
        resources.ApplyResources(Me.cmdButton2, "cmdButton2")
        Me.cmdButton2.HighlightActiveButton = False
        Me.cmdButton2.Name = "cmdButton2"
        '
        'cmdButton3
        '
        resources.ApplyResources(Me.cmdButton3, "cmdButton3")
        Me.cmdButton3.HighlightActiveButton = False
        Me.cmdButton3.Name = "cmdButton3"
        '
        'cmdButton4
        '
        resources.ApplyResources(Me.cmdButton4, "cmdButton4")
        Me.cmdButton4.HighlightActiveButton = False
        Me.cmdButton4.Name = "cmdButton4"
        '
        'Timer
        '
        Me.Timer.Enabled = True
        '
        'PanelBottom
        '
        Me.PanelBottom.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PanelBottom, "PanelBottom")
        Me.PanelBottom.Name = "PanelBottom"
        '
        'LineBottom
        '
        resources.ApplyResources(Me.LineBottom, "LineBottom")
        Me.LineBottom.BackColor = System.Drawing.Color.Transparent
        Me.LineBottom.LineColor = System.Drawing.SystemColors.ControlDark
        Me.LineBottom.LineWidth = 0
        Me.LineBottom.Name = "LineBottom"
        '
        'CERPWindowOffice2016ExDialogWizard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "CERPWindowOffice2016ExDialogWizard"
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
        CType(Me.Tab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab.ResumeLayout(False)
        Me.Page1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Tab As Janus.Windows.UI.Tab.UITab
    Public WithEvents Page1 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents lblPageDisplay As System.Windows.Forms.Label
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Public WithEvents PanelBottom As System.Windows.Forms.Panel
    Public WithEvents chkStartPageDontShow As Janus.Windows.EditControls.UICheckBox
    Public WithEvents lblStartPageInstruction As System.Windows.Forms.Label
    Public WithEvents lblStartPageText As System.Windows.Forms.Label
    Public WithEvents lblStartpageTitle As System.Windows.Forms.Label
    Friend WithEvents LineBottom As Quavitix.CERP.LibSystem.CERPLine3DBase
    Public WithEvents cmdButton1 As Janus.Windows.EditControls.UIButton
    Public WithEvents cmdButton2 As Janus.Windows.EditControls.UIButton
    Public WithEvents cmdButton3 As Janus.Windows.EditControls.UIButton
    Public WithEvents cmdButton4 As Janus.Windows.EditControls.UIButton
End Class
