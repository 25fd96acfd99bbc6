<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilestorageBreadcrumb
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            For Each c As System.Windows.Forms.Control In Quavitix.CERP.LibSystem.Util.GetAllControls(Me)
                If TypeOf c Is System.Windows.Forms.Label Then
                    RemoveHandler c.MouseEnter, AddressOf BreadCrumbPart_MouseEnter
                    RemoveHandler c.MouseLeave, AddressOf BreadCrumbPart_MouseLeave
                    RemoveHandler c.Click, AddressOf BreadCrumbPart_Click
                End If
            Next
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilestorageBreadcrumb))
        Me.PanelContainer = New Quavitix.CERP.LibControls.CERPPanelEx
        Me.PanelBreadCrumbs = New Quavitix.CERP.LibControls.CERPPanelEx
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PanelContainer.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelContainer
        '
        Me.PanelContainer.BackColor = System.Drawing.SystemColors.Window
        Me.PanelContainer.BorderColor = System.Drawing.Color.Red
        Me.PanelContainer.Controls.Add(Me.PanelBreadCrumbs)
        Me.PanelContainer.Controls.Add(Me.PictureBox1)
        Me.PanelContainer.CustomScrollbar = False
        Me.PanelContainer.CustomScrollbarAutoHide = True
        resources.ApplyResources(Me.PanelContainer, "PanelContainer")
        Me.PanelContainer.Name = "PanelContainer"
        Me.PanelContainer.PanelColor = System.Drawing.Color.Empty
        Me.PanelContainer.SuppressFocusScroll = False
        '
        'PanelBreadCrumbs
        '
        resources.ApplyResources(Me.PanelBreadCrumbs, "PanelBreadCrumbs")
        Me.PanelBreadCrumbs.BorderColor = System.Drawing.Color.Empty
        Me.PanelBreadCrumbs.CustomScrollbar = False
        Me.PanelBreadCrumbs.CustomScrollbarAutoHide = True
        Me.PanelBreadCrumbs.Name = "PanelBreadCrumbs"
        Me.PanelBreadCrumbs.PanelColor = System.Drawing.Color.Empty
        Me.PanelBreadCrumbs.SuppressFocusScroll = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'FilestorageBreadcrumb
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelContainer)
        Me.Name = "FilestorageBreadcrumb"
        Me.PanelContainer.ResumeLayout(False)
        Me.PanelContainer.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelContainer As Quavitix.CERP.LibControls.CERPPanelEx
    Friend WithEvents PanelBreadCrumbs As Quavitix.CERP.LibControls.CERPPanelEx
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
