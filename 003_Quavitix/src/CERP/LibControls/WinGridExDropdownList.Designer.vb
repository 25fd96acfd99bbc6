Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql

Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinGridExDropdownList
    Inherits WinGridEXDropdown

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinGridExDropdownList))
        Dim gridValue_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridValue = New Quavitix.CERP.LibControls.CERPGridEX()
        CType(Me.gridValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridValue
        '
        Me.gridValue.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridValue.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        resources.ApplyResources(Me.gridValue, "gridValue")
        Me.gridValue.CanPrint = False
        Me.gridValue.CellToolTip = Janus.Windows.GridEX.CellToolTip.ShowAlways
        Me.gridValue.ColumnAutoResize = True
        Me.gridValue.ColumnLockIndicator = ""
        Me.gridValue.ColumnLockState = ""
        Me.gridValue.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridValue.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.CanDeleteCurrentRow
        resources.ApplyResources(gridValue_DesignTimeLayout, "gridValue_DesignTimeLayout")
        Me.gridValue.DesignTimeLayout = gridValue_DesignTimeLayout
        Me.gridValue.FilterEnterSelectsResult = True
        Me.gridValue.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridValue.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridValue.FirstCursorAsFilter = False
        Me.gridValue.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseSelectedFormatStyle
        Me.gridValue.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridValue.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridValue.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridValue.GroupByBoxVisible = False
        Me.gridValue.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridValue.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridValue.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridValue.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseFormatStyle
        Me.gridValue.HideSelection = Janus.Windows.GridEX.HideSelection.HideUnfocused
        Me.gridValue.IndexColumnKey = "id"
        Me.gridValue.Name = "gridValue"
        Me.gridValue.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Office2003
        Me.gridValue.RaiseRowEnterPressed = True
        Me.gridValue.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Tile
        Me.gridValue.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridValue.RowFormatStyle.FontName = "Tahoma"
        Me.gridValue.RowFormatStyle.FontSize = 8.0!
        Me.gridValue.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridValue.SelectedFormatStyle.Alpha = 200
        Me.gridValue.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Global
        Me.gridValue.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridValue.SelectPreviousEnabled = False
        Me.gridValue.SuppressCellChangeEvents = False
        Me.gridValue.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridValue.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'WinGridExDropdownList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gridValue)
        Me.Name = "WinGridExDropdownList"
        CType(Me.gridValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridValue As Quavitix.CERP.LibControls.CERPGridEX
End Class
End Namespace
