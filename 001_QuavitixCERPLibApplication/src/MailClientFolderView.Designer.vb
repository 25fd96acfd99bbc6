<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MailClientFolderView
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MailClientFolderView))
        Dim gridFolderView_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.gridFolderView = New Quavitix.CERP.LibControls.CERPGridEX
        CType(Me.gridFolderView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridFolderView
        '
        Me.gridFolderView.AllowDrop = True
        Me.gridFolderView.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridFolderView.BuiltInTextsData = resources.GetString("gridFolderView.BuiltInTextsData")
        Me.gridFolderView.CanPrint = False
        Me.gridFolderView.CellToolTip = Janus.Windows.GridEX.CellToolTip.RowHeaderPosition
        Me.gridFolderView.ColumnAutoResize = True
        Me.gridFolderView.ColumnLockIndicator = ""
        Me.gridFolderView.ColumnLockState = ""
        Me.gridFolderView.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridFolderView.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.Default
        gridFolderView_DesignTimeLayout.LayoutString = resources.GetString("gridFolderView_DesignTimeLayout.LayoutString")
        Me.gridFolderView.DesignTimeLayout = gridFolderView_DesignTimeLayout
        Me.gridFolderView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridFolderView.FilterEnterSelectsResult = True
        Me.gridFolderView.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridFolderView.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenTextChanges
        Me.gridFolderView.FirstCursorAsFilter = False
        Me.gridFolderView.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Select
        Me.gridFolderView.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridFolderView.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.gridFolderView.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridFolderView.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridFolderView.GroupByBoxVisible = False
        Me.gridFolderView.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridFolderView.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridFolderView.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridFolderView.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseFormatStyle
        Me.gridFolderView.HideSelection = Janus.Windows.GridEX.HideSelection.InactiveWithoutFocus
        Me.gridFolderView.IndexColumnKey = "id"
        Me.gridFolderView.Location = New System.Drawing.Point(0, 0)
        Me.gridFolderView.Name = "gridFolderView"
        Me.gridFolderView.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Flat
        Me.gridFolderView.RaiseRowEnterPressed = True
        Me.gridFolderView.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Cover
        Me.gridFolderView.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridFolderView.RowFormatStyle.FontName = "Tahoma"
        Me.gridFolderView.RowFormatStyle.FontSize = 8.0!
        Me.gridFolderView.SaveColumnSettings = True
        Me.gridFolderView.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridFolderView.SelectedFormatStyle.Alpha = 200
        Me.gridFolderView.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Background
        Me.gridFolderView.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridFolderView.SelectPreviousEnabled = False
        Me.gridFolderView.Size = New System.Drawing.Size(305, 416)
        Me.gridFolderView.SuppressCellChangeEvents = False
        Me.gridFolderView.TabIndex = 1
        Me.gridFolderView.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridFolderView.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'MailIMAPClientFolderView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gridFolderView)
        Me.Name = "MailIMAPClientFolderView"
        Me.Size = New System.Drawing.Size(305, 416)
        CType(Me.gridFolderView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridFolderView As Quavitix.CERP.LibControls.CERPGridEX

End Class
