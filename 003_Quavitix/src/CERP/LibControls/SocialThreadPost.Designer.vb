Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SocialThreadPost
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
                txtMessageText.Dispose()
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SocialThreadPost))
        Me.picUser = New System.Windows.Forms.PictureBox
        Me.lblUser = New System.Windows.Forms.Label
        Me.PanelControl = New System.Windows.Forms.Panel
        Me.picAnswer = New System.Windows.Forms.PictureBox
        Me.picLike = New System.Windows.Forms.PictureBox
        Me.lblMessageTime = New System.Windows.Forms.Label
        Me.txtMessageText = New System.Windows.Forms.RichTextBox
        Me.PanelLikes = New System.Windows.Forms.Panel
        Me.lblLikes = New System.Windows.Forms.Label
        Me.lblObjectType = New System.Windows.Forms.Label
        Me.linkObjectName = New System.Windows.Forms.LinkLabel
        Me.picOpenMenu = New System.Windows.Forms.PictureBox
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.ctxEditPost = New Janus.Windows.UI.CommandBars.UIContextMenu
        Me.editpost1 = New Janus.Windows.UI.CommandBars.UICommand("editpost")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.deletepost1 = New Janus.Windows.UI.CommandBars.UICommand("deletepost")
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.editpost2 = New Janus.Windows.UI.CommandBars.UICommand("editpost")
        Me.deletepost = New Janus.Windows.UI.CommandBars.UICommand("deletepost")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        CType(Me.picUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl.SuspendLayout()
        CType(Me.picAnswer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLike, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLikes.SuspendLayout()
        CType(Me.picOpenMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxEditPost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picUser
        '
        Me.picUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.picUser, "picUser")
        Me.picUser.Name = "picUser"
        Me.picUser.TabStop = False
        '
        'lblUser
        '
        resources.ApplyResources(Me.lblUser, "lblUser")
        Me.lblUser.Name = "lblUser"
        '
        'PanelControl
        '
        resources.ApplyResources(Me.PanelControl, "PanelControl")
        Me.PanelControl.Controls.Add(Me.picAnswer)
        Me.PanelControl.Controls.Add(Me.picLike)
        Me.PanelControl.Controls.Add(Me.lblMessageTime)
        Me.PanelControl.Name = "PanelControl"
        '
        'picAnswer
        '
        Me.picAnswer.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picAnswer, "picAnswer")
        Me.picAnswer.Name = "picAnswer"
        Me.picAnswer.TabStop = False
        '
        'picLike
        '
        Me.picLike.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.picLike, "picLike")
        Me.picLike.Name = "picLike"
        Me.picLike.TabStop = False
        '
        'lblMessageTime
        '
        resources.ApplyResources(Me.lblMessageTime, "lblMessageTime")
        Me.lblMessageTime.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblMessageTime.Name = "lblMessageTime"
        '
        'txtMessageText
        '
        resources.ApplyResources(Me.txtMessageText, "txtMessageText")
        Me.txtMessageText.Name = "txtMessageText"
        Me.txtMessageText.ReadOnly = True
        '
        'PanelLikes
        '
        resources.ApplyResources(Me.PanelLikes, "PanelLikes")
        Me.PanelLikes.Controls.Add(Me.lblLikes)
        Me.PanelLikes.Name = "PanelLikes"
        '
        'lblLikes
        '
        resources.ApplyResources(Me.lblLikes, "lblLikes")
        Me.lblLikes.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblLikes.Name = "lblLikes"
        '
        'lblObjectType
        '
        resources.ApplyResources(Me.lblObjectType, "lblObjectType")
        Me.lblObjectType.Name = "lblObjectType"
        '
        'linkObjectName
        '
        resources.ApplyResources(Me.linkObjectName, "linkObjectName")
        Me.linkObjectName.AutoEllipsis = True
        Me.linkObjectName.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.linkObjectName.Name = "linkObjectName"
        Me.linkObjectName.TabStop = True
        '
        'picOpenMenu
        '
        resources.ApplyResources(Me.picOpenMenu, "picOpenMenu")
        Me.CommandManager.SetContextMenu(Me.picOpenMenu, Me.ctxEditPost)
        Me.picOpenMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picOpenMenu.Image = My.Resources.Resources.png_16_arrowblack_down
        Me.picOpenMenu.Name = "picOpenMenu"
        Me.picOpenMenu.TabStop = False
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.editpost2, Me.deletepost})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxEditPost})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("561a0c7d-a407-4498-b9d7-d36bdbf760a8")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        '
        'ctxEditPost
        '
        Me.ctxEditPost.CommandManager = Me.CommandManager
        Me.ctxEditPost.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.editpost1, Me.Separator1, Me.deletepost1})
        resources.ApplyResources(Me.ctxEditPost, "ctxEditPost")
        '
        'editpost1
        '
        resources.ApplyResources(Me.editpost1, "editpost1")
        Me.editpost1.Name = "editpost1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator1, "Separator1")
        Me.Separator1.Name = "Separator1"
        '
        'deletepost1
        '
        resources.ApplyResources(Me.deletepost1, "deletepost1")
        Me.deletepost1.Name = "deletepost1"
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
        Me.BottomRebar1.Name = "BottomRebar1"
        '
        'editpost2
        '
        resources.ApplyResources(Me.editpost2, "editpost2")
        Me.editpost2.Name = "editpost2"
        '
        'deletepost
        '
        resources.ApplyResources(Me.deletepost, "deletepost")
        Me.deletepost.Name = "deletepost"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.LeftRebar1, "LeftRebar1")
        Me.LeftRebar1.Name = "LeftRebar1"
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.RightRebar1, "RightRebar1")
        Me.RightRebar1.Name = "RightRebar1"
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.TopRebar1, "TopRebar1")
        Me.TopRebar1.Name = "TopRebar1"
        '
        'SocialThreadPost
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.picOpenMenu)
        Me.Controls.Add(Me.linkObjectName)
        Me.Controls.Add(Me.lblObjectType)
        Me.Controls.Add(Me.txtMessageText)
        Me.Controls.Add(Me.PanelLikes)
        Me.Controls.Add(Me.PanelControl)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.picUser)
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.Name = "SocialThreadPost"
        CType(Me.picUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl.ResumeLayout(False)
        Me.PanelControl.PerformLayout()
        CType(Me.picAnswer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLike, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLikes.ResumeLayout(False)
        Me.PanelLikes.PerformLayout()
        CType(Me.picOpenMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxEditPost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents picUser As System.Windows.Forms.PictureBox
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents PanelControl As System.Windows.Forms.Panel
    Friend WithEvents lblMessageTime As System.Windows.Forms.Label
    Public WithEvents txtMessageText As System.Windows.Forms.RichTextBox
    Friend WithEvents PanelLikes As System.Windows.Forms.Panel
    Friend WithEvents lblLikes As System.Windows.Forms.Label
    Friend WithEvents picLike As System.Windows.Forms.PictureBox
    Friend WithEvents picAnswer As System.Windows.Forms.PictureBox
    Friend WithEvents lblObjectType As System.Windows.Forms.Label
    Friend WithEvents linkObjectName As System.Windows.Forms.LinkLabel
    Friend WithEvents picOpenMenu As System.Windows.Forms.PictureBox
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents editpost2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents deletepost As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents ctxEditPost As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents editpost1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents deletepost1 As Janus.Windows.UI.CommandBars.UICommand

End Class
End Namespace
