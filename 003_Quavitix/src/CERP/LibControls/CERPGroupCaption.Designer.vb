Imports System.Windows.Forms
Imports System.Drawing

Namespace CERP.LibControls
Partial Class CERPGroupCaption
	Inherits Janus.Windows.EditControls.UIGroupBox

	Private components As System.ComponentModel.IContainer

	Protected m_group As Janus.Windows.EditControls.UIGroupBox

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso (components IsNot Nothing) Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPGroupCaption))
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CERPGroupCaption
        '
        Me.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me, "$this")
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
