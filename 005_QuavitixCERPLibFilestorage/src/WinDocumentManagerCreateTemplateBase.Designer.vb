<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinDocumentManagerCreateTemplateBase
    Inherits Quavitix.CERP.LibSystem.CERPDialog_OKCancel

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinDocumentManagerCreateTemplateBase))
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim SuperTipSettings7 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings4 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings5 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings3 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings6 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings2 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings1 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbTemplateType = New Janus.Windows.EditControls.UIComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_templateName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.CerpLabelLine3D1 = New Quavitix.CERP.LibControls.CERPLabelLine3D()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOpenTemplate = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbTemplateBaseTypes = New Janus.Windows.EditControls.UIComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTemplateDescription = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.chkIsTempTemplate = New Janus.Windows.EditControls.UICheckBox()
        Me.CerpLabelLine3D2 = New Quavitix.CERP.LibControls.CERPLabelLine3D()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PanelCheckBoxes = New System.Windows.Forms.Panel()
        Me.cmbTemplateCategory = New Quavitix.CERP.LibControls.IntelligentComboBox()
        Me.txtTargetPath = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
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
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Diagonal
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(634, 345), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(634, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.Add(Me.txtTargetPath)
        Me.PanelContentContainer.Controls.Add(Me.Label8)
        Me.PanelContentContainer.Controls.Add(Me.cmbTemplateCategory)
        Me.PanelContentContainer.Controls.Add(Me.PanelCheckBoxes)
        Me.PanelContentContainer.Controls.Add(Me.Label9)
        Me.PanelContentContainer.Controls.Add(Me.chkIsTempTemplate)
        Me.PanelContentContainer.Controls.Add(Me.cmbTemplateBaseTypes)
        Me.PanelContentContainer.Controls.Add(Me.Label7)
        Me.PanelContentContainer.Controls.Add(Me.Label6)
        Me.PanelContentContainer.Controls.Add(Me.Label5)
        Me.PanelContentContainer.Controls.Add(Me.txt_templateName)
        Me.PanelContentContainer.Controls.Add(Me.txtOpenTemplate)
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        Me.PanelContentContainer.Controls.Add(Me.txtTemplateDescription)
        Me.PanelContentContainer.Controls.Add(Me.CerpLabelLine3D2)
        Me.PanelContentContainer.Controls.Add(Me.CerpLabelLine3D1)
        Me.PanelContentContainer.Controls.Add(Me.Label2)
        Me.PanelContentContainer.Controls.Add(Me.Label4)
        Me.PanelContentContainer.Controls.Add(Me.Label3)
        Me.PanelContentContainer.Controls.Add(Me.cmbTemplateType)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbTemplateType, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label3, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label4, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpLabelLine3D1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpLabelLine3D2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtTemplateDescription, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtOpenTemplate, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txt_templateName, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label5, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label6, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label7, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbTemplateBaseTypes, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.chkIsTempTemplate, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label9, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelCheckBoxes, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbTemplateCategory, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label8, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtTargetPath, 0)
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
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'cmbTemplateType
        '
        resources.ApplyResources(Me.cmbTemplateType, "cmbTemplateType")
        Me.cmbTemplateType.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        resources.ApplyResources(UiComboBoxItem1, "UiComboBoxItem1")
        Me.cmbTemplateType.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1})
        Me.cmbTemplateType.Name = "cmbTemplateType"
        resources.ApplyResources(SuperTipSettings7, "SuperTipSettings7")
        SuperTipSettings7.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.cmbTemplateType, SuperTipSettings7)
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'txt_templateName
        '
        resources.ApplyResources(Me.txt_templateName, "txt_templateName")
        Me.txt_templateName.Name = "txt_templateName"
        resources.ApplyResources(SuperTipSettings4, "SuperTipSettings4")
        SuperTipSettings4.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.txt_templateName, SuperTipSettings4)
        '
        'CerpLabelLine3D1
        '
        Me.CerpLabelLine3D1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CerpLabelLine3D1, "CerpLabelLine3D1")
        Me.CerpLabelLine3D1.Name = "CerpLabelLine3D1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'txtOpenTemplate
        '
        resources.ApplyResources(Me.txtOpenTemplate, "txtOpenTemplate")
        Me.txtOpenTemplate.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.txtOpenTemplate.Name = "txtOpenTemplate"
        resources.ApplyResources(SuperTipSettings5, "SuperTipSettings5")
        SuperTipSettings5.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.txtOpenTemplate, SuperTipSettings5)
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'cmbTemplateBaseTypes
        '
        resources.ApplyResources(Me.cmbTemplateBaseTypes, "cmbTemplateBaseTypes")
        Me.cmbTemplateBaseTypes.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbTemplateBaseTypes.Name = "cmbTemplateBaseTypes"
        resources.ApplyResources(SuperTipSettings3, "SuperTipSettings3")
        SuperTipSettings3.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.cmbTemplateBaseTypes, SuperTipSettings3)
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'txtTemplateDescription
        '
        resources.ApplyResources(Me.txtTemplateDescription, "txtTemplateDescription")
        Me.txtTemplateDescription.Name = "txtTemplateDescription"
        resources.ApplyResources(SuperTipSettings6, "SuperTipSettings6")
        SuperTipSettings6.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.txtTemplateDescription, SuperTipSettings6)
        '
        'chkIsTempTemplate
        '
        resources.ApplyResources(Me.chkIsTempTemplate, "chkIsTempTemplate")
        Me.chkIsTempTemplate.BackColor = System.Drawing.Color.Transparent
        Me.chkIsTempTemplate.Name = "chkIsTempTemplate"
        resources.ApplyResources(SuperTipSettings2, "SuperTipSettings2")
        SuperTipSettings2.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.chkIsTempTemplate, SuperTipSettings2)
        '
        'CerpLabelLine3D2
        '
        resources.ApplyResources(Me.CerpLabelLine3D2, "CerpLabelLine3D2")
        Me.CerpLabelLine3D2.BackColor = System.Drawing.Color.Transparent
        Me.CerpLabelLine3D2.Name = "CerpLabelLine3D2"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'PanelCheckBoxes
        '
        Me.PanelCheckBoxes.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PanelCheckBoxes, "PanelCheckBoxes")
        Me.PanelCheckBoxes.Name = "PanelCheckBoxes"
        '
        'cmbTemplateCategory
        '
        resources.ApplyResources(Me.cmbTemplateCategory, "cmbTemplateCategory")
        Me.cmbTemplateCategory.BackColor = System.Drawing.Color.Transparent
        Me.cmbTemplateCategory.ComboDataColumn = ""
        Me.cmbTemplateCategory.ComboDataTable = ""
        Me.cmbTemplateCategory.ComboIsUpdateable = True
        Me.cmbTemplateCategory.ComboListProcedure = "global.sel_intelligent_lists"
        Me.cmbTemplateCategory.Database = Nothing
        Me.cmbTemplateCategory.Identifier = ""
        Me.cmbTemplateCategory.Name = "cmbTemplateCategory"
        '
        'txtTargetPath
        '
        resources.ApplyResources(Me.txtTargetPath, "txtTargetPath")
        Me.txtTargetPath.Name = "txtTargetPath"
        resources.ApplyResources(SuperTipSettings1, "SuperTipSettings1")
        SuperTipSettings1.ImageListProvider = Nothing
        Me.JanusSuperTip.SetSuperTip(Me.txtTargetPath, SuperTipSettings1)
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'WinDocumentManagerCreateTemplateBase
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Neue Dokumentenvorlage erstellen"
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPDialog.HelpButtonModes.Enabled
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinDocumentManagerCreateTemplateBase"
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
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbTemplateType As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_templateName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents CerpLabelLine3D1 As Quavitix.CERP.LibControls.CERPLabelLine3D
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOpenTemplate As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTemplateDescription As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkIsTempTemplate As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents CerpLabelLine3D2 As Quavitix.CERP.LibControls.CERPLabelLine3D
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents cmbTemplateBaseTypes As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbTemplateCategory As Quavitix.CERP.LibControls.IntelligentComboBox
    Public WithEvents PanelCheckBoxes As System.Windows.Forms.Panel
    Friend WithEvents txtTargetPath As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
