Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SocialThread
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
	Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(SocialThread))
	Me.PanelContainer = New Quavitix.CERP.LibControls.CERPPanelEx()
	Me.PanelThread = New Quavitix.CERP.LibControls.CERPPanelEx()
	Me.SocialThreadLoading1 = New Quavitix.CERP.LibControls.SocialThreadLoading()
	Me.PanelContainer.SuspendLayout()
	Me.SuspendLayout()
	'
	'PanelContainer
	'
	Me.PanelContainer.BorderColor = System.Drawing.Color.Red
	Me.PanelContainer.Controls.Add(Me.PanelThread)
	Me.PanelContainer.Controls.Add(Me.SocialThreadLoading1)
	Me.PanelContainer.CustomScrollbar = False
	Me.PanelContainer.CustomScrollbarAutoHide = True
	resources.ApplyResources(Me.PanelContainer, "PanelContainer")
	Me.PanelContainer.Name = "PanelContainer"
	Me.PanelContainer.PanelColor = System.Drawing.Color.Empty
	Me.PanelContainer.SuppressFocusScroll = False
	'
	'PanelThread
	'
	resources.ApplyResources(Me.PanelThread, "PanelThread")
	Me.PanelThread.BorderColor = System.Drawing.Color.Empty
	Me.PanelThread.CustomScrollbar = False
	Me.PanelThread.CustomScrollbarAutoHide = True
	Me.PanelThread.Name = "PanelThread"
	Me.PanelThread.PanelColor = System.Drawing.Color.Empty
	Me.PanelThread.SuppressFocusScroll = False
	'
	'SocialThreadLoading1
	'
	resources.ApplyResources(Me.SocialThreadLoading1, "SocialThreadLoading1")
	Me.SocialThreadLoading1.Name = "SocialThreadLoading1"
	'
	'SocialThread
	'
	Me.BackColor = System.Drawing.Color.Transparent
	Me.Controls.Add(Me.PanelContainer)
	Me.Name = "SocialThread"
	resources.ApplyResources(Me, "$this")
	Me.PanelContainer.ResumeLayout(False)
	Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelContainer As Quavitix.CERP.LibControls.CERPPanelEx
    Friend WithEvents SocialThreadLoading1 As Quavitix.CERP.LibControls.SocialThreadLoading
    Public WithEvents PanelThread As Quavitix.CERP.LibControls.CERPPanelEx

End Class
End Namespace
