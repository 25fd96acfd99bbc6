Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPBrowserCef
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If disposing Then
                If (chromeBrowser?.DownloadHandler IsNot Nothing) Then
                    RemoveHandler CType(chromeBrowser.DownloadHandler, BrowserCefDownloadHandler_Temp).DownloadCompleted, AddressOf DownloadCompletedHandler
                End If
                If chromeBrowser IsNot Nothing Then
                    RemoveHandler chromeBrowser.AddressChanged, AddressOf AddressChangedHandler
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPBrowserCef))
        Me.PanelCover = New System.Windows.Forms.Panel()
        Me.PanelContainer = New Quavitix.CERP.LibControls.CERPPanel()
        Me.PanelBrowser = New System.Windows.Forms.Panel()
        Me.PanelNavBar = New System.Windows.Forms.Panel()
        Me.CerpPanel1 = New Quavitix.CERP.LibControls.CERPPanel()
        Me.txtUrl = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.picHome = New System.Windows.Forms.PictureBox()
        Me.picReload = New System.Windows.Forms.PictureBox()
        Me.picForward = New System.Windows.Forms.PictureBox()
        Me.picBack = New System.Windows.Forms.PictureBox()
        Me.CerpLine1 = New Quavitix.CERP.LibControls.CERPLine()
        Me.PanelContainer.Content.SuspendLayout()
        Me.PanelContainer.SuspendLayout()
        Me.PanelNavBar.SuspendLayout()
        Me.CerpPanel1.Content.SuspendLayout()
        Me.CerpPanel1.SuspendLayout()
        CType(Me.picHome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picForward, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelCover
        '
        Me.PanelCover.BackColor = System.Drawing.SystemColors.Window
        Me.PanelCover.Location = New System.Drawing.Point(0, 0)
        Me.PanelCover.Name = "PanelCover"
        Me.PanelCover.Size = New System.Drawing.Size(291, 100)
        Me.PanelCover.TabIndex = 10
        Me.PanelCover.Visible = False
        '
        'PanelContainer
        '
        Me.PanelContainer.Content.Controls.Add(Me.PanelBrowser)
        Me.PanelContainer.Content.Controls.Add(Me.PanelNavBar)
        Me.PanelContainer.Content.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContainer.Content.Location = New System.Drawing.Point(1, 1)
        Me.PanelContainer.Content.Name = "Content"
        Me.PanelContainer.Content.Size = New System.Drawing.Size(765, 419)
        Me.PanelContainer.Content.TabIndex = 0
        Me.PanelContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContainer.EnhancedBorderColor = System.Drawing.Color.Black
        Me.PanelContainer.EnhancedBorderStyle = Quavitix.CERP.LibControls.CERPPanel.EnhancedBorderStyles.Office
        Me.PanelContainer.EnhancedBorderWidth = 1
        Me.PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.PanelContainer.Name = "PanelContainer"
        Me.PanelContainer.Padding = New System.Windows.Forms.Padding(0)
        Me.PanelContainer.PanelButtonVisible = False
        Me.PanelContainer.PanelContent = Me.PanelContainer.Content
        Me.PanelContainer.Size = New System.Drawing.Size(767, 421)
        Me.PanelContainer.TabIndex = 9
        '
        'PanelBrowser
        '
        Me.PanelBrowser.BackColor = System.Drawing.SystemColors.Window
        Me.PanelBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBrowser.Location = New System.Drawing.Point(0, 32)
        Me.PanelBrowser.Name = "PanelBrowser"
        Me.PanelBrowser.Size = New System.Drawing.Size(765, 387)
        Me.PanelBrowser.TabIndex = 9
        '
        'PanelNavBar
        '
        Me.PanelNavBar.BackColor = System.Drawing.SystemColors.Control
        Me.PanelNavBar.Controls.Add(Me.CerpPanel1)
        Me.PanelNavBar.Controls.Add(Me.picHome)
        Me.PanelNavBar.Controls.Add(Me.picReload)
        Me.PanelNavBar.Controls.Add(Me.picForward)
        Me.PanelNavBar.Controls.Add(Me.picBack)
        Me.PanelNavBar.Controls.Add(Me.CerpLine1)
        Me.PanelNavBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelNavBar.Location = New System.Drawing.Point(0, 0)
        Me.PanelNavBar.MaximumSize = New System.Drawing.Size(30000, 32)
        Me.PanelNavBar.MinimumSize = New System.Drawing.Size(1, 32)
        Me.PanelNavBar.Name = "PanelNavBar"
        Me.PanelNavBar.Size = New System.Drawing.Size(765, 32)
        Me.PanelNavBar.TabIndex = 8
        '
        'CerpPanel1
        '
        Me.CerpPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpPanel1.Content.BackColor = System.Drawing.SystemColors.Window
        Me.CerpPanel1.Content.Controls.Add(Me.txtUrl)
        Me.CerpPanel1.Content.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CerpPanel1.Content.Location = New System.Drawing.Point(1, 1)
        Me.CerpPanel1.Content.Name = "Content"
        Me.CerpPanel1.Content.Padding = New System.Windows.Forms.Padding(2, 1, 2, 2)
        Me.CerpPanel1.Content.Size = New System.Drawing.Size(636, 23)
        Me.CerpPanel1.Content.TabIndex = 0
        Me.CerpPanel1.EnhancedBorderColor = System.Drawing.Color.Black
        Me.CerpPanel1.EnhancedBorderStyle = Quavitix.CERP.LibControls.CERPPanel.EnhancedBorderStyles.Office
        Me.CerpPanel1.EnhancedBorderWidth = 1
        Me.CerpPanel1.Location = New System.Drawing.Point(124, 3)
        Me.CerpPanel1.Name = "CerpPanel1"
        Me.CerpPanel1.Padding = New System.Windows.Forms.Padding(2, 1, 2, 2)
        Me.CerpPanel1.PanelButtonVisible = False
        Me.CerpPanel1.PanelContent = Me.CerpPanel1.Content
        Me.CerpPanel1.Size = New System.Drawing.Size(638, 25)
        Me.CerpPanel1.TabIndex = 4
        '
        'txtUrl
        '
        Me.txtUrl.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtUrl.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtUrl.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.txtUrl.ButtonFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUrl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUrl.Location = New System.Drawing.Point(2, 1)
        Me.txtUrl.MinimumSize = New System.Drawing.Size(1, 21)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(632, 23)
        Me.txtUrl.TabIndex = 2
        '
        'picHome
        '
        Me.picHome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHome.Image = CType(resources.GetObject("picHome.Image"), System.Drawing.Image)
        Me.picHome.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picHome.Location = New System.Drawing.Point(94, 4)
        Me.picHome.Name = "picHome"
        Me.picHome.Size = New System.Drawing.Size(24, 24)
        Me.picHome.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picHome.TabIndex = 3
        Me.picHome.TabStop = False
        '
        'picReload
        '
        Me.picReload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picReload.Image = CType(resources.GetObject("picReload.Image"), System.Drawing.Image)
        Me.picReload.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picReload.Location = New System.Drawing.Point(64, 4)
        Me.picReload.Name = "picReload"
        Me.picReload.Size = New System.Drawing.Size(24, 24)
        Me.picReload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picReload.TabIndex = 3
        Me.picReload.TabStop = False
        '
        'picForward
        '
        Me.picForward.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picForward.Image = CType(resources.GetObject("picForward.Image"), System.Drawing.Image)
        Me.picForward.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picForward.Location = New System.Drawing.Point(34, 4)
        Me.picForward.Name = "picForward"
        Me.picForward.Size = New System.Drawing.Size(24, 24)
        Me.picForward.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picForward.TabIndex = 3
        Me.picForward.TabStop = False
        '
        'picBack
        '
        Me.picBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBack.Image = CType(resources.GetObject("picBack.Image"), System.Drawing.Image)
        Me.picBack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picBack.Location = New System.Drawing.Point(4, 4)
        Me.picBack.Name = "picBack"
        Me.picBack.Size = New System.Drawing.Size(24, 24)
        Me.picBack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picBack.TabIndex = 3
        Me.picBack.TabStop = False
        '
        'CerpLine1
        '
        Me.CerpLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpLine1.LineColor = System.Drawing.Color.Empty
        Me.CerpLine1.LineOfficeColor = True
        Me.CerpLine1.LineWidth = 0
        Me.CerpLine1.Location = New System.Drawing.Point(-15, 26)
        Me.CerpLine1.Name = "CerpLine1"
        Me.CerpLine1.set3DStyle = False
        Me.CerpLine1.Size = New System.Drawing.Size(1000, 10)
        Me.CerpLine1.TabIndex = 9
        '
        'CERPBrowserCef
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.PanelCover)
        Me.Controls.Add(Me.PanelContainer)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CERPBrowserCef"
        Me.Size = New System.Drawing.Size(767, 421)
        Me.PanelContainer.Content.ResumeLayout(False)
        Me.PanelContainer.ResumeLayout(False)
        Me.PanelNavBar.ResumeLayout(False)
        Me.CerpPanel1.Content.ResumeLayout(False)
        Me.CerpPanel1.Content.PerformLayout()
        Me.CerpPanel1.ResumeLayout(False)
        CType(Me.picHome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picForward, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picHome As PictureBox
    Friend WithEvents picReload As PictureBox
    Friend WithEvents picForward As PictureBox
    Friend WithEvents picBack As PictureBox
    Public WithEvents txtUrl As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents PanelContainer As CERPPanel
    Friend WithEvents CerpLine1 As CERPLine
    Friend WithEvents PanelBrowser As Panel
    Friend WithEvents PanelCover As Panel
    Public WithEvents PanelNavBar As Panel
    Public WithEvents CerpPanel1 As CERPPanel
End Class
End Namespace
