Namespace CERP.LibControls
Partial Class CERPRichTextWithRibbon

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TimerStyle = New System.Windows.Forms.Timer(Me.components)
        Me.CerpContainer.SuspendLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'Textbox
        '
        Me.Textbox.ShortcutsEnabled = False
        Me.Textbox.Size = New System.Drawing.Size(683, 384)
        '
        'CerpContainer
        '
        Me.CerpContainer.Size = New System.Drawing.Size(689, 390)
        '
        'SplitContainer
        '
        Me.SplitContainer.Size = New System.Drawing.Size(689, 390)
        '
        'TimerStyle
        '
        Me.TimerStyle.Enabled = True
        Me.TimerStyle.Interval = 150
        '
        'CERPRichTextWithRibbon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = "CERPRichTextWithRibbon"
        Me.ShortcutsEnabled = False
        Me.Size = New System.Drawing.Size(689, 391)
        Me.CerpContainer.ResumeLayout(False)
        Me.SplitContainer.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
