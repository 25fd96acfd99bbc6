<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinActivityPhoneCall
    Inherits Quavitix.CERP.LibApplication.WinActivity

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinActivityPhoneCall))
        Me.lstRegarding = New Quavitix.CERP.LibApplication.ActivityMemberSelector()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbPhonecalltype = New Janus.Windows.EditControls.UIComboBox()
        Me.rtgCmdActionsPhoneCall = New Janus.Windows.Ribbon.ButtonCommand()
        Me.txtPhoneNumber = New Janus.Windows.EditControls.UIComboBox()
        Me.rtgCmdActionsSaveToUser = New Janus.Windows.Ribbon.ButtonCommand()
        Me.cmbWorkState = New Janus.Windows.EditControls.UIComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.PanelInfoBar = New System.Windows.Forms.Panel()
        Me.lblInfobar = New Quavitix.CERP.LibControls.CERPLabelGradient()
        Me.rtgStartCategories = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdStartCategoriesSelect = New Janus.Windows.Ribbon.DropDownCommand()
        CType(Me.PanelTextfields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ribbon.SuspendLayout()
        Me.PanelRibbonContainer.SuspendLayout()
        CType(Me.PanelRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRibbon.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.PanelInfoBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSubject
        '
        Me.txtSubject.ButtonFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        resources.ApplyResources(Me.txtSubject, "txtSubject")
        '
        'lblSubject
        '
        resources.ApplyResources(Me.lblSubject, "lblSubject")
        '
        'cmbDate
        '
        Me.cmbDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.VS2005
        resources.ApplyResources(Me.cmbDate, "cmbDate")
        '
        'lblDate
        '
        resources.ApplyResources(Me.lblDate, "lblDate")
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.Images.SetKeyName(0, "user")
        Me.ImageList.Images.SetKeyName(1, "applicant")
        Me.ImageList.Images.SetKeyName(2, "staff")
        Me.ImageList.Images.SetKeyName(3, "contact")
        '
        'lstOwner
        '
        resources.ApplyResources(Me.lstOwner, "lstOwner")
        '
        'chkFlagFollowup
        '
        resources.ApplyResources(Me.chkFlagFollowup, "chkFlagFollowup")
        '
        'chkFlagClosed
        '
        resources.ApplyResources(Me.chkFlagClosed, "chkFlagClosed")
        '
        'rtgStartActions
        '
        Me.rtgStartActions.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdActionsSaveToUser, Me.rtgCmdActionsPhoneCall})
        Me.rtgStartActions.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartActions
        '
        'rtgStartInsert
        '
        Me.rtgStartInsert.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartInsert
        '
        'rtgStartFlags
        '
        Me.rtgStartFlags.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartFlags
        '
        'PanelTextfields
        '
        Me.PanelTextfields.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        resources.ApplyResources(Me.PanelTextfields, "PanelTextfields")
        '
        'txtText
        '
        resources.ApplyResources(Me.txtText, "txtText")
        '
        'CommandManager
        '
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        '
        'Ribbon
        '
        resources.ApplyResources(Me.Ribbon, "Ribbon")
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        Me.Ribbon.TabStripHeight = 0
        '
        'rtStart
        '
        Me.rtStart.ForegroundStyle.FontBold = True
        Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgStartCategories})
        '
        'PanelRibbonContainer
        '
        resources.ApplyResources(Me.PanelRibbonContainer, "PanelRibbonContainer")
        '
        'PanelRibbon
        '
        resources.ApplyResources(Me.PanelRibbon, "PanelRibbon")
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelTextfields.Id = New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505")
        Me.PanelManager.Panels.Add(Me.PanelTextfields)
        Me.PanelRibbon.Id = New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f")
        Me.PanelManager.Panels.Add(Me.PanelRibbon)
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(827, 560), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(286, 653), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(827, 93), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(745, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.PanelMain)
        Me.PanelContentContainer.Controls.Add(Me.PanelInfoBar)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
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
        'DialogCaptionDescription
        '
        resources.ApplyResources(Me.DialogCaptionDescription, "DialogCaptionDescription")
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
        'lstRegarding
        '
        Me.lstRegarding.AllowMultipleObjectSelection = False
        resources.ApplyResources(Me.lstRegarding, "lstRegarding")
        Me.lstRegarding.BackColor = System.Drawing.Color.Transparent
        Me.lstRegarding.IsReadOnly = False
        Me.lstRegarding.Mode = Quavitix.CERP.LibApplication.ActivityMemberSelector.ActivityMemberSelectorModes.MultiSelect
        Me.lstRegarding.Name = "lstRegarding"
        Me.lstRegarding.ParentObjectBaseType = ""
        Me.lstRegarding.ParentObjectID = 0
        Me.lstRegarding.ParentObjectName = ""
        Me.lstRegarding.ParentObjectType = ""
        Me.lstRegarding.SelectorMode = Quavitix.CERP.LibApplication.ActivityMemberSelector.SelectorModes.Standard
        Me.lstRegarding.SingleSelectType = ""
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'cmbPhonecalltype
        '
        resources.ApplyResources(Me.cmbPhonecalltype, "cmbPhonecalltype")
        Me.cmbPhonecalltype.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbPhonecalltype.Name = "cmbPhonecalltype"
        Me.cmbPhonecalltype.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'rtgCmdActionsPhoneCall
        '
        resources.ApplyResources(Me.rtgCmdActionsPhoneCall, "rtgCmdActionsPhoneCall")
        Me.rtgCmdActionsPhoneCall.Key = "startactionsphonecall"
        Me.rtgCmdActionsPhoneCall.Name = "rtgCmdActionsPhoneCall"
        '
        'txtPhoneNumber
        '
        resources.ApplyResources(Me.txtPhoneNumber, "txtPhoneNumber")
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        Me.txtPhoneNumber.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'rtgCmdActionsSaveToUser
        '
        resources.ApplyResources(Me.rtgCmdActionsSaveToUser, "rtgCmdActionsSaveToUser")
        Me.rtgCmdActionsSaveToUser.Key = "startactionssavetouser"
        Me.rtgCmdActionsSaveToUser.Name = "rtgCmdActionsSaveToUser"
        '
        'cmbWorkState
        '
        resources.ApplyResources(Me.cmbWorkState, "cmbWorkState")
        Me.cmbWorkState.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbWorkState.Name = "cmbWorkState"
        Me.cmbWorkState.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.Color.Transparent
        Me.PanelMain.Controls.Add(Me.txtText)
        Me.PanelMain.Controls.Add(Me.cmbDate)
        Me.PanelMain.Controls.Add(Me.txtSubject)
        Me.PanelMain.Controls.Add(Me.lblDate)
        Me.PanelMain.Controls.Add(Me.lblSubject)
        Me.PanelMain.Controls.Add(Me.lstOwner)
        Me.PanelMain.Controls.Add(Me.cmbWorkState)
        Me.PanelMain.Controls.Add(Me.Label3)
        Me.PanelMain.Controls.Add(Me.Label1)
        Me.PanelMain.Controls.Add(Me.txtPhoneNumber)
        Me.PanelMain.Controls.Add(Me.cmbPhonecalltype)
        Me.PanelMain.Controls.Add(Me.lstRegarding)
        Me.PanelMain.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.PanelMain, "PanelMain")
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Controls.SetChildIndex(Me.Label2, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstRegarding, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.cmbPhonecalltype, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.txtPhoneNumber, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.Label1, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.Label3, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.cmbWorkState, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstOwner, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lblSubject, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lblDate, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.txtSubject, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.cmbDate, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.txtText, 0)
        '
        'PanelInfoBar
        '
        Me.PanelInfoBar.BackColor = System.Drawing.Color.Transparent
        Me.PanelInfoBar.Controls.Add(Me.lblInfobar)
        resources.ApplyResources(Me.PanelInfoBar, "PanelInfoBar")
        Me.PanelInfoBar.Name = "PanelInfoBar"
        '
        'lblInfobar
        '
        Me.lblInfobar.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.lblInfobar.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lblInfobar, "lblInfobar")
        Me.lblInfobar.GradientColorOne = System.Drawing.Color.LightSteelBlue
        Me.lblInfobar.GradientColorTwo = System.Drawing.Color.LightSlateGray
        Me.lblInfobar.HasImage = False
        Me.lblInfobar.HasMarker = True
        Me.lblInfobar.MarkerColor = System.Drawing.Color.LightSlateGray
        Me.lblInfobar.Name = "lblInfobar"
        Me.lblInfobar.StandardCursor = System.Windows.Forms.Cursors.Default
        Me.lblInfobar.StateIcon1 = Nothing
        Me.lblInfobar.StateIcon2 = Nothing
        Me.lblInfobar.Style = Quavitix.CERP.LibControls.CERPLabelGradient.Styles.Style009
        Me.lblInfobar.TextBold = "Object"
        '
        'rtgStartCategories
        '
        Me.rtgStartCategories.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartCategoriesSelect})
        Me.rtgStartCategories.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartCategories
        Me.rtgStartCategories.Key = "categories"
        Me.rtgStartCategories.Name = "rtgStartCategories"
        resources.ApplyResources(Me.rtgStartCategories, "rtgStartCategories")
        '
        'rtgCmdStartCategoriesSelect
        '
        resources.ApplyResources(Me.rtgCmdStartCategoriesSelect, "rtgCmdStartCategoriesSelect")
        Me.rtgCmdStartCategoriesSelect.Key = "startcategoriesselect"
        Me.rtgCmdStartCategoriesSelect.Name = "rtgCmdStartCategoriesSelect"
        '
        'WinActivityPhoneCall
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "WinActivityPhoneCall"
        Me.Controls.SetChildIndex(Me.PanelTextfields, 0)
        Me.Controls.SetChildIndex(Me.PanelRibbon, 0)
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelTextfields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ribbon.ResumeLayout(False)
        Me.PanelRibbonContainer.ResumeLayout(False)
        CType(Me.PanelRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRibbon.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.PanelInfoBar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstRegarding As Quavitix.CERP.LibApplication.ActivityMemberSelector
    Friend WithEvents cmbPhonecalltype As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rtgCmdActionsPhoneCall As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents txtPhoneNumber As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents rtgCmdActionsSaveToUser As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents cmbWorkState As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents PanelInfoBar As System.Windows.Forms.Panel
    Public WithEvents lblInfobar As Quavitix.CERP.LibControls.CERPLabelGradient
    Public WithEvents rtgStartCategories As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents rtgCmdStartCategoriesSelect As Janus.Windows.Ribbon.DropDownCommand

End Class
