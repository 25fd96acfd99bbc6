<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinBackupServicePreviousFailed
    Inherits LibSystem.CERPWindowOffice2016ExDialog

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinBackupServicePreviousFailed))
        Me.cmdOk = New Janus.Windows.EditControls.UIButton()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        Me.lblInfo1 = New System.Windows.Forms.Label()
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
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(446, 183), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(446, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.lblInfo2)
        Me.PanelContentContainer.Controls.Add(Me.lblInfo1)
        Me.PanelContentContainer.Controls.Add(Me.cmdOk)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.HighlightActiveButton = False
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'lblInfo2
        '
        Me.lblInfo2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblInfo2, "lblInfo2")
        Me.lblInfo2.Name = "lblInfo2"
        '
        'lblInfo1
        '
        Me.lblInfo1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblInfo1, "lblInfo1")
        Me.lblInfo1.Name = "lblInfo1"
        '
        'WinBackupServicePreviousFailed
        '
        Me.AcceptButton = Me.cmdOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.DialogCaption.Text = "Fehler bei Datensicherung "
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPWindowOffice2016Base.HelpButtonModes.ButtonHidden
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinBackupServicePreviousFailed"
        Me.TopMost = True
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
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdOk As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblInfo2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo1 As System.Windows.Forms.Label

End Class
