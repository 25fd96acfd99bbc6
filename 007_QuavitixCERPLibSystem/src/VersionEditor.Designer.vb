<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VersionEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl1 überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VersionEditor))
        Me.txtVersionRevision = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.txtVersionBuild = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtVersionMinor = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.txtVersionMajor = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtVersionRevision
        '
        Me.txtVersionRevision.FormatString = "n0"
        resources.ApplyResources(Me.txtVersionRevision, "txtVersionRevision")
        Me.txtVersionRevision.Name = "txtVersionRevision"
        Me.txtVersionRevision.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtVersionRevision.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtVersionRevision.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtVersionBuild
        '
        Me.txtVersionBuild.FormatString = "n0"
        resources.ApplyResources(Me.txtVersionBuild, "txtVersionBuild")
        Me.txtVersionBuild.Name = "txtVersionBuild"
        Me.txtVersionBuild.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtVersionBuild.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtVersionBuild.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'txtVersionMinor
        '
        Me.txtVersionMinor.FormatString = "n0"
        resources.ApplyResources(Me.txtVersionMinor, "txtVersionMinor")
        Me.txtVersionMinor.Name = "txtVersionMinor"
        Me.txtVersionMinor.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtVersionMinor.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtVersionMinor.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtVersionMajor
        '
        Me.txtVersionMajor.FormatString = "n0"
        resources.ApplyResources(Me.txtVersionMajor, "txtVersionMajor")
        Me.txtVersionMajor.Name = "txtVersionMajor"
        Me.txtVersionMajor.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.txtVersionMajor.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtVersionMajor.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'lblVersion
        '
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVersion.Name = "lblVersion"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'VersionEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtVersionRevision)
        Me.Controls.Add(Me.txtVersionBuild)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtVersionMinor)
        Me.Controls.Add(Me.txtVersionMajor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "VersionEditor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtVersionRevision As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents txtVersionBuild As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtVersionMinor As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents txtVersionMajor As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
