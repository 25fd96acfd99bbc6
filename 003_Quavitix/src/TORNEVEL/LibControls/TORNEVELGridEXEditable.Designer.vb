Namespace TORNEVEL.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TORNEVELGridEXEditable
    Inherits Quavitix.TORNEVEL.LibControls.TORNEVELGridEX

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TORNEVELGridEXEditable_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TORNEVELGridEXEditable))
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TORNEVELGridEXEditable
        '
        Me.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        resources.ApplyResources(TORNEVELGridEXEditable_DesignTimeLayout, "TORNEVELGridEXEditable_DesignTimeLayout")
        Me.DesignTimeLayout = TORNEVELGridEXEditable_DesignTimeLayout
        Me.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.GroupRowFormatStyle.FontName = "Tahoma"
        Me.GroupRowFormatStyle.FontSize = 8.0!
        Me.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
        Me.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
        Me.RowFormatStyle.FontName = "Tahoma"
        Me.RowFormatStyle.FontSize = 8.0!
        Me.SelectedFormatStyle.Alpha = 200
        Me.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Alpha
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
