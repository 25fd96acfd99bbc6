Namespace CERP.LibControls
''' <summary>
''' The button on the edge of a CERPPanel: a Janus UIButton.
''' </summary>
Public Class Button2
    Inherits Janus.Windows.EditControls.UIButton
End Class
End Namespace
