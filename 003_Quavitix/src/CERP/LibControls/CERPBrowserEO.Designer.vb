Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPBrowserEO
#Region "Windows Form Designer generated code"
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    private sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPBrowserEO))
        Me.txtUrl = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.picBack = New System.Windows.Forms.PictureBox()
        Me.picForward = New System.Windows.Forms.PictureBox()
        Me.picReload = New System.Windows.Forms.PictureBox()
        Me.picHome = New System.Windows.Forms.PictureBox()
        Me.WebControl = New EO.WinForm.WebControl()
        Me.WebView1 = New EO.WebBrowser.WebView()
        Me.PanelCover = New System.Windows.Forms.Panel()
        Me.PanelNavBar = New System.Windows.Forms.Panel()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        CType(Me.picBack,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picForward,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picReload,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picHome,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelNavBar.SuspendLayout
        Me.SuspendLayout
        '
        'txtUrl
        '
        resources.ApplyResources(Me.txtUrl, "txtUrl")
        Me.txtUrl.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtUrl.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtUrl.ButtonFont = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtUrl.Name = "txtUrl"
        '
        'picBack
        '
        Me.picBack.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picBack, "picBack")
        Me.picBack.Name = "picBack"
        Me.picBack.TabStop = false
        '
        'picForward
        '
        Me.picForward.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picForward, "picForward")
        Me.picForward.Name = "picForward"
        Me.picForward.TabStop = false
        '
        'picReload
        '
        Me.picReload.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picReload, "picReload")
        Me.picReload.Name = "picReload"
        Me.picReload.TabStop = false
        '
        'picHome
        '
        Me.picHome.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picHome, "picHome")
        Me.picHome.Name = "picHome"
        Me.picHome.TabStop = false
        '
        'WebControl
        '
        Me.WebControl.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.WebControl, "WebControl")
        Me.WebControl.Name = "WebControl"
        Me.WebControl.WebView = Me.WebView1
        '
        'WebView1
        '
        Me.WebView1.InputMsgFilter = Nothing
        Me.WebView1.ObjectForScripting = Nothing
        Me.WebView1.Title = Nothing
        '
        'PanelCover
        '
        Me.PanelCover.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.PanelCover, "PanelCover")
        Me.PanelCover.Name = "PanelCover"
        '
        'PanelNavBar
        '
        Me.PanelNavBar.Controls.Add(Me.PanelCover)
        Me.PanelNavBar.Controls.Add(Me.picHome)
        Me.PanelNavBar.Controls.Add(Me.picReload)
        Me.PanelNavBar.Controls.Add(Me.picForward)
        Me.PanelNavBar.Controls.Add(Me.CerpLine3D1)
        Me.PanelNavBar.Controls.Add(Me.picBack)
        Me.PanelNavBar.Controls.Add(Me.txtUrl)
        resources.ApplyResources(Me.PanelNavBar, "PanelNavBar")
        Me.PanelNavBar.Name = "PanelNavBar"
        '
        'CerpLine3D1
        '
        resources.ApplyResources(Me.CerpLine3D1, "CerpLine3D1")
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Name = "CerpLine3D1"
        '
        'CERPBrowserEO
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.WebControl)
        Me.Controls.Add(Me.PanelNavBar)
        Me.Name = "CERPBrowserEO"
        CType(Me.picBack,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picForward,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picReload,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picHome,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelNavBar.ResumeLayout(false)
        Me.PanelNavBar.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents picBack As System.Windows.Forms.PictureBox
    Friend WithEvents picForward As System.Windows.Forms.PictureBox
    Friend WithEvents picReload As System.Windows.Forms.PictureBox
    Friend WithEvents CerpLine3D1 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents picHome As System.Windows.Forms.PictureBox
    Public WithEvents txtUrl As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents WebControl As EO.WinForm.WebControl
    Friend WithEvents WebView1 As EO.WebBrowser.WebView
    Friend WithEvents PanelCover As System.Windows.Forms.Panel
    Friend WithEvents PanelNavBar As System.Windows.Forms.Panel

#End Region
End Class
End Namespace
