<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MailClientMessagesView
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If

            Timer.Stop()
            TimerSelectMail.Stop()

            If m_tempdirpreview.Length > 0 Then
                Quavitix.CERP.LibSystem.TempDirs.DeleteLocalTempDir(m_tempdirpreview)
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MailClientMessagesView))
        Dim GridEX_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridMessagesView = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.MailClientMessagePreview = New Quavitix.CERP.LibApplication.MailClientMessagePreview()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSelectMail = New System.Windows.Forms.Timer(Me.components)
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.startactionsmailpick = New Janus.Windows.UI.CommandBars.UICommand("startactionsmailpick")
        Me.mail_sync_currentfolder = New Janus.Windows.UI.CommandBars.UICommand("startaccountssync_folder")
        Me.startcategoriestoggleseen = New Janus.Windows.UI.CommandBars.UICommand("startcategoriestoggleseen")
        Me.ctxMessages = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.startcategoriestoggleseen1 = New Janus.Windows.UI.CommandBars.UICommand("startcategoriestoggleseen")
        Me.mail_pick1 = New Janus.Windows.UI.CommandBars.UICommand("startactionsmailpick")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.mail_sync_currentfolder1 = New Janus.Windows.UI.CommandBars.UICommand("startaccountssync_folder")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        CType(Me.gridMessagesView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxMessages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridMessagesView
        '
        Me.gridMessagesView.AllowDrop = True
        Me.gridMessagesView.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridMessagesView.BuiltInTextsData = resources.GetString("gridMessagesView.BuiltInTextsData")
        Me.gridMessagesView.CanPrint = False
        Me.gridMessagesView.CellToolTip = Janus.Windows.GridEX.CellToolTip.MouseOver
        Me.gridMessagesView.ColumnAutoResize = True
        Me.gridMessagesView.ColumnLockIndicator = ""
        Me.gridMessagesView.ColumnLockState = ""
        Me.gridMessagesView.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridMessagesView.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.DeleteByKeyStrokeOnly
        GridEX_DesignTimeLayout.LayoutString = resources.GetString("gridMessagesView_DesignTimeLayout.LayoutString")
        Me.gridMessagesView.DesignTimeLayout = GridEX_DesignTimeLayout
        Me.gridMessagesView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridMessagesView.EmptyGridInfoAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.gridMessagesView.FilterEnterSelectsResult = True
        Me.gridMessagesView.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridMessagesView.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridMessagesView.FirstCursorAsFilter = False
        Me.gridMessagesView.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseFormatStyle
        Me.gridMessagesView.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridMessagesView.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridMessagesView.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridMessagesView.GridLines = Janus.Windows.GridEX.GridLines.Default
        Me.gridMessagesView.GroupByBoxVisible = False
        Me.gridMessagesView.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridMessagesView.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridMessagesView.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridMessagesView.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseGroupRowFormatStyle
        Me.gridMessagesView.HideSelection = Janus.Windows.GridEX.HideSelection.ExceptFocus
        Me.gridMessagesView.IndexColumnKey = "id"
        Me.gridMessagesView.Location = New System.Drawing.Point(0, 0)
        Me.gridMessagesView.Name = "gridMessagesView"
        Me.gridMessagesView.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.VisualStudio2012
        Me.gridMessagesView.RaiseRowDoubleClickOnEnter = True
        Me.gridMessagesView.RaiseRowEnterPressed = True
        Me.gridMessagesView.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Center
        Me.gridMessagesView.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridMessagesView.RowFormatStyle.FontName = "Tahoma"
        Me.gridMessagesView.RowFormatStyle.FontSize = 8.0!
        Me.gridMessagesView.SaveColumnSettings = False
        Me.gridMessagesView.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridMessagesView.SelectedFormatStyle.Alpha = 200
        Me.gridMessagesView.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
        Me.gridMessagesView.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridMessagesView.SelectPreviousEnabled = False
        Me.gridMessagesView.Size = New System.Drawing.Size(394, 509)
        Me.gridMessagesView.SuppressCellChangeEvents = False
        Me.gridMessagesView.TabIndex = 2
        Me.gridMessagesView.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.gridMessagesView.UseCompatibleTextRendering = True
        Me.gridMessagesView.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'SplitContainer
        '
        Me.SplitContainer.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer.Name = "SplitContainer"
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.gridMessagesView)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.MailClientMessagePreview)
        Me.SplitContainer.Size = New System.Drawing.Size(792, 509)
        Me.SplitContainer.SplitterDistance = 394
        Me.SplitContainer.TabIndex = 3
        '
        'MailClientMessagePreview
        '
        Me.MailClientMessagePreview.BackColor = System.Drawing.SystemColors.Control
        Me.MailClientMessagePreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MailClientMessagePreview.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MailClientMessagePreview.Location = New System.Drawing.Point(0, 0)
        Me.MailClientMessagePreview.Mail = Nothing
        Me.MailClientMessagePreview.Name = "MailClientMessagePreview"
        Me.MailClientMessagePreview.Size = New System.Drawing.Size(394, 509)
        Me.MailClientMessagePreview.TabIndex = 0
        '
        'TimerSelectMail
        '
        Me.TimerSelectMail.Interval = 500
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.startactionsmailpick, Me.mail_sync_currentfolder, Me.startcategoriestoggleseen})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxMessages})
        Me.CommandManager.EditContextMenu.Key = ""
        Me.CommandManager.Id = New System.Guid("6ad4588c-3dc2-4e23-8484-222a3de9f71c")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 509)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(792, 0)
        '
        'startactionsmailpick
        '
        Me.startactionsmailpick.Key = "startactionsmailpick"
        Me.startactionsmailpick.Name = "startactionsmailpick"
        Me.startactionsmailpick.Text = "E-Mail als Aktivitätsmail übernehmen"
        '
        'mail_sync_currentfolder
        '
        Me.mail_sync_currentfolder.Key = "startaccountssync_folder"
        Me.mail_sync_currentfolder.Name = "mail_sync_currentfolder"
        Me.mail_sync_currentfolder.Text = "Diesen Ordner synchronisieren"
        '
        'startcategoriestoggleseen
        '
        Me.startcategoriestoggleseen.Key = "startcategoriestoggleseen"
        Me.startcategoriestoggleseen.Name = "startcategoriestoggleseen"
        Me.startcategoriestoggleseen.Text = "Ungelesen/Gelesen-Status wechseln"
        '
        'ctxMessages
        '
        Me.ctxMessages.CommandManager = Me.CommandManager
        Me.ctxMessages.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.startcategoriestoggleseen1, Me.mail_pick1, Me.Separator1, Me.mail_sync_currentfolder1, Me.Separator2})
        Me.ctxMessages.Key = "messages"
        '
        'startcategoriestoggleseen1
        '
        Me.startcategoriestoggleseen1.Key = "startcategoriestoggleseen"
        Me.startcategoriestoggleseen1.Name = "startcategoriestoggleseen1"
        '
        'mail_pick1
        '
        Me.mail_pick1.Key = "startactionsmailpick"
        Me.mail_pick1.Name = "mail_pick1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'mail_sync_currentfolder1
        '
        Me.mail_sync_currentfolder1.Key = "startaccountssync_folder"
        Me.mail_sync_currentfolder1.Name = "mail_sync_currentfolder1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 509)
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(792, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 509)
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.CommandManager
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(792, 0)
        '
        'MailClientMessagesView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.Name = "MailClientMessagesView"
        Me.Size = New System.Drawing.Size(792, 509)
        CType(Me.gridMessagesView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxMessages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents TimerSelectMail As System.Windows.Forms.Timer
    Friend WithEvents MailClientMessagePreview As Quavitix.CERP.LibApplication.MailClientMessagePreview
    Public WithEvents gridMessagesView As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents startactionsmailpick As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents mail_sync_currentfolder As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ctxMessages As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents mail_pick1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents mail_sync_currentfolder1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents startcategoriestoggleseen As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents startcategoriestoggleseen1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand

End Class
