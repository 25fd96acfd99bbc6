' Dialog window that, once shown, makes its text box read-only and moves keyboard focus into it.
#Region "Imports"
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
#End Region

Public Class WinCommonText

#Region "Construct"
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region "Dialog Window Eventhandlers"

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        Me.txtText.SetReadOnly()
        Me.txtText.Focus()
    End Sub

#End Region

End Class
