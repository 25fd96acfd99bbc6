Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FolderGridEXEditable
    Inherits FolderGridEX

    ' Declare Required by Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FolderGridEXEditable))
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FolderGridEXEditable
        '
        Me.ControlStyle.ButtonAppearance = CType(3, Janus.Windows.GridEX.ButtonAppearance)
        resources.ApplyResources(GridEXLayout1, "FolderGridEXEditable_DesignTimeLayout")
        Me.DesignTimeLayout = GridEXLayout1
        Me.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.GroupRowFormatStyle.FontName = "Tahoma"
        Me.GroupRowFormatStyle.FontSize = 8.0!
        Me.RowFormatStyle.BackgroundImageDrawMode = CType(1, Janus.Windows.GridEX.BackgroundImageDrawMode)
        Me.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
        Me.RowFormatStyle.FontName = "Tahoma"
        Me.RowFormatStyle.FontSize = 8.0!
        Me.SelectedFormatStyle.Alpha = 200
        Me.SelectedFormatStyle.BackColorAlphaMode = CType(3, Janus.Windows.GridEX.AlphaMode)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
