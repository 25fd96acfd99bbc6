' Derives from DocumentManagerBase, adding only a constructor that passes an empty string to the
' base.
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX

Public Class DocumentManagerFilestorageCleanUp

    Inherits DocumentManagerBase

#Region "New"

    Public Sub New()
        MyBase.New("")
    End Sub

#End Region


End Class
