Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPRichText
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Timer IsNot Nothing Then
            Timer.Dispose()
        End If
        SplitContainer.Panel2Collapsed = False
        SplitContainer.Panel1Collapsed = False
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        If TimerStyle IsNot Nothing Then
            TimerStyle.Stop()
        End If
        Memory.DisposeObject(TimerStyle)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPRichText))
        Dim gridFootNotes_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.CerpContainer = New Quavitix.CERP.LibControls.CERPContainer()
        Me.Textbox = New Quavitix.CERP.LibControls.RichText.RichTextBoxEx()
        Me.gridFootNotes = New Quavitix.CERP.LibControls.CERPGridEX()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.CerpContainer.SuspendLayout()
        CType(Me.gridFootNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer
        '
        Me.Timer.Enabled = True
        '
        'SplitContainer
        '
        resources.ApplyResources(Me.SplitContainer, "SplitContainer")
        Me.SplitContainer.Name = "SplitContainer"
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.CerpContainer)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.gridFootNotes)
        '
        'CerpContainer
        '
        Me.CerpContainer.BackColor = System.Drawing.SystemColors.Window
        Me.CerpContainer.Controls.Add(Me.Textbox)
        resources.ApplyResources(Me.CerpContainer, "CerpContainer")
        Me.CerpContainer.InnerBorderCustomColor = System.Drawing.SystemColors.Control
        Me.CerpContainer.InnerBorderOfficeColor = True
        Me.CerpContainer.InnerBorderWidth = 1
        Me.CerpContainer.Name = "CerpContainer"
        Me.CerpContainer.UseOwnPadding = True
        '
        'Textbox
        '
        Me.Textbox.AcceptsTab = True
        Me.Textbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Textbox.BulletStyle = Quavitix.CERP.LibControls.RichText.RichTextBoxExtended.AdvRichTextBulletStyle.Wingdings_Regular
        Me.Textbox.BulletType = Quavitix.CERP.LibControls.RichText.RichTextBoxExtended.AdvRichTextBulletType.Symbol
        resources.ApplyResources(Me.Textbox, "Textbox")
        Me.Textbox.Name = "Textbox"
        Me.Textbox.PrintDocument = Nothing
        '
        'gridFootNotes
        '
        Me.gridFootNotes.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridFootNotes.BorderStyle = Janus.Windows.GridEX.BorderStyle.Etched
        resources.ApplyResources(Me.gridFootNotes, "gridFootNotes")
        Me.gridFootNotes.CanPrint = False
        Me.gridFootNotes.CellToolTip = Janus.Windows.GridEX.CellToolTip.Enabled
        Me.gridFootNotes.ColumnAutoResize = True
        Me.gridFootNotes.ColumnLockIndicator = ""
        Me.gridFootNotes.ColumnLockState = ""
        Me.gridFootNotes.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridFootNotes.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.CanDeleteCurrentRow
        resources.ApplyResources(gridFootNotes_DesignTimeLayout, "gridFootNotes_DesignTimeLayout")
        Me.gridFootNotes.DesignTimeLayout = gridFootNotes_DesignTimeLayout
        Me.gridFootNotes.FilterEnterSelectsResult = True
        Me.gridFootNotes.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridFootNotes.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridFootNotes.FirstCursorAsFilter = False
        Me.gridFootNotes.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseFormatStyle
        Me.gridFootNotes.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridFootNotes.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridFootNotes.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridFootNotes.GroupByBoxVisible = False
        Me.gridFootNotes.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridFootNotes.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridFootNotes.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridFootNotes.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseGridColors
        Me.gridFootNotes.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridFootNotes.IndexColumnKey = "id"
        Me.gridFootNotes.Name = "gridFootNotes"
        Me.gridFootNotes.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Standard
        Me.gridFootNotes.RaiseRowDoubleClickOnEnter = True
        Me.gridFootNotes.RaiseRowEnterPressed = True
        Me.gridFootNotes.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.SizeToFit
        Me.gridFootNotes.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridFootNotes.RowFormatStyle.FontName = "Tahoma"
        Me.gridFootNotes.RowFormatStyle.FontSize = 8.0!
        Me.gridFootNotes.SaveColumnSettings = True
        Me.gridFootNotes.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridFootNotes.SelectedFormatStyle.Alpha = 200
        Me.gridFootNotes.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Background
        Me.gridFootNotes.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridFootNotes.SelectPreviousEnabled = False
        Me.gridFootNotes.SuppressCellChangeEvents = False
        Me.gridFootNotes.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'CERPRichText
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer)
        Me.Name = "CERPRichText"
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        Me.CerpContainer.ResumeLayout(False)
        CType(Me.gridFootNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Public WithEvents Textbox As RichText.RichTextBoxEx
    Public WithEvents CerpContainer As CERPContainer
    Public WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents gridFootNotes As CERPGridEX
End Class
End Namespace
