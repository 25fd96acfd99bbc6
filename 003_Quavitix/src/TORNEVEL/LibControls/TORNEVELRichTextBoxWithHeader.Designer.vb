Namespace TORNEVEL.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TORNEVELRichTextBoxWithHeader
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TORNEVELRichTextBoxWithHeader))
        Me.HeaderContainer = New Quavitix.TORNEVEL.LibControls.TORNEVELContainerWithGrid()
        Me.rtfTextbox = New Quavitix.TORNEVEL.LibControls.TORNEVELRichText()
        Me.lblHeader = New Quavitix.TORNEVEL.LibControls.TORNEVELLabelGradient()
        Me.HeaderContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderContainer
        '
        Me.HeaderContainer.Controls.Add(Me.rtfTextbox)
        Me.HeaderContainer.Controls.Add(Me.lblHeader)
        resources.ApplyResources(Me.HeaderContainer, "HeaderContainer")
        Me.HeaderContainer.Name = "HeaderContainer"
        Me.HeaderContainer.VisualStyle = CType(4, Janus.Windows.GridEX.VisualStyle)
        '
        'rtfTextbox
        '
        resources.ApplyResources(Me.rtfTextbox, "rtfTextbox")
        Me.rtfTextbox.InnerBorderCustomColor = System.Drawing.SystemColors.Control
        Me.rtfTextbox.innerBorderOfficeColor = True
        Me.rtfTextbox.InnerBorderWidth = 1
        Me.rtfTextbox.InnerPadding = New System.Windows.Forms.Padding(1)
        Me.rtfTextbox.Name = "rtfTextbox"
        Me.rtfTextbox.OfficeColorScheme = Nothing
        Me.rtfTextbox.OfficeCustomColor = Nothing
        Me.rtfTextbox.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\deflang1031{\fonttbl{\f0\fnil\fcharset0 Arial;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\viewkind4\uc1\pard\fs" & _
            "20\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rtfTextbox.ShowBorder = False
        Me.rtfTextbox.ToolBarVisible = False
        '
        'lblHeader
        '
        resources.ApplyResources(Me.lblHeader, "lblHeader")
        Me.lblHeader.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.lblHeader.GradientColorTwo = System.Drawing.Color.CornflowerBlue
        Me.lblHeader.HasImage = False
        Me.lblHeader.HasMarker = False
        Me.lblHeader.MarkerColor = System.Drawing.SystemColors.Control
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Style = Quavitix.TORNEVEL.LibControls.TORNEVELLabelGradient.Styles.Custom
        '
        'TORNEVELRichTextBoxWithHeader
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.HeaderContainer)
        Me.Name = "TORNEVELRichTextBoxWithHeader"
        Me.HeaderContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtfTextbox As TORNEVELRichText
    Friend WithEvents lblHeader As TORNEVELLabelGradient
    Friend WithEvents HeaderContainer As TORNEVELContainerWithGrid

End Class
End Namespace
