Namespace TORNEVEL.LibControls
Public Class TORNEVELGridEXEditable

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Initialize()
        ' New rows are entered in a blank row at the bottom of the root table, one cell selected
        ' at a time.
        Me.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.RootTable.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.CellSelectionMode = Janus.Windows.GridEX.CellSelectionMode.SingleCell
    End Sub

End Class
End Namespace
