Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPBrowserEx
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPBrowserEx))
        Me.Browser = New System.Windows.Forms.WebBrowser()
        Me.txtUrl = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.picBack = New System.Windows.Forms.PictureBox()
        Me.picForward = New System.Windows.Forms.PictureBox()
        Me.picReload = New System.Windows.Forms.PictureBox()
        Me.picHome = New System.Windows.Forms.PictureBox()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picForward, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Browser
        '
        resources.ApplyResources(Me.Browser, "Browser")
        Me.Browser.Name = "Browser"
        Me.Browser.ScriptErrorsSuppressed = True
        '
        'txtUrl
        '
        resources.ApplyResources(Me.txtUrl, "txtUrl")
        Me.txtUrl.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtUrl.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtUrl.Name = "txtUrl"
        '
        'picBack
        '
        Me.picBack.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picBack, "picBack")
        Me.picBack.Name = "picBack"
        Me.picBack.TabStop = False
        '
        'picForward
        '
        Me.picForward.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picForward, "picForward")
        Me.picForward.Name = "picForward"
        Me.picForward.TabStop = False
        '
        'picReload
        '
        Me.picReload.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picReload, "picReload")
        Me.picReload.Name = "picReload"
        Me.picReload.TabStop = False
        '
        'picHome
        '
        Me.picHome.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picHome, "picHome")
        Me.picHome.Name = "picHome"
        Me.picHome.TabStop = False
        '
        'CerpLine3D1
        '
        resources.ApplyResources(Me.CerpLine3D1, "CerpLine3D1")
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Name = "CerpLine3D1"
        '
        'CERPBrowserEx
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.picHome)
        Me.Controls.Add(Me.picReload)
        Me.Controls.Add(Me.picForward)
        Me.Controls.Add(Me.picBack)
        Me.Controls.Add(Me.txtUrl)
        Me.Controls.Add(Me.Browser)
        Me.Controls.Add(Me.CerpLine3D1)
        Me.Name = "CERPBrowserEx"
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picForward, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Browser As System.Windows.Forms.WebBrowser
    Friend WithEvents picBack As System.Windows.Forms.PictureBox
    Friend WithEvents picForward As System.Windows.Forms.PictureBox
    Friend WithEvents picReload As System.Windows.Forms.PictureBox
    Friend WithEvents CerpLine3D1 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents picHome As System.Windows.Forms.PictureBox
    Public WithEvents txtUrl As Janus.Windows.GridEX.EditControls.EditBox

End Class
End Namespace
