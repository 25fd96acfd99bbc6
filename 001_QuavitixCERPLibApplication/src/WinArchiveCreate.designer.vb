<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinArchiveCreate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinArchiveCreate))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblArchiveSourceType = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblArchiveType = New System.Windows.Forms.Label
        Me.chkSignature = New Janus.Windows.EditControls.UICheckBox
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D
        Me.Label3 = New System.Windows.Forms.Label
        Me.PanelSignature = New System.Windows.Forms.Panel
        Me.txtSignaturePassword = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblSignaturePNG = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblSignaturePFX = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelSignature.SuspendLayout()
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
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        '
        'PanelContent
        '
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(555, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(555, 264), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.PanelSignature)
        Me.PanelContentContainer.Controls.Add(Me.Label3)
        Me.PanelContentContainer.Controls.Add(Me.CerpLine3D1)
        Me.PanelContentContainer.Controls.Add(Me.chkSignature)
        Me.PanelContentContainer.Controls.Add(Me.lblArchiveType)
        Me.PanelContentContainer.Controls.Add(Me.Label2)
        Me.PanelContentContainer.Controls.Add(Me.lblArchiveSourceType)
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lblArchiveSourceType, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lblArchiveType, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.chkSignature, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpLine3D1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label3, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelSignature, 0)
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'lblArchiveSourceType
        '
        resources.ApplyResources(Me.lblArchiveSourceType, "lblArchiveSourceType")
        Me.lblArchiveSourceType.BackColor = System.Drawing.Color.Transparent
        Me.lblArchiveSourceType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblArchiveSourceType.Name = "lblArchiveSourceType"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'lblArchiveType
        '
        resources.ApplyResources(Me.lblArchiveType, "lblArchiveType")
        Me.lblArchiveType.BackColor = System.Drawing.Color.Transparent
        Me.lblArchiveType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblArchiveType.Name = "lblArchiveType"
        '
        'chkSignature
        '
        Me.chkSignature.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkSignature, "chkSignature")
        Me.chkSignature.Name = "chkSignature"
        Me.chkSignature.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'CerpLine3D1
        '
        resources.ApplyResources(Me.CerpLine3D1, "CerpLine3D1")
        Me.CerpLine3D1.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine3D1.Line2Color = System.Drawing.SystemColors.Window
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Name = "CerpLine3D1"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'PanelSignature
        '
        resources.ApplyResources(Me.PanelSignature, "PanelSignature")
        Me.PanelSignature.BackColor = System.Drawing.Color.Transparent
        Me.PanelSignature.Controls.Add(Me.txtSignaturePassword)
        Me.PanelSignature.Controls.Add(Me.lblSignaturePNG)
        Me.PanelSignature.Controls.Add(Me.Label5)
        Me.PanelSignature.Controls.Add(Me.Label6)
        Me.PanelSignature.Controls.Add(Me.lblSignaturePFX)
        Me.PanelSignature.Controls.Add(Me.Label4)
        Me.PanelSignature.Name = "PanelSignature"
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
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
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
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'WinArchiveCreate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinArchiveCreate"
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
        Me.PanelSignature.ResumeLayout(False)
        Me.PanelSignature.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblArchiveType As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblArchiveSourceType As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSignature As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents CerpLine3D1 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelSignature As System.Windows.Forms.Panel
    Friend WithEvents txtSignaturePassword As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblSignaturePNG As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSignaturePFX As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
