Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Header
    Inherits System.Windows.Forms.UserControl

    'UserControl-Ersatz überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Header))
        Dim Bar_Group_0 As Janus.Windows.ButtonBar.ButtonBarGroup = New Janus.Windows.ButtonBar.ButtonBarGroup()
        Me.Bar = New Janus.Windows.ButtonBar.ButtonBar()
        CType(Me.Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Bar
        '
        resources.ApplyResources(Me.Bar, "Bar")
        Bar_Group_0.Key = "Group1"
        Bar_Group_0.StateStyles.FormatStyle.FontBold = Janus.Windows.ButtonBar.TriState.[True]
        resources.ApplyResources(Bar_Group_0, "Bar_Group_0")
        Me.Bar.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {Bar_Group_0})
        Me.Bar.Name = "Bar"
        Me.Bar.ShadowOnHover = True
        Me.Bar.UseCompatibleTextRendering = False
        Me.Bar.VisualStyle = Janus.Windows.ButtonBar.VisualStyle.Office2000
        '
        'Header
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Bar)
        Me.Name = "Header"
        CType(Me.Bar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Bar As Janus.Windows.ButtonBar.ButtonBar

End Class
End Namespace
