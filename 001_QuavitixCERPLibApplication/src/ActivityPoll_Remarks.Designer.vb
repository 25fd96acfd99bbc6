<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivityPoll_Remarks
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
        Me.components = New System.ComponentModel.Container()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtText = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblNameToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(3, 4)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(311, 16)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "PollItemName"
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(320, 1)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(380, 20)
        Me.txtText.TabIndex = 1
        Me.txtText.VisualStyle = CType(6, Janus.Windows.GridEX.VisualStyle)
        '
        'ActivityPoll_Remarks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.lblName)
        Me.MaximumSize = New System.Drawing.Size(10000, 25)
        Me.MinimumSize = New System.Drawing.Size(10, 25)
        Me.Name = "ActivityPoll_Remarks"
        Me.Size = New System.Drawing.Size(703, 25)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtText As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblNameToolTip As System.Windows.Forms.ToolTip
End Class
