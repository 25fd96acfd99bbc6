Namespace TORNEVEL.LibControls

  Partial Class TORNEVELEditBoxEMail

#Region " Component Designer generated code. "

#Region " Private Methods "

    Private Sub InitializeComponent()
      '
      'TORNEVELEditBoxEMail
      '
      Me.SuspendLayout()
      Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.ResumeLayout(False)
      Me.PerformLayout()
      Me.ForeColor = Drawing.SystemColors.HotTrack
    End Sub

#End Region ' Private Methods

#End Region ' Component Designer generated Code

  End Class

End Namespace
