<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFrontendProviderConfigure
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
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFrontendProviderConfigure))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.linkUrlPortal = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUserName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPassword = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.chkNewPassword = New Janus.Windows.EditControls.UICheckBox()
        Me.lblNewPasswordDescription = New System.Windows.Forms.Label()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblProviderName = New System.Windows.Forms.Label()
        Me.lblProviderType = New System.Windows.Forms.Label()
        Me.PanelLogin = New System.Windows.Forms.Panel()
        Me.CerpLine3D2 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.txtLastName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFirstName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelPasswordLocal = New System.Windows.Forms.Panel()
        Me.PanelPasswordRemote = New System.Windows.Forms.Panel()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkEnabled = New Janus.Windows.EditControls.UICheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PanelInfoBar = New System.Windows.Forms.Panel()
        Me.Infobar = New Quavitix.CERP.LibControls.CERPLabelGradient()
        Me.PanelPinRemote = New System.Windows.Forms.Panel()
        Me.chkUsePin = New Janus.Windows.EditControls.UICheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtUserEMail = New Janus.Windows.GridEX.EditControls.EditBox()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelLogin.SuspendLayout()
        Me.PanelPasswordLocal.SuspendLayout()
        Me.PanelPasswordRemote.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelInfoBar.SuspendLayout()
        Me.PanelPinRemote.SuspendLayout()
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
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(508, 484), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(508, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.PanelInfo)
        Me.PanelContentContainer.Controls.Add(Me.PanelPinRemote)
        Me.PanelContentContainer.Controls.Add(Me.PanelPasswordRemote)
        Me.PanelContentContainer.Controls.Add(Me.PanelPasswordLocal)
        Me.PanelContentContainer.Controls.Add(Me.PanelLogin)
        Me.PanelContentContainer.Controls.Add(Me.Panel1)
        Me.PanelContentContainer.Controls.Add(Me.PanelInfoBar)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelInfoBar, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Panel1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelLogin, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelPasswordLocal, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelPasswordRemote, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelPinRemote, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelInfo, 0)
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Vertical
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'linkUrlPortal
        '
        resources.ApplyResources(Me.linkUrlPortal, "linkUrlPortal")
        Me.linkUrlPortal.AutoEllipsis = True
        Me.linkUrlPortal.BackColor = System.Drawing.Color.Transparent
        Me.linkUrlPortal.Name = "linkUrlPortal"
        Me.linkUrlPortal.TabStop = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'txtUserName
        '
        resources.ApplyResources(Me.txtUserName, "txtUserName")
        Me.txtUserName.Name = "txtUserName"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'chkNewPassword
        '
        Me.chkNewPassword.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkNewPassword, "chkNewPassword")
        Me.chkNewPassword.Name = "chkNewPassword"
        '
        'lblNewPasswordDescription
        '
        resources.ApplyResources(Me.lblNewPasswordDescription, "lblNewPasswordDescription")
        Me.lblNewPasswordDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblNewPasswordDescription.Name = "lblNewPasswordDescription"
        '
        'CerpLine3D1
        '
        resources.ApplyResources(Me.CerpLine3D1, "CerpLine3D1")
        Me.CerpLine3D1.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Name = "CerpLine3D1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'lblProviderName
        '
        resources.ApplyResources(Me.lblProviderName, "lblProviderName")
        Me.lblProviderName.BackColor = System.Drawing.Color.Transparent
        Me.lblProviderName.Name = "lblProviderName"
        '
        'lblProviderType
        '
        resources.ApplyResources(Me.lblProviderType, "lblProviderType")
        Me.lblProviderType.BackColor = System.Drawing.Color.Transparent
        Me.lblProviderType.Name = "lblProviderType"
        '
        'PanelLogin
        '
        Me.PanelLogin.BackColor = System.Drawing.Color.Transparent
        Me.PanelLogin.Controls.Add(Me.CerpLine3D2)
        Me.PanelLogin.Controls.Add(Me.txtLastName)
        Me.PanelLogin.Controls.Add(Me.Label5)
        Me.PanelLogin.Controls.Add(Me.txtFirstName)
        Me.PanelLogin.Controls.Add(Me.Label1)
        Me.PanelLogin.Controls.Add(Me.txtUserEMail)
        Me.PanelLogin.Controls.Add(Me.Label10)
        Me.PanelLogin.Controls.Add(Me.txtUserName)
        Me.PanelLogin.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.PanelLogin, "PanelLogin")
        Me.PanelLogin.Name = "PanelLogin"
        '
        'CerpLine3D2
        '
        resources.ApplyResources(Me.CerpLine3D2, "CerpLine3D2")
        Me.CerpLine3D2.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine3D2.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D2.LineWidth = 0
        Me.CerpLine3D2.Name = "CerpLine3D2"
        '
        'txtLastName
        '
        resources.ApplyResources(Me.txtLastName, "txtLastName")
        Me.txtLastName.Name = "txtLastName"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'txtFirstName
        '
        resources.ApplyResources(Me.txtFirstName, "txtFirstName")
        Me.txtFirstName.Name = "txtFirstName"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'PanelPasswordLocal
        '
        Me.PanelPasswordLocal.BackColor = System.Drawing.Color.Transparent
        Me.PanelPasswordLocal.Controls.Add(Me.txtPassword)
        Me.PanelPasswordLocal.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.PanelPasswordLocal, "PanelPasswordLocal")
        Me.PanelPasswordLocal.Name = "PanelPasswordLocal"
        '
        'PanelPasswordRemote
        '
        Me.PanelPasswordRemote.BackColor = System.Drawing.Color.Transparent
        Me.PanelPasswordRemote.Controls.Add(Me.chkNewPassword)
        Me.PanelPasswordRemote.Controls.Add(Me.lblNewPasswordDescription)
        resources.ApplyResources(Me.PanelPasswordRemote, "PanelPasswordRemote")
        Me.PanelPasswordRemote.Name = "PanelPasswordRemote"
        '
        'PanelInfo
        '
        Me.PanelInfo.BackColor = System.Drawing.Color.Transparent
        Me.PanelInfo.Controls.Add(Me.CerpLine3D1)
        Me.PanelInfo.Controls.Add(Me.linkUrlPortal)
        Me.PanelInfo.Controls.Add(Me.lblProviderType)
        Me.PanelInfo.Controls.Add(Me.Label7)
        Me.PanelInfo.Controls.Add(Me.lblProviderName)
        Me.PanelInfo.Controls.Add(Me.Label6)
        Me.PanelInfo.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.PanelInfo, "PanelInfo")
        Me.PanelInfo.Name = "PanelInfo"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.chkEnabled)
        Me.Panel1.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'chkEnabled
        '
        Me.chkEnabled.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkEnabled, "chkEnabled")
        Me.chkEnabled.Name = "chkEnabled"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'PanelInfoBar
        '
        Me.PanelInfoBar.BackColor = System.Drawing.Color.Transparent
        Me.PanelInfoBar.Controls.Add(Me.Infobar)
        resources.ApplyResources(Me.PanelInfoBar, "PanelInfoBar")
        Me.PanelInfoBar.Name = "PanelInfoBar"
        '
        'Infobar
        '
        Me.Infobar.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.Infobar.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Infobar, "Infobar")
        Me.Infobar.GradientColorOne = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Infobar.GradientColorTwo = System.Drawing.Color.Wheat
        Me.Infobar.HasImage = False
        Me.Infobar.HasMarker = True
        Me.Infobar.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Infobar.Name = "Infobar"
        Me.Infobar.StandardCursor = System.Windows.Forms.Cursors.Default
        Me.Infobar.StateIcon1 = Nothing
        Me.Infobar.StateIcon2 = Nothing
        Me.Infobar.Style = Quavitix.CERP.LibControls.CERPLabelGradient.Styles.RightToBottom
        Me.Infobar.TextBold = "Dieser Zugang wird zum ersten Mal aktiviert"
        '
        'PanelPinRemote
        '
        Me.PanelPinRemote.BackColor = System.Drawing.Color.Transparent
        Me.PanelPinRemote.Controls.Add(Me.chkUsePin)
        Me.PanelPinRemote.Controls.Add(Me.Label9)
        resources.ApplyResources(Me.PanelPinRemote, "PanelPinRemote")
        Me.PanelPinRemote.Name = "PanelPinRemote"
        '
        'chkUsePin
        '
        Me.chkUsePin.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkUsePin, "chkUsePin")
        Me.chkUsePin.Name = "chkUsePin"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'txtUserEMail
        '
        resources.ApplyResources(Me.txtUserEMail, "txtUserEMail")
        Me.txtUserEMail.Name = "txtUserEMail"
        '
        'WinFrontendProviderConfigure
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "WinFrontendProviderConfigure"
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
        Me.PanelLogin.ResumeLayout(False)
        Me.PanelLogin.PerformLayout()
        Me.PanelPasswordLocal.ResumeLayout(False)
        Me.PanelPasswordLocal.PerformLayout()
        Me.PanelPasswordRemote.ResumeLayout(False)
        Me.PanelInfo.ResumeLayout(False)
        Me.PanelInfo.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelInfoBar.ResumeLayout(False)
        Me.PanelPinRemote.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents CerpLine3D1 As LibControls.CERPLine3D
    Friend WithEvents chkNewPassword As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents txtPassword As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtUserName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label4 As Label
    Friend WithEvents linkUrlPortal As LinkLabel
    Friend WithEvents Label3 As Label
    Friend WithEvents lblNewPasswordDescription As Label
    Friend WithEvents lblProviderType As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblProviderName As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents PanelLogin As Panel
    Friend WithEvents PanelPasswordLocal As Panel
    Friend WithEvents PanelInfo As Panel
    Friend WithEvents PanelPasswordRemote As Panel
    Friend WithEvents CerpLine3D2 As LibControls.CERPLine3D
    Friend WithEvents Panel1 As Panel
    Friend WithEvents chkEnabled As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents PanelInfoBar As Panel
    Public WithEvents Infobar As LibControls.CERPLabelGradient
    Friend WithEvents txtLastName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtFirstName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As Label
    Friend WithEvents PanelPinRemote As Panel
    Friend WithEvents chkUsePin As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtUserEMail As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label10 As Label
End Class
