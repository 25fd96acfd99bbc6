<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileStorageFileTreeView
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileStorageFileTreeView))
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridFiles = New Quavitix.CERP.LibControls.CERPGridEX()
        CType(Me.gridFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridFiles
        '
        Me.gridFiles.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridFiles.BuiltInTextsData = resources.GetString("gridFiles.BuiltInTextsData")
        Me.gridFiles.CanPrint = False
        Me.gridFiles.CellToolTip = Janus.Windows.GridEX.CellToolTip.Default
        Me.gridFiles.ColumnAutoResize = True
        Me.gridFiles.ColumnLockIndicator = ""
        Me.gridFiles.ColumnLockState = ""
        Me.gridFiles.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridFiles.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.Default
        GridEXLayout4.LayoutString = resources.GetString("gridFiles_DesignTimeLayout.LayoutString")
        Me.gridFiles.DesignTimeLayout = GridEXLayout4
        Me.gridFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridFiles.FilterEnterSelectsResult = True
        Me.gridFiles.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridFiles.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridFiles.FirstCursorAsFilter = False
        Me.gridFiles.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseSelectedFormatStyle
        Me.gridFiles.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridFiles.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.gridFiles.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridFiles.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridFiles.GroupByBoxVisible = False
        Me.gridFiles.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridFiles.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridFiles.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridFiles.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Office2007
        Me.gridFiles.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridFiles.IndexColumnKey = "id"
        Me.gridFiles.Location = New System.Drawing.Point(0, 0)
        Me.gridFiles.Name = "gridFiles"
        Me.gridFiles.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Standard
        Me.gridFiles.RaiseRowDoubleClickOnEnter = True
        Me.gridFiles.RaiseRowEnterPressed = True
        Me.gridFiles.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
        Me.gridFiles.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridFiles.RowFormatStyle.FontName = "Tahoma"
        Me.gridFiles.RowFormatStyle.FontSize = 8.0!
        Me.gridFiles.SaveColumnSettings = True
        Me.gridFiles.ScrollBars = Janus.Windows.GridEX.ScrollBars.Auto
        Me.gridFiles.SelectedFormatStyle.Alpha = 200
        Me.gridFiles.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Gradient
        Me.gridFiles.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridFiles.SelectPreviousEnabled = False
        Me.gridFiles.Size = New System.Drawing.Size(933, 649)
        Me.gridFiles.SuppressCellChangeEvents = False
        Me.gridFiles.TabIndex = 1
        Me.gridFiles.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'FileStorageFileTreeView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gridFiles)
        Me.Name = "FileStorageFileTreeView"
        Me.Size = New System.Drawing.Size(933, 649)
        CType(Me.gridFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gridFiles As LibControls.CERPGridEX
End Class
