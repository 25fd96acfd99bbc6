<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MailClientMessagesPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If m_MailClient IsNot Nothing Then
                RemoveHandler m_MailClient.AccountFoldersSyncing, AddressOf m_MailClient_AccountFoldersSyncing
                RemoveHandler m_MailClient.AccountFoldersSynced, AddressOf m_MailClient_AccountFoldersSynced
                RemoveHandler m_MailClient.AccountAllMessagesSyncing, AddressOf m_MailClient_AccountAllMessagesSyncing
                RemoveHandler m_MailClient.AccountAllMessagesSynced, AddressOf m_MailClient_AccountAllMessagesSynced
                RemoveHandler m_MailClient.AccountFolderMessagesSyncing, AddressOf m_MailClient_AccountFolderMessagesSyncing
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
        Me.MessagesView = New Quavitix.CERP.LibApplication.MailClientMessagesView()
        Me.SuspendLayout()
        '
        'MessagesView
        '
        Me.MessagesView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessagesView.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessagesView.Location = New System.Drawing.Point(0, 0)
        Me.MessagesView.MailClient = Nothing
        Me.MessagesView.Name = "MessagesView"
        Me.MessagesView.ReadingPaneMode = Quavitix.CERP.LibApplication.MailClientMessagesView.ReadingPaneModes.None
        Me.MessagesView.Size = New System.Drawing.Size(658, 397)
        Me.MessagesView.TabIndex = 0
        Me.MessagesView.TokenForProcessedState = Nothing
        Me.MessagesView.View = Quavitix.CERP.LibApplication.MailClientMessagesView.Views.Compact
        '
        'MailClientMessagesPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MessagesView)
        Me.Name = "MailClientMessagesPanel"
        Me.Size = New System.Drawing.Size(658, 397)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents MessagesView As MailClientMessagesView
End Class
