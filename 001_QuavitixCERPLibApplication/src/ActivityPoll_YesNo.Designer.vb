<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivityPoll_YesNo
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
        Me.chkunknown = New System.Windows.Forms.RadioButton()
        Me.chkno = New System.Windows.Forms.RadioButton()
        Me.chkyes = New System.Windows.Forms.RadioButton()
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
        'chkunknown
        '
        Me.chkunknown.AutoSize = True
        Me.chkunknown.Location = New System.Drawing.Point(420, 2)
        Me.chkunknown.Name = "chkunknown"
        Me.chkunknown.Size = New System.Drawing.Size(91, 17)
        Me.chkunknown.TabIndex = 6
        Me.chkunknown.Text = "keine Angabe"
        Me.chkunknown.UseVisualStyleBackColor = True
        '
        'chkno
        '
        Me.chkno.AutoSize = True
        Me.chkno.Location = New System.Drawing.Point(367, 2)
        Me.chkno.Name = "chkno"
        Me.chkno.Size = New System.Drawing.Size(47, 17)
        Me.chkno.TabIndex = 5
        Me.chkno.Text = "Nein"
        Me.chkno.UseVisualStyleBackColor = True
        '
        'chkyes
        '
        Me.chkyes.AutoSize = True
        Me.chkyes.Location = New System.Drawing.Point(325, 2)
        Me.chkyes.Name = "chkyes"
        Me.chkyes.Size = New System.Drawing.Size(36, 17)
        Me.chkyes.TabIndex = 4
        Me.chkyes.Text = "Ja"
        Me.chkyes.UseVisualStyleBackColor = True
        '
        'ActivityPoll_YesNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkunknown)
        Me.Controls.Add(Me.chkno)
        Me.Controls.Add(Me.chkyes)
        Me.Controls.Add(Me.lblName)
        Me.MaximumSize = New System.Drawing.Size(10000, 40)
        Me.MinimumSize = New System.Drawing.Size(10, 20)
        Me.Name = "ActivityPoll_YesNo"
        Me.Size = New System.Drawing.Size(604, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents chkunknown As System.Windows.Forms.RadioButton
    Friend WithEvents chkno As System.Windows.Forms.RadioButton
    Friend WithEvents chkyes As System.Windows.Forms.RadioButton
    Friend WithEvents lblNameToolTip As System.Windows.Forms.ToolTip
End Class
