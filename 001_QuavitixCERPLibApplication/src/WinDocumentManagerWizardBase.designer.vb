<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinDocumentManagerWizardBase
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinDocumentManagerWizardBase))
        Dim gridLetterExAddressBox_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim gridSubDocuments_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim gridDocumentTextblocks_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton()
        Me.cmdOK = New Janus.Windows.EditControls.UIButton()
        Me.TabWizard = New Janus.Windows.UI.Tab.UITab()
        Me.TabPageStart = New Janus.Windows.UI.Tab.UITabPage()
        Me.PanelOptions = New System.Windows.Forms.Panel()
        Me.CerpLine3D2 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.radioPreview = New Janus.Windows.EditControls.UIRadioButton()
        Me.radioDocument = New Janus.Windows.EditControls.UIRadioButton()
        Me.cmbSignAs = New Janus.Windows.EditControls.UIComboBox()
        Me.txtSigner = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.cmbDocumentDate = New Quavitix.CERP.LibControls.CERPCalendarCombo()
        Me.chkShowWorkflowOptions = New Janus.Windows.EditControls.UICheckBox()
        Me.chkOpenAfterCreation = New Janus.Windows.EditControls.UICheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLetterSigner = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelFolder = New System.Windows.Forms.Panel()
        Me.txtFolder = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PanelFile = New System.Windows.Forms.Panel()
        Me.txtDocumentTemplateName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtDocumentFileName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLetterSigner_Title = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_Mail = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_Cellphone = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_Fax = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_Phone = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_Position = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_First = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.TabPageLetter = New Janus.Windows.UI.Tab.UITabPage()
        Me.txtLetterGreeting = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblLetterGreeting = New System.Windows.Forms.Label()
        Me.cmbLetterAddress = New Janus.Windows.EditControls.UIComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.AdrLetter1 = New Quavitix.CERP.LibControls.CERPAddressEx()
        Me.TabPageLetterEx = New Janus.Windows.UI.Tab.UITabPage()
        Me.txtLetterExGreeting = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblLetterExGreeting = New System.Windows.Forms.Label()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.gridLetterExAddressBox = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.cmbLetterExAddressNotes = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbLetterExRecipient = New Janus.Windows.EditControls.UIComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbLetterExAddress = New Janus.Windows.EditControls.UIComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPageSubObjectSelector = New Janus.Windows.UI.Tab.UITabPage()
        Me.cmbSubObjectSelector = New Janus.Windows.EditControls.UIComboBox()
        Me.lblSubObjectSelector = New System.Windows.Forms.Label()
        Me.TabPagePersonalWarning = New Janus.Windows.UI.Tab.UITabPage()
        Me.cmbPersonalWarning = New Janus.Windows.EditControls.UIComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPageJobFormForeign = New Janus.Windows.UI.Tab.UITabPage()
        Me.cmbJobForeignExt = New Janus.Windows.EditControls.UIComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPageLables = New Janus.Windows.UI.Tab.UITabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbLableSelector = New Janus.Windows.EditControls.UIComboBox()
        Me.TabPageSubDocuments = New Janus.Windows.UI.Tab.UITabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.gridSubDocuments = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.TabPageTextBlocks = New Janus.Windows.UI.Tab.UITabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.gridDocumentTextblocks = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.cmdBack = New Janus.Windows.EditControls.UIButton()
        Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.TabWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabWizard.SuspendLayout()
        Me.TabPageStart.SuspendLayout()
        Me.PanelOptions.SuspendLayout()
        Me.PanelFolder.SuspendLayout()
        Me.PanelFile.SuspendLayout()
        Me.TabPageLetter.SuspendLayout()
        Me.TabPageLetterEx.SuspendLayout()
        CType(Me.gridLetterExAddressBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSubObjectSelector.SuspendLayout()
        Me.TabPagePersonalWarning.SuspendLayout()
        Me.TabPageJobFormForeign.SuspendLayout()
        Me.TabPageLables.SuspendLayout()
        Me.TabPageSubDocuments.SuspendLayout()
        CType(Me.gridSubDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageTextBlocks.SuspendLayout()
        CType(Me.gridDocumentTextblocks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(554, 453), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(554, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.cmdBack)
        Me.PanelContentContainer.Controls.Add(Me.cmdOK)
        Me.PanelContentContainer.Controls.Add(Me.cmdCancel)
        Me.PanelContentContainer.Controls.Add(Me.TabWizard)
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
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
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
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.HighlightActiveButton = False
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.HighlightActiveButton = False
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'TabWizard
        '
        resources.ApplyResources(Me.TabWizard, "TabWizard")
        Me.TabWizard.BackColor = System.Drawing.Color.Transparent
        Me.TabWizard.Name = "TabWizard"
        Me.TabWizard.PageBorder = Janus.Windows.UI.Tab.PageBorder.Format
        Me.TabWizard.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.TabPageStart, Me.TabPageLetter, Me.TabPageLetterEx, Me.TabPageSubObjectSelector, Me.TabPagePersonalWarning, Me.TabPageJobFormForeign, Me.TabPageLables, Me.TabPageSubDocuments, Me.TabPageTextBlocks})
        Me.TabWizard.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2010
        '
        'TabPageStart
        '
        Me.TabPageStart.Controls.Add(Me.PanelOptions)
        Me.TabPageStart.Controls.Add(Me.PanelFolder)
        Me.TabPageStart.Controls.Add(Me.PanelFile)
        Me.TabPageStart.Controls.Add(Me.txtLetterSigner_Title)
        Me.TabPageStart.Controls.Add(Me.txtLetterSigner_Mail)
        Me.TabPageStart.Controls.Add(Me.txtLetterSigner_Cellphone)
        Me.TabPageStart.Controls.Add(Me.txtLetterSigner_Fax)
        Me.TabPageStart.Controls.Add(Me.txtLetterSigner_Phone)
        Me.TabPageStart.Controls.Add(Me.txtLetterSigner_Position)
        Me.TabPageStart.Controls.Add(Me.txtLetterSigner_First)
        Me.TabPageStart.Controls.Add(Me.txtLetterSigner)
        resources.ApplyResources(Me.TabPageStart, "TabPageStart")
        Me.TabPageStart.Name = "TabPageStart"
        Me.TabPageStart.TabStop = True
        '
        'PanelOptions
        '
        Me.PanelOptions.BackColor = System.Drawing.Color.Transparent
        Me.PanelOptions.Controls.Add(Me.CerpLine3D2)
        Me.PanelOptions.Controls.Add(Me.radioPreview)
        Me.PanelOptions.Controls.Add(Me.radioDocument)
        Me.PanelOptions.Controls.Add(Me.cmbSignAs)
        Me.PanelOptions.Controls.Add(Me.txtSigner)
        Me.PanelOptions.Controls.Add(Me.cmbDocumentDate)
        Me.PanelOptions.Controls.Add(Me.chkShowWorkflowOptions)
        Me.PanelOptions.Controls.Add(Me.chkOpenAfterCreation)
        Me.PanelOptions.Controls.Add(Me.Label9)
        Me.PanelOptions.Controls.Add(Me.Label23)
        Me.PanelOptions.Controls.Add(Me.Label6)
        Me.PanelOptions.Controls.Add(Me.lblLetterSigner)
        Me.PanelOptions.Controls.Add(Me.Label4)
        Me.PanelOptions.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.PanelOptions, "PanelOptions")
        Me.PanelOptions.Name = "PanelOptions"
        '
        'CerpLine3D2
        '
        resources.ApplyResources(Me.CerpLine3D2, "CerpLine3D2")
        Me.CerpLine3D2.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D2.LineWidth = 0
        Me.CerpLine3D2.Name = "CerpLine3D2"
        '
        'radioPreview
        '
        resources.ApplyResources(Me.radioPreview, "radioPreview")
        Me.radioPreview.Name = "radioPreview"
        Me.radioPreview.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'radioDocument
        '
        Me.radioDocument.Checked = True
        resources.ApplyResources(Me.radioDocument, "radioDocument")
        Me.radioDocument.Name = "radioDocument"
        Me.radioDocument.TabStop = True
        Me.radioDocument.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmbSignAs
        '
        resources.ApplyResources(Me.cmbSignAs, "cmbSignAs")
        Me.cmbSignAs.Name = "cmbSignAs"
        Me.cmbSignAs.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'txtSigner
        '
        Me.txtSigner.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        resources.ApplyResources(Me.txtSigner, "txtSigner")
        Me.txtSigner.Name = "txtSigner"
        Me.txtSigner.ReadOnly = True
        Me.txtSigner.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'cmbDocumentDate
        '
        Me.cmbDocumentDate.DontWarnOnParseError = False
        Me.cmbDocumentDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2010
        Me.cmbDocumentDate.EditStyle = Janus.Windows.CalendarCombo.EditStyle.DropDownList
        resources.ApplyResources(Me.cmbDocumentDate, "cmbDocumentDate")
        Me.cmbDocumentDate.Name = "cmbDocumentDate"
        Me.cmbDocumentDate.ShowUpDown = True
        Me.cmbDocumentDate.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2010
        '
        'chkShowWorkflowOptions
        '
        Me.chkShowWorkflowOptions.BackColor = System.Drawing.Color.Transparent
        Me.chkShowWorkflowOptions.Checked = True
        Me.chkShowWorkflowOptions.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkShowWorkflowOptions, "chkShowWorkflowOptions")
        Me.chkShowWorkflowOptions.Name = "chkShowWorkflowOptions"
        Me.chkShowWorkflowOptions.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkOpenAfterCreation
        '
        Me.chkOpenAfterCreation.BackColor = System.Drawing.Color.Transparent
        Me.chkOpenAfterCreation.Checked = True
        Me.chkOpenAfterCreation.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkOpenAfterCreation, "chkOpenAfterCreation")
        Me.chkOpenAfterCreation.Name = "chkOpenAfterCreation"
        Me.chkOpenAfterCreation.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Name = "Label23"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'lblLetterSigner
        '
        resources.ApplyResources(Me.lblLetterSigner, "lblLetterSigner")
        Me.lblLetterSigner.BackColor = System.Drawing.Color.Transparent
        Me.lblLetterSigner.Name = "lblLetterSigner"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'PanelFolder
        '
        Me.PanelFolder.BackColor = System.Drawing.Color.Transparent
        Me.PanelFolder.Controls.Add(Me.txtFolder)
        Me.PanelFolder.Controls.Add(Me.Label16)
        resources.ApplyResources(Me.PanelFolder, "PanelFolder")
        Me.PanelFolder.Name = "PanelFolder"
        '
        'txtFolder
        '
        Me.txtFolder.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtFolder.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        resources.ApplyResources(Me.txtFolder, "txtFolder")
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.ReadOnly = True
        Me.txtFolder.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Name = "Label16"
        '
        'PanelFile
        '
        Me.PanelFile.BackColor = System.Drawing.Color.Transparent
        Me.PanelFile.Controls.Add(Me.txtDocumentTemplateName)
        Me.PanelFile.Controls.Add(Me.txtDocumentFileName)
        Me.PanelFile.Controls.Add(Me.Label8)
        Me.PanelFile.Controls.Add(Me.Label2)
        Me.PanelFile.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.PanelFile, "PanelFile")
        Me.PanelFile.Name = "PanelFile"
        '
        'txtDocumentTemplateName
        '
        resources.ApplyResources(Me.txtDocumentTemplateName, "txtDocumentTemplateName")
        Me.txtDocumentTemplateName.Name = "txtDocumentTemplateName"
        Me.txtDocumentTemplateName.ReadOnly = True
        Me.txtDocumentTemplateName.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'txtDocumentFileName
        '
        Me.txtDocumentFileName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtDocumentFileName, "txtDocumentFileName")
        Me.txtDocumentFileName.Name = "txtDocumentFileName"
        Me.txtDocumentFileName.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'txtLetterSigner_Title
        '
        Me.txtLetterSigner_Title.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtLetterSigner_Title, "txtLetterSigner_Title")
        Me.txtLetterSigner_Title.Name = "txtLetterSigner_Title"
        Me.txtLetterSigner_Title.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_Mail
        '
        Me.txtLetterSigner_Mail.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtLetterSigner_Mail, "txtLetterSigner_Mail")
        Me.txtLetterSigner_Mail.Name = "txtLetterSigner_Mail"
        Me.txtLetterSigner_Mail.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_Cellphone
        '
        Me.txtLetterSigner_Cellphone.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtLetterSigner_Cellphone, "txtLetterSigner_Cellphone")
        Me.txtLetterSigner_Cellphone.Name = "txtLetterSigner_Cellphone"
        Me.txtLetterSigner_Cellphone.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_Fax
        '
        Me.txtLetterSigner_Fax.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtLetterSigner_Fax, "txtLetterSigner_Fax")
        Me.txtLetterSigner_Fax.Name = "txtLetterSigner_Fax"
        Me.txtLetterSigner_Fax.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_Phone
        '
        Me.txtLetterSigner_Phone.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtLetterSigner_Phone, "txtLetterSigner_Phone")
        Me.txtLetterSigner_Phone.Name = "txtLetterSigner_Phone"
        Me.txtLetterSigner_Phone.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_Position
        '
        Me.txtLetterSigner_Position.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtLetterSigner_Position, "txtLetterSigner_Position")
        Me.txtLetterSigner_Position.Name = "txtLetterSigner_Position"
        Me.txtLetterSigner_Position.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_First
        '
        Me.txtLetterSigner_First.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtLetterSigner_First, "txtLetterSigner_First")
        Me.txtLetterSigner_First.Name = "txtLetterSigner_First"
        Me.txtLetterSigner_First.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner
        '
        Me.txtLetterSigner.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtLetterSigner, "txtLetterSigner")
        Me.txtLetterSigner.Name = "txtLetterSigner"
        Me.txtLetterSigner.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'TabPageLetter
        '
        Me.TabPageLetter.Controls.Add(Me.txtLetterGreeting)
        Me.TabPageLetter.Controls.Add(Me.lblLetterGreeting)
        Me.TabPageLetter.Controls.Add(Me.cmbLetterAddress)
        Me.TabPageLetter.Controls.Add(Me.Label7)
        Me.TabPageLetter.Controls.Add(Me.Label5)
        Me.TabPageLetter.Controls.Add(Me.AdrLetter1)
        resources.ApplyResources(Me.TabPageLetter, "TabPageLetter")
        Me.TabPageLetter.Name = "TabPageLetter"
        Me.TabPageLetter.TabStop = True
        '
        'txtLetterGreeting
        '
        Me.txtLetterGreeting.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtLetterGreeting, "txtLetterGreeting")
        Me.txtLetterGreeting.Name = "txtLetterGreeting"
        Me.txtLetterGreeting.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'lblLetterGreeting
        '
        resources.ApplyResources(Me.lblLetterGreeting, "lblLetterGreeting")
        Me.lblLetterGreeting.BackColor = System.Drawing.Color.Transparent
        Me.lblLetterGreeting.Name = "lblLetterGreeting"
        '
        'cmbLetterAddress
        '
        Me.cmbLetterAddress.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        resources.ApplyResources(Me.cmbLetterAddress, "cmbLetterAddress")
        Me.cmbLetterAddress.Name = "cmbLetterAddress"
        Me.cmbLetterAddress.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'AdrLetter1
        '
        Me.AdrLetter1.BackColor = System.Drawing.Color.Transparent
        Me.AdrLetter1.CountryList = Nothing
        resources.ApplyResources(Me.AdrLetter1, "AdrLetter1")
        Me.AdrLetter1.IsCoStreet = False
        Me.AdrLetter1.IsReadOnly = False
        Me.AdrLetter1.ListStates = Nothing
        Me.AdrLetter1.Name = "AdrLetter1"
        Me.AdrLetter1.Title = "Adresse"
        Me.AdrLetter1.UseCountryCode = False
        '
        'TabPageLetterEx
        '
        Me.TabPageLetterEx.Controls.Add(Me.txtLetterExGreeting)
        Me.TabPageLetterEx.Controls.Add(Me.lblLetterExGreeting)
        Me.TabPageLetterEx.Controls.Add(Me.CerpLine3D1)
        Me.TabPageLetterEx.Controls.Add(Me.gridLetterExAddressBox)
        Me.TabPageLetterEx.Controls.Add(Me.cmbLetterExAddressNotes)
        Me.TabPageLetterEx.Controls.Add(Me.cmbLetterExRecipient)
        Me.TabPageLetterEx.Controls.Add(Me.Label19)
        Me.TabPageLetterEx.Controls.Add(Me.cmbLetterExAddress)
        Me.TabPageLetterEx.Controls.Add(Me.Label20)
        Me.TabPageLetterEx.Controls.Add(Me.Label21)
        Me.TabPageLetterEx.Controls.Add(Me.Label18)
        Me.TabPageLetterEx.Controls.Add(Me.Label17)
        resources.ApplyResources(Me.TabPageLetterEx, "TabPageLetterEx")
        Me.TabPageLetterEx.Name = "TabPageLetterEx"
        Me.TabPageLetterEx.TabStop = True
        '
        'txtLetterExGreeting
        '
        Me.txtLetterExGreeting.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtLetterExGreeting, "txtLetterExGreeting")
        Me.txtLetterExGreeting.Name = "txtLetterExGreeting"
        Me.txtLetterExGreeting.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'lblLetterExGreeting
        '
        resources.ApplyResources(Me.lblLetterExGreeting, "lblLetterExGreeting")
        Me.lblLetterExGreeting.BackColor = System.Drawing.Color.Transparent
        Me.lblLetterExGreeting.Name = "lblLetterExGreeting"
        '
        'CerpLine3D1
        '
        Me.CerpLine3D1.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        resources.ApplyResources(Me.CerpLine3D1, "CerpLine3D1")
        Me.CerpLine3D1.Name = "CerpLine3D1"
        '
        'gridLetterExAddressBox
        '
        Me.gridLetterExAddressBox.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridLetterExAddressBox.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        resources.ApplyResources(Me.gridLetterExAddressBox, "gridLetterExAddressBox")
        Me.gridLetterExAddressBox.CanPrint = False
        Me.gridLetterExAddressBox.CellToolTip = Janus.Windows.GridEX.CellToolTip.ShowIfCellTextIsNotFullyVisible
        Me.gridLetterExAddressBox.ColumnAutoResize = True
        Me.gridLetterExAddressBox.ColumnLockIndicator = ""
        Me.gridLetterExAddressBox.ColumnLockState = ""
        Me.gridLetterExAddressBox.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridLetterExAddressBox.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.MarkDeleted
        resources.ApplyResources(gridLetterExAddressBox_DesignTimeLayout, "gridLetterExAddressBox_DesignTimeLayout")
        Me.gridLetterExAddressBox.DesignTimeLayout = gridLetterExAddressBox_DesignTimeLayout
        Me.gridLetterExAddressBox.FilterEnterSelectsResult = True
        Me.gridLetterExAddressBox.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridLetterExAddressBox.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridLetterExAddressBox.FirstCursorAsFilter = False
        Me.gridLetterExAddressBox.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.gridLetterExAddressBox.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridLetterExAddressBox.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridLetterExAddressBox.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridLetterExAddressBox.GroupByBoxVisible = False
        Me.gridLetterExAddressBox.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridLetterExAddressBox.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridLetterExAddressBox.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridLetterExAddressBox.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseControlStyle
        Me.gridLetterExAddressBox.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridLetterExAddressBox.IndexColumnKey = "id"
        Me.gridLetterExAddressBox.Name = "gridLetterExAddressBox"
        Me.gridLetterExAddressBox.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Flat
        Me.gridLetterExAddressBox.RaiseRowDoubleClickOnEnter = True
        Me.gridLetterExAddressBox.RaiseRowEnterPressed = True
        Me.gridLetterExAddressBox.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.None
        Me.gridLetterExAddressBox.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridLetterExAddressBox.RowFormatStyle.FontName = "Tahoma"
        Me.gridLetterExAddressBox.RowFormatStyle.FontSize = 8.0!
        Me.gridLetterExAddressBox.SaveColumnSettings = True
        Me.gridLetterExAddressBox.ScrollBars = Janus.Windows.GridEX.ScrollBars.None
        Me.gridLetterExAddressBox.SelectedFormatStyle.Alpha = 200
        Me.gridLetterExAddressBox.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Composite
        Me.gridLetterExAddressBox.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridLetterExAddressBox.SelectPreviousEnabled = False
        Me.gridLetterExAddressBox.SuppressCellChangeEvents = False
        Me.gridLetterExAddressBox.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridLetterExAddressBox.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'cmbLetterExAddressNotes
        '
        Me.cmbLetterExAddressNotes.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        resources.ApplyResources(Me.cmbLetterExAddressNotes, "cmbLetterExAddressNotes")
        Me.cmbLetterExAddressNotes.Name = "cmbLetterExAddressNotes"
        Me.cmbLetterExAddressNotes.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbLetterExRecipient
        '
        Me.cmbLetterExRecipient.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        resources.ApplyResources(Me.cmbLetterExRecipient, "cmbLetterExRecipient")
        Me.cmbLetterExRecipient.Name = "cmbLetterExRecipient"
        Me.cmbLetterExRecipient.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Name = "Label19"
        '
        'cmbLetterExAddress
        '
        Me.cmbLetterExAddress.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        resources.ApplyResources(Me.cmbLetterExAddress, "cmbLetterExAddress")
        Me.cmbLetterExAddress.Name = "cmbLetterExAddress"
        Me.cmbLetterExAddress.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Name = "Label21"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Name = "Label18"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Name = "Label17"
        '
        'TabPageSubObjectSelector
        '
        Me.TabPageSubObjectSelector.Controls.Add(Me.cmbSubObjectSelector)
        Me.TabPageSubObjectSelector.Controls.Add(Me.lblSubObjectSelector)
        resources.ApplyResources(Me.TabPageSubObjectSelector, "TabPageSubObjectSelector")
        Me.TabPageSubObjectSelector.Name = "TabPageSubObjectSelector"
        Me.TabPageSubObjectSelector.TabStop = True
        '
        'cmbSubObjectSelector
        '
        Me.cmbSubObjectSelector.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        resources.ApplyResources(Me.cmbSubObjectSelector, "cmbSubObjectSelector")
        Me.cmbSubObjectSelector.Name = "cmbSubObjectSelector"
        Me.cmbSubObjectSelector.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'lblSubObjectSelector
        '
        resources.ApplyResources(Me.lblSubObjectSelector, "lblSubObjectSelector")
        Me.lblSubObjectSelector.BackColor = System.Drawing.Color.Transparent
        Me.lblSubObjectSelector.Name = "lblSubObjectSelector"
        '
        'TabPagePersonalWarning
        '
        Me.TabPagePersonalWarning.Controls.Add(Me.cmbPersonalWarning)
        Me.TabPagePersonalWarning.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.TabPagePersonalWarning, "TabPagePersonalWarning")
        Me.TabPagePersonalWarning.Name = "TabPagePersonalWarning"
        Me.TabPagePersonalWarning.TabStop = True
        '
        'cmbPersonalWarning
        '
        Me.cmbPersonalWarning.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        resources.ApplyResources(Me.cmbPersonalWarning, "cmbPersonalWarning")
        Me.cmbPersonalWarning.Name = "cmbPersonalWarning"
        Me.cmbPersonalWarning.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'TabPageJobFormForeign
        '
        Me.TabPageJobFormForeign.Controls.Add(Me.cmbJobForeignExt)
        Me.TabPageJobFormForeign.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.TabPageJobFormForeign, "TabPageJobFormForeign")
        Me.TabPageJobFormForeign.Name = "TabPageJobFormForeign"
        Me.TabPageJobFormForeign.TabStop = True
        '
        'cmbJobForeignExt
        '
        Me.cmbJobForeignExt.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        resources.ApplyResources(Me.cmbJobForeignExt, "cmbJobForeignExt")
        Me.cmbJobForeignExt.Name = "cmbJobForeignExt"
        Me.cmbJobForeignExt.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Name = "Label11"
        '
        'TabPageLables
        '
        Me.TabPageLables.Controls.Add(Me.Label22)
        Me.TabPageLables.Controls.Add(Me.cmbLableSelector)
        resources.ApplyResources(Me.TabPageLables, "TabPageLables")
        Me.TabPageLables.Name = "TabPageLables"
        Me.TabPageLables.TabStop = True
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Name = "Label22"
        '
        'cmbLableSelector
        '
        Me.cmbLableSelector.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        resources.ApplyResources(Me.cmbLableSelector, "cmbLableSelector")
        Me.cmbLableSelector.Name = "cmbLableSelector"
        Me.cmbLableSelector.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'TabPageSubDocuments
        '
        Me.TabPageSubDocuments.Controls.Add(Me.Label13)
        Me.TabPageSubDocuments.Controls.Add(Me.Label12)
        Me.TabPageSubDocuments.Controls.Add(Me.gridSubDocuments)
        resources.ApplyResources(Me.TabPageSubDocuments, "TabPageSubDocuments")
        Me.TabPageSubDocuments.Name = "TabPageSubDocuments"
        Me.TabPageSubDocuments.TabStop = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Name = "Label12"
        '
        'gridSubDocuments
        '
        Me.gridSubDocuments.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        resources.ApplyResources(Me.gridSubDocuments, "gridSubDocuments")
        Me.gridSubDocuments.CanPrint = False
        Me.gridSubDocuments.CellToolTip = Janus.Windows.GridEX.CellToolTip.ShowIfCellTextIsNotFullyVisible
        Me.gridSubDocuments.ColumnAutoResize = True
        Me.gridSubDocuments.ColumnLockIndicator = ""
        Me.gridSubDocuments.ColumnLockState = ""
        Me.gridSubDocuments.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridSubDocuments.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.MarkDeleted
        resources.ApplyResources(gridSubDocuments_DesignTimeLayout, "gridSubDocuments_DesignTimeLayout")
        Me.gridSubDocuments.DesignTimeLayout = gridSubDocuments_DesignTimeLayout
        Me.gridSubDocuments.FilterEnterSelectsResult = True
        Me.gridSubDocuments.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridSubDocuments.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridSubDocuments.FirstCursorAsFilter = False
        Me.gridSubDocuments.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.gridSubDocuments.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridSubDocuments.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridSubDocuments.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridSubDocuments.GroupByBoxVisible = False
        Me.gridSubDocuments.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridSubDocuments.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridSubDocuments.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridSubDocuments.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseControlStyle
        Me.gridSubDocuments.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridSubDocuments.IndexColumnKey = "id"
        Me.gridSubDocuments.Name = "gridSubDocuments"
        Me.gridSubDocuments.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Flat
        Me.gridSubDocuments.RaiseRowDoubleClickOnEnter = True
        Me.gridSubDocuments.RaiseRowEnterPressed = True
        Me.gridSubDocuments.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.None
        Me.gridSubDocuments.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridSubDocuments.RowFormatStyle.FontName = "Tahoma"
        Me.gridSubDocuments.RowFormatStyle.FontSize = 8.0!
        Me.gridSubDocuments.SaveColumnSettings = True
        Me.gridSubDocuments.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridSubDocuments.SelectedFormatStyle.Alpha = 200
        Me.gridSubDocuments.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Composite
        Me.gridSubDocuments.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridSubDocuments.SelectPreviousEnabled = False
        Me.gridSubDocuments.SuppressCellChangeEvents = False
        Me.gridSubDocuments.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridSubDocuments.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'TabPageTextBlocks
        '
        Me.TabPageTextBlocks.Controls.Add(Me.Label14)
        Me.TabPageTextBlocks.Controls.Add(Me.Label15)
        Me.TabPageTextBlocks.Controls.Add(Me.gridDocumentTextblocks)
        resources.ApplyResources(Me.TabPageTextBlocks, "TabPageTextBlocks")
        Me.TabPageTextBlocks.Name = "TabPageTextBlocks"
        Me.TabPageTextBlocks.TabStop = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Name = "Label15"
        '
        'gridDocumentTextblocks
        '
        Me.gridDocumentTextblocks.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        resources.ApplyResources(Me.gridDocumentTextblocks, "gridDocumentTextblocks")
        Me.gridDocumentTextblocks.CanPrint = False
        Me.gridDocumentTextblocks.CellToolTip = Janus.Windows.GridEX.CellToolTip.ShowIfCellTextIsNotFullyVisible
        Me.gridDocumentTextblocks.ColumnAutoResize = True
        Me.gridDocumentTextblocks.ColumnLockIndicator = ""
        Me.gridDocumentTextblocks.ColumnLockState = ""
        Me.gridDocumentTextblocks.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridDocumentTextblocks.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.MarkDeleted
        resources.ApplyResources(gridDocumentTextblocks_DesignTimeLayout, "gridDocumentTextblocks_DesignTimeLayout")
        Me.gridDocumentTextblocks.DesignTimeLayout = gridDocumentTextblocks_DesignTimeLayout
        Me.gridDocumentTextblocks.FilterEnterSelectsResult = True
        Me.gridDocumentTextblocks.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridDocumentTextblocks.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridDocumentTextblocks.FirstCursorAsFilter = False
        Me.gridDocumentTextblocks.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.gridDocumentTextblocks.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridDocumentTextblocks.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridDocumentTextblocks.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridDocumentTextblocks.GroupByBoxVisible = False
        Me.gridDocumentTextblocks.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridDocumentTextblocks.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridDocumentTextblocks.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridDocumentTextblocks.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseControlStyle
        Me.gridDocumentTextblocks.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridDocumentTextblocks.IndexColumnKey = "id"
        Me.gridDocumentTextblocks.Name = "gridDocumentTextblocks"
        Me.gridDocumentTextblocks.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Flat
        Me.gridDocumentTextblocks.RaiseRowDoubleClickOnEnter = True
        Me.gridDocumentTextblocks.RaiseRowEnterPressed = True
        Me.gridDocumentTextblocks.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.None
        Me.gridDocumentTextblocks.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridDocumentTextblocks.RowFormatStyle.FontName = "Tahoma"
        Me.gridDocumentTextblocks.RowFormatStyle.FontSize = 8.0!
        Me.gridDocumentTextblocks.SaveColumnSettings = True
        Me.gridDocumentTextblocks.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridDocumentTextblocks.SelectedFormatStyle.Alpha = 200
        Me.gridDocumentTextblocks.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Composite
        Me.gridDocumentTextblocks.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridDocumentTextblocks.SelectPreviousEnabled = False
        Me.gridDocumentTextblocks.SuppressCellChangeEvents = False
        Me.gridDocumentTextblocks.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridDocumentTextblocks.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'cmdBack
        '
        resources.ApplyResources(Me.cmdBack, "cmdBack")
        Me.cmdBack.HighlightActiveButton = False
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Enabled = True
        '
        'WinDocumentManagerWizardBase
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinDocumentManagerWizardBase"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        CType(Me.TabWizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabWizard.ResumeLayout(False)
        Me.TabPageStart.ResumeLayout(False)
        Me.TabPageStart.PerformLayout()
        Me.PanelOptions.ResumeLayout(False)
        Me.PanelOptions.PerformLayout()
        Me.PanelFolder.ResumeLayout(False)
        Me.PanelFolder.PerformLayout()
        Me.PanelFile.ResumeLayout(False)
        Me.PanelFile.PerformLayout()
        Me.TabPageLetter.ResumeLayout(False)
        Me.TabPageLetter.PerformLayout()
        Me.TabPageLetterEx.ResumeLayout(False)
        Me.TabPageLetterEx.PerformLayout()
        CType(Me.gridLetterExAddressBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSubObjectSelector.ResumeLayout(False)
        Me.TabPageSubObjectSelector.PerformLayout()
        Me.TabPagePersonalWarning.ResumeLayout(False)
        Me.TabPagePersonalWarning.PerformLayout()
        Me.TabPageJobFormForeign.ResumeLayout(False)
        Me.TabPageJobFormForeign.PerformLayout()
        Me.TabPageLables.ResumeLayout(False)
        Me.TabPageLables.PerformLayout()
        Me.TabPageSubDocuments.ResumeLayout(False)
        Me.TabPageSubDocuments.PerformLayout()
        CType(Me.gridSubDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageTextBlocks.ResumeLayout(False)
        Me.TabPageTextBlocks.PerformLayout()
        CType(Me.gridDocumentTextblocks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents TabWizard As Janus.Windows.UI.Tab.UITab
    Public WithEvents TabPageStart As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents TimerUpdate As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents TabPageJobFormForeign As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents cmdOK As Janus.Windows.EditControls.UIButton
    Public WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
    Public WithEvents cmdBack As Janus.Windows.EditControls.UIButton
    Public WithEvents lblSubObjectSelector As System.Windows.Forms.Label
    Public WithEvents cmbPersonalWarning As Janus.Windows.EditControls.UIComboBox
    Public WithEvents chkOpenAfterCreation As Janus.Windows.EditControls.UICheckBox
    Public WithEvents txtDocumentFileName As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents chkShowWorkflowOptions As Janus.Windows.EditControls.UICheckBox
    Public WithEvents cmbDocumentDate As Quavitix.CERP.LibControls.CERPCalendarCombo
    Public WithEvents txtSigner As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtDocumentTemplateName As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents cmbSignAs As Janus.Windows.EditControls.UIComboBox
    Public WithEvents txtFolder As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents AdrLetter1 As Quavitix.CERP.LibControls.CERPAddressEx
    Public WithEvents cmbLetterAddress As Janus.Windows.EditControls.UIComboBox
    Public WithEvents txtLetterGreeting As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents cmbSubObjectSelector As Janus.Windows.EditControls.UIComboBox
    Public WithEvents gridSubDocuments As Quavitix.CERP.LibControls.CERPGridEX
    Public WithEvents gridDocumentTextblocks As Quavitix.CERP.LibControls.CERPGridEX
    Public WithEvents gridLetterExAddressBox As Quavitix.CERP.LibControls.CERPGridEX
    Public WithEvents cmbLetterExRecipient As Janus.Windows.EditControls.UIComboBox
    Public WithEvents cmbLetterExAddress As Janus.Windows.EditControls.UIComboBox
    Public WithEvents cmbLetterExAddressNotes As Janus.Windows.EditControls.UIComboBox
    Public WithEvents txtLetterExGreeting As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtLetterSigner As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtLetterSigner_Title As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtLetterSigner_Position As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents TabPagePersonalWarning As Janus.Windows.UI.Tab.UITabPage
    Public WithEvents txtLetterSigner_First As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtLetterSigner_Mail As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtLetterSigner_Phone As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents TabPageSubDocuments As Janus.Windows.UI.Tab.UITabPage
    Public WithEvents txtLetterSigner_Cellphone As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtLetterSigner_Fax As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents TabPageTextBlocks As Janus.Windows.UI.Tab.UITabPage
    Public WithEvents PanelFolder As System.Windows.Forms.Panel
    Public WithEvents lblLetterSigner As System.Windows.Forms.Label
    Public WithEvents TabPageSubObjectSelector As Janus.Windows.UI.Tab.UITabPage
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents lblLetterGreeting As System.Windows.Forms.Label
    Public WithEvents lblLetterExGreeting As System.Windows.Forms.Label
    Public WithEvents TabPageLetter As Janus.Windows.UI.Tab.UITabPage
    Public WithEvents cmbJobForeignExt As Janus.Windows.EditControls.UIComboBox
    Public WithEvents PanelOptions As System.Windows.Forms.Panel
    Public WithEvents PanelFile As System.Windows.Forms.Panel
    Public WithEvents TabPageLetterEx As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents cmbLableSelector As Janus.Windows.EditControls.UIComboBox
    Public WithEvents TabPageLables As Janus.Windows.UI.Tab.UITabPage
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents CerpLine3D2 As Quavitix.CERP.LibControls.CERPLine3D
    Public WithEvents radioPreview As Janus.Windows.EditControls.UIRadioButton
    Public WithEvents radioDocument As Janus.Windows.EditControls.UIRadioButton
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents CerpLine3D1 As Quavitix.CERP.LibControls.CERPLine3D
End Class
