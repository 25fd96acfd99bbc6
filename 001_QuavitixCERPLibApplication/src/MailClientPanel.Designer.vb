<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MailClientPanel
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
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.FolderView = New Quavitix.CERP.LibApplication.MailClientFolderView()
        Me.MessagesView = New Quavitix.CERP.LibApplication.MailClientMessagesView()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer
        '
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer.Name = "SplitContainer"
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.FolderView)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.MessagesView)
        Me.SplitContainer.Size = New System.Drawing.Size(1073, 534)
        Me.SplitContainer.SplitterDistance = 270
        Me.SplitContainer.TabIndex = 1
        '
        'FolderView
        '
        Me.FolderView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FolderView.Location = New System.Drawing.Point(0, 0)
        Me.FolderView.MailClient = Nothing
        Me.FolderView.Name = "FolderView"
        Me.FolderView.Size = New System.Drawing.Size(270, 534)
        Me.FolderView.TabIndex = 0
        '
        'MessagesView
        '
        Me.MessagesView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessagesView.Location = New System.Drawing.Point(0, 0)
        Me.MessagesView.MailClient = Nothing
        Me.MessagesView.Name = "MessagesView"
        Me.MessagesView.ReadingPaneMode = Quavitix.CERP.LibApplication.MailClientMessagesView.ReadingPaneModes.None
        Me.MessagesView.Size = New System.Drawing.Size(799, 534)
        Me.MessagesView.TabIndex = 0
        Me.MessagesView.TokenForProcessedState = Nothing
        Me.MessagesView.View = Quavitix.CERP.LibApplication.MailClientMessagesView.Views.Compact
        '
        'MailClientPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer)
        Me.Name = "MailClientPanel"
        Me.Size = New System.Drawing.Size(1073, 534)
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Public WithEvents FolderView As Quavitix.CERP.LibApplication.MailClientFolderView
    Public WithEvents MessagesView As Quavitix.CERP.LibApplication.MailClientMessagesView
End Class
