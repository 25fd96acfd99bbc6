<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilestorageObjectContainer
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilestorageObjectContainer))
        Me.PanelNoAccess = New Quavitix.CERP.LibControls.CERPPanelEx()
        Me.cmdSave = New Janus.Windows.EditControls.UIButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FilestorageBreadcrumb = New Quavitix.CERP.LibFilestorage.FilestorageBreadcrumb()
        Me.FilestorageTreeview = New Quavitix.CERP.LibFilestorage.FilestorageTreeview()
        Me.FilestorageBrowser = New Quavitix.CERP.LibFilestorage.FilestorageBrowser()
        Me.PanelNoAccess.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelNoAccess
        '
        Me.PanelNoAccess.AllowDrop = True
        resources.ApplyResources(Me.PanelNoAccess, "PanelNoAccess")
        Me.PanelNoAccess.BackColor = System.Drawing.Color.Transparent
        Me.PanelNoAccess.BorderColor = System.Drawing.Color.Empty
        Me.PanelNoAccess.Controls.Add(Me.cmdSave)
        Me.PanelNoAccess.Controls.Add(Me.Label1)
        Me.PanelNoAccess.Controls.Add(Me.Label4)
        Me.PanelNoAccess.CustomScrollbar = False
        Me.PanelNoAccess.CustomScrollbarAutoHide = True
        Me.PanelNoAccess.Name = "PanelNoAccess"
        Me.PanelNoAccess.PanelColor = System.Drawing.Color.Empty
        Me.PanelNoAccess.SuppressFocusScroll = False
        '
        'cmdSave
        '
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'FilestorageBreadcrumb
        '
        resources.ApplyResources(Me.FilestorageBreadcrumb, "FilestorageBreadcrumb")
        Me.FilestorageBreadcrumb.CanSelectItem = True
        Me.FilestorageBreadcrumb.FilestorageDataProvider = Nothing
        Me.FilestorageBreadcrumb.Name = "FilestorageBreadcrumb"
        '
        'FilestorageTreeview
        '
        resources.ApplyResources(Me.FilestorageTreeview, "FilestorageTreeview")
        Me.FilestorageTreeview.FilestorageDataProvider = Nothing
        Me.FilestorageTreeview.Name = "FilestorageTreeview"
        '
        'FilestorageBrowser
        '
        Me.FilestorageBrowser.AllowInsertFolder = True
        resources.ApplyResources(Me.FilestorageBrowser, "FilestorageBrowser")
        Me.FilestorageBrowser.AssociatedFilestorageBreadcrumb = Nothing
        Me.FilestorageBrowser.AssociatedFilestorageTreeview = Nothing
        Me.FilestorageBrowser.FilestorageDataProvider = Nothing
        Me.FilestorageBrowser.HasCheckBox = False
        Me.FilestorageBrowser.HasContextMenu = True
        Me.FilestorageBrowser.Name = "FilestorageBrowser"
        Me.FilestorageBrowser.UseDocumentManagerToCreateFile = True
        '
        'FilestorageObjectContainer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelNoAccess)
        Me.Controls.Add(Me.FilestorageBreadcrumb)
        Me.Controls.Add(Me.FilestorageTreeview)
        Me.Controls.Add(Me.FilestorageBrowser)
        Me.Name = "FilestorageObjectContainer"
        Me.PanelNoAccess.ResumeLayout(False)
        Me.PanelNoAccess.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelNoAccess As Quavitix.CERP.LibControls.CERPPanelEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FilestorageBreadcrumb As FilestorageBreadcrumb
    Friend WithEvents FilestorageTreeview As FilestorageTreeview
    Friend WithEvents cmdSave As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Public WithEvents FilestorageBrowser As FilestorageBrowser

End Class
