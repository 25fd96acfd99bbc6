<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinAddObject
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinAddObject))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.lblObjectType = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblACPLType = New System.Windows.Forms.Label()
        Me.txtValue = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIdentifier = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.cmbType = New Janus.Windows.EditControls.UIComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PanelManager.DefaultPanelSettings.AutoHideButtonVisible = CType(resources.GetObject("PanelManager.DefaultPanelSettings.AutoHideButtonVisible"), Boolean)
        Me.PanelManager.DefaultPanelSettings.BorderCaption = CType(resources.GetObject("PanelManager.DefaultPanelSettings.BorderCaption"), Boolean)
        Me.PanelManager.DefaultPanelSettings.CaptionHeight = CType(resources.GetObject("PanelManager.DefaultPanelSettings.CaptionHeight"), Integer)
        Me.PanelManager.DefaultPanelSettings.CaptionVisible = CType(resources.GetObject("PanelManager.DefaultPanelSettings.CaptionVisible"), Boolean)
        Me.PanelManager.DefaultPanelSettings.CloseButtonVisible = CType(resources.GetObject("PanelManager.DefaultPanelSettings.CloseButtonVisible"), Boolean)
        resources.ApplyResources(Me.PanelManager, "PanelManager")
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelManager.TabbedMdiSettings.AllowDrag = CType(resources.GetObject("PanelManager.TabbedMdiSettings.AllowDrag"), Boolean)
        Me.PanelManager.TabbedMdiSettings.MaxTabSize = CType(resources.GetObject("PanelManager.TabbedMdiSettings.MaxTabSize"), Integer)
        Me.PanelManager.TabbedMdiSettings.ShowCloseButton = CType(resources.GetObject("PanelManager.TabbedMdiSettings.ShowCloseButton"), Boolean)
        Me.PanelManager.TabbedMdiSettings.TabCaptionTrimming = CType(resources.GetObject("PanelManager.TabbedMdiSettings.TabCaptionTrimming"), System.Drawing.StringTrimming)
        Me.PanelManager.TabbedMdiSettings.UseFormIcons = CType(resources.GetObject("PanelManager.TabbedMdiSettings.UseFormIcons"), Boolean)
        Me.PanelTitle.Id = New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(481, 287), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(481, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.Add(Me.cmbType)
        Me.PanelContentContainer.Controls.Add(Me.txtName)
        Me.PanelContentContainer.Controls.Add(Me.txtIdentifier)
        Me.PanelContentContainer.Controls.Add(Me.Label6)
        Me.PanelContentContainer.Controls.Add(Me.Label5)
        Me.PanelContentContainer.Controls.Add(Me.txtValue)
        Me.PanelContentContainer.Controls.Add(Me.Label4)
        Me.PanelContentContainer.Controls.Add(Me.lblACPLType)
        Me.PanelContentContainer.Controls.Add(Me.Label3)
        Me.PanelContentContainer.Controls.Add(Me.Label2)
        Me.PanelContentContainer.Controls.Add(Me.lblObjectType)
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lblObjectType, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label3, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lblACPLType, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label4, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtValue, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label5, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label6, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtIdentifier, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtName, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbType, 0)
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
        '
        'PanelContent
        '
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'lblObjectType
        '
        resources.ApplyResources(Me.lblObjectType, "lblObjectType")
        Me.lblObjectType.BackColor = System.Drawing.Color.Transparent
        Me.lblObjectType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblObjectType.Name = "lblObjectType"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'lblACPLType
        '
        resources.ApplyResources(Me.lblACPLType, "lblACPLType")
        Me.lblACPLType.BackColor = System.Drawing.Color.Transparent
        Me.lblACPLType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblACPLType.Name = "lblACPLType"
        '
        'txtValue
        '
        resources.ApplyResources(Me.txtValue, "txtValue")
        Me.txtValue.Name = "txtValue"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'txtIdentifier
        '
        resources.ApplyResources(Me.txtIdentifier, "txtIdentifier")
        Me.txtIdentifier.Name = "txtIdentifier"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'txtName
        '
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        '
        'cmbType
        '
        resources.ApplyResources(Me.cmbType, "cmbType")
        Me.cmbType.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbType.Name = "cmbType"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'WinAddObject
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "WinAddObject"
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
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblObjectType As System.Windows.Forms.Label
    Friend WithEvents txtValue As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblACPLType As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtIdentifier As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbType As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
