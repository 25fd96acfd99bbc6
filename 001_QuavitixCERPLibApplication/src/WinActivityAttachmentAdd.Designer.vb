<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinActivityAttachmentAdd
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinActivityAttachmentAdd))
        Dim gridDocuments_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.gridDocuments = New Quavitix.CERP.LibControls.FolderGridEX
        Me.PanelDocuments = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.PanelContainer = New System.Windows.Forms.Panel
        Me.cmbContainer = New Janus.Windows.EditControls.UIComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelContainerOptions = New System.Windows.Forms.Panel
        Me.txtContainerFileName = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkContainerConvertPDF = New Janus.Windows.EditControls.UICheckBox
        Me.chkContainerPassword = New Janus.Windows.EditControls.UICheckBox
        Me.chkSignature = New Janus.Windows.EditControls.UICheckBox
        Me.PanelPDFA3SignatureData = New System.Windows.Forms.Panel
        Me.txtSignaturePassword = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblSignaturePNG = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblSignaturePFX = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.gridDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDocuments.SuspendLayout()
        Me.PanelContainer.SuspendLayout()
        Me.PanelContainerOptions.SuspendLayout()
        Me.PanelPDFA3SignatureData.SuspendLayout()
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
        Me.PanelTitle.Id = New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        '
        'PanelContent
        '
        Me.PanelContent.Id = New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        '
        '
        '
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(565, 562), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(565, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.PanelPDFA3SignatureData)
        Me.PanelContentContainer.Controls.Add(Me.PanelContainerOptions)
        Me.PanelContentContainer.Controls.Add(Me.PanelDocuments)
        Me.PanelContentContainer.Controls.Add(Me.PanelContainer)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelContainer, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelDocuments, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelContainerOptions, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelPDFA3SignatureData, 0)
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        '
        'DialogCaption
        '
        resources.ApplyResources(Me.DialogCaption, "DialogCaption")
        '
        'gridDocuments
        '
        Me.gridDocuments.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        resources.ApplyResources(Me.gridDocuments, "gridDocuments")
        Me.gridDocuments.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.gridDocuments.CanPrint = False
        Me.gridDocuments.CellToolTip = Janus.Windows.GridEX.CellToolTip.None
        Me.gridDocuments.ColumnAutoResize = True
        Me.gridDocuments.ColumnLockIndicator = ""
        Me.gridDocuments.ColumnLockState = ""
        Me.gridDocuments.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.XP
        Me.gridDocuments.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.DeleteAllSelectedRowsAfterPromptConfirmation
        resources.ApplyResources(gridDocuments_DesignTimeLayout, "gridDocuments_DesignTimeLayout")
        Me.gridDocuments.DesignTimeLayout = gridDocuments_DesignTimeLayout
        Me.gridDocuments.FilterEnterSelectsResult = True
        Me.gridDocuments.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridDocuments.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenTextChanges
        Me.gridDocuments.FirstCursorAsFilter = False
        Me.gridDocuments.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Automatic
        Me.gridDocuments.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridDocuments.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridDocuments.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridDocuments.GroupByBoxVisible = False
        Me.gridDocuments.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridDocuments.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridDocuments.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridDocuments.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseGroupRowFormatStyle
        Me.gridDocuments.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridDocuments.IndexColumnKey = "id"
        Me.gridDocuments.Name = "gridDocuments"
        Me.gridDocuments.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Custom
        Me.gridDocuments.RaiseRowDoubleClickOnEnter = True
        Me.gridDocuments.RaiseRowEnterPressed = True
        Me.gridDocuments.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Scale
        Me.gridDocuments.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridDocuments.RowFormatStyle.FontName = "Tahoma"
        Me.gridDocuments.RowFormatStyle.FontSize = 8.0!
        Me.gridDocuments.SaveColumnSettings = False
        Me.gridDocuments.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridDocuments.SelectedFormatStyle.Alpha = 200
        Me.gridDocuments.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
        Me.gridDocuments.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridDocuments.SelectPreviousEnabled = False
        Me.gridDocuments.SuppressCellChangeEvents = False
        Me.gridDocuments.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridDocuments.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'PanelDocuments
        '
        Me.PanelDocuments.BackColor = System.Drawing.Color.Transparent
        Me.PanelDocuments.Controls.Add(Me.gridDocuments)
        Me.PanelDocuments.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.PanelDocuments, "PanelDocuments")
        Me.PanelDocuments.Name = "PanelDocuments"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'PanelContainer
        '
        Me.PanelContainer.BackColor = System.Drawing.Color.Transparent
        Me.PanelContainer.Controls.Add(Me.cmbContainer)
        Me.PanelContainer.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.PanelContainer, "PanelContainer")
        Me.PanelContainer.Name = "PanelContainer"
        '
        'cmbContainer
        '
        resources.ApplyResources(Me.cmbContainer, "cmbContainer")
        Me.cmbContainer.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbContainer.Name = "cmbContainer"
        Me.cmbContainer.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'PanelContainerOptions
        '
        Me.PanelContainerOptions.BackColor = System.Drawing.Color.Transparent
        Me.PanelContainerOptions.Controls.Add(Me.txtContainerFileName)
        Me.PanelContainerOptions.Controls.Add(Me.Label3)
        Me.PanelContainerOptions.Controls.Add(Me.chkContainerConvertPDF)
        Me.PanelContainerOptions.Controls.Add(Me.chkContainerPassword)
        Me.PanelContainerOptions.Controls.Add(Me.chkSignature)
        resources.ApplyResources(Me.PanelContainerOptions, "PanelContainerOptions")
        Me.PanelContainerOptions.Name = "PanelContainerOptions"
        '
        'txtContainerFileName
        '
        resources.ApplyResources(Me.txtContainerFileName, "txtContainerFileName")
        Me.txtContainerFileName.Name = "txtContainerFileName"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'chkContainerConvertPDF
        '
        Me.chkContainerConvertPDF.BackColor = System.Drawing.Color.Transparent
        Me.chkContainerConvertPDF.Checked = True
        Me.chkContainerConvertPDF.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkContainerConvertPDF, "chkContainerConvertPDF")
        Me.chkContainerConvertPDF.Name = "chkContainerConvertPDF"
        Me.chkContainerConvertPDF.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkContainerPassword
        '
        Me.chkContainerPassword.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkContainerPassword, "chkContainerPassword")
        Me.chkContainerPassword.Name = "chkContainerPassword"
        Me.chkContainerPassword.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkSignature
        '
        Me.chkSignature.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkSignature, "chkSignature")
        Me.chkSignature.Name = "chkSignature"
        Me.chkSignature.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'PanelPDFA3SignatureData
        '
        Me.PanelPDFA3SignatureData.BackColor = System.Drawing.Color.Transparent
        Me.PanelPDFA3SignatureData.Controls.Add(Me.txtSignaturePassword)
        Me.PanelPDFA3SignatureData.Controls.Add(Me.lblSignaturePNG)
        Me.PanelPDFA3SignatureData.Controls.Add(Me.Label1)
        Me.PanelPDFA3SignatureData.Controls.Add(Me.Label6)
        Me.PanelPDFA3SignatureData.Controls.Add(Me.lblSignaturePFX)
        Me.PanelPDFA3SignatureData.Controls.Add(Me.Label7)
        Me.PanelPDFA3SignatureData.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.PanelPDFA3SignatureData, "PanelPDFA3SignatureData")
        Me.PanelPDFA3SignatureData.Name = "PanelPDFA3SignatureData"
        '
        'txtSignaturePassword
        '
        resources.ApplyResources(Me.txtSignaturePassword, "txtSignaturePassword")
        Me.txtSignaturePassword.Name = "txtSignaturePassword"
        Me.txtSignaturePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'lblSignaturePNG
        '
        resources.ApplyResources(Me.lblSignaturePNG, "lblSignaturePNG")
        Me.lblSignaturePNG.AutoEllipsis = True
        Me.lblSignaturePNG.BackColor = System.Drawing.Color.Transparent
        Me.lblSignaturePNG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSignaturePNG.Name = "lblSignaturePNG"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'lblSignaturePFX
        '
        resources.ApplyResources(Me.lblSignaturePFX, "lblSignaturePFX")
        Me.lblSignaturePFX.AutoEllipsis = True
        Me.lblSignaturePFX.BackColor = System.Drawing.Color.Transparent
        Me.lblSignaturePFX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSignaturePFX.Name = "lblSignaturePFX"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'WinActivityAttachmentAdd
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "WinActivityAttachmentAdd"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        CType(Me.gridDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDocuments.ResumeLayout(False)
        Me.PanelDocuments.PerformLayout()
        Me.PanelContainer.ResumeLayout(False)
        Me.PanelContainer.PerformLayout()
        Me.PanelContainerOptions.ResumeLayout(False)
        Me.PanelContainerOptions.PerformLayout()
        Me.PanelPDFA3SignatureData.ResumeLayout(False)
        Me.PanelPDFA3SignatureData.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridDocuments As Quavitix.CERP.LibControls.FolderGridEX
    Friend WithEvents PanelPDFA3SignatureData As System.Windows.Forms.Panel
    Friend WithEvents txtSignaturePassword As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblSignaturePNG As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSignaturePFX As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelContainerOptions As System.Windows.Forms.Panel
    Friend WithEvents chkSignature As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents PanelContainer As System.Windows.Forms.Panel
    Friend WithEvents PanelDocuments As System.Windows.Forms.Panel
    Friend WithEvents cmbContainer As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtContainerFileName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkContainerPassword As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkContainerConvertPDF As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
