Namespace CERP.LibControls
Partial Class CERPEditBoxCode
    Inherits Janus.Windows.GridEX.EditControls.EditBox

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
End Namespace
