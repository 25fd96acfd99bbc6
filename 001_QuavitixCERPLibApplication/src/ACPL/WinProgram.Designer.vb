Namespace ACPL
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinProgram
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim Config1 As Syncfusion.Windows.Forms.Edit.Implementation.Config.Config = New Syncfusion.Windows.Forms.Edit.Implementation.Config.Config()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinProgram))
        Me.EditControl1 = New Syncfusion.Windows.Forms.Edit.EditControl()
        CType(Me.EditControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EditControl1
        '
        Me.EditControl1.AllowZoom = True
        Me.EditControl1.AutoIndentMode = Syncfusion.Windows.Forms.Edit.Enums.AutoIndentMode.AutoIndentSmart
        Me.EditControl1.ChangedLinesMarkingLineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.EditControl1.CodeSnipptSize = New System.Drawing.Size(100, 100)
        Me.EditControl1.Configurator = Config1
        Me.EditControl1.ContextChoiceBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.EditControl1.ContextChoiceBorderColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.EditControl1.ContextChoiceForeColor = System.Drawing.SystemColors.InfoText
        Me.EditControl1.ContextMenuEnabled = False
        Me.EditControl1.ContextPromptBackgroundBrush = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.EditControl1.ContextTooltipBackgroundBrush = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.EditControl1.CurrentLineHighlightColor = System.Drawing.Color.DarkKhaki
        resources.ApplyResources(Me.EditControl1, "EditControl1")
        Me.EditControl1.FileExtensions = New String() {".acpl"}
        Me.EditControl1.HighlightCurrentLine = True
        Me.EditControl1.IndicatorMarginBackColor = System.Drawing.Color.Empty
        Me.EditControl1.LikeVisualStudioSearch = True
        Me.EditControl1.LineNumbersColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.EditControl1.LineNumbersFont = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.EditControl1.Name = "EditControl1"
        Me.EditControl1.OnlyHighlightMatchingBraces = True
        Me.EditControl1.RenderRightToLeft = False
        Me.EditControl1.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.EditControl1.ScrollVisualStyle = Syncfusion.Windows.Forms.ScrollBarCustomDrawStyles.Office2016
        Me.EditControl1.SelectionTextColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.EditControl1.ShowVerticalSplitters = False
        Me.EditControl1.StatusBarSettings.CoordsPanel.Width = 150
        Me.EditControl1.StatusBarSettings.EncodingPanel.Width = 100
        Me.EditControl1.StatusBarSettings.FileNamePanel.Visible = False
        Me.EditControl1.StatusBarSettings.FileNamePanel.Width = 100
        Me.EditControl1.StatusBarSettings.GripVisibility = Syncfusion.Windows.Forms.Edit.Enums.SizingGripVisibility.Auto
        Me.EditControl1.StatusBarSettings.InsertPanel.Width = 33
        Me.EditControl1.StatusBarSettings.Offcie2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Blue
        Me.EditControl1.StatusBarSettings.Offcie2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.EditControl1.StatusBarSettings.StatusPanel.Width = 70
        Me.EditControl1.StatusBarSettings.TextPanel.Width = 614
        Me.EditControl1.StatusBarSettings.Visible = True
        Me.EditControl1.StatusBarSettings.VisualStyle = Syncfusion.Windows.Forms.Tools.Controls.StatusBar.VisualStyle.Office2016
        Me.EditControl1.Style = Syncfusion.Windows.Forms.Edit.EditControlStyle.Office2016
        Me.EditControl1.ThemeName = "Office2016White"
        Me.EditControl1.ThemeStyle.LineNumberFont = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditControl1.UseXPStyle = False
        Me.EditControl1.UseXPStyleBorder = True
        Me.EditControl1.VisualColumn = 1
        Me.EditControl1.VScrollMode = Syncfusion.Windows.Forms.Edit.ScrollMode.None
        Me.EditControl1.ZoomFactor = 1.0!
        '
        'WinProgram
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.EditControl1)
        Me.KeyPreview = True
        Me.Name = "WinProgram"
        CType(Me.EditControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EditControl1 As Syncfusion.Windows.Forms.Edit.EditControl
End Class
End Namespace
