' Returns the current scroll position, so focusing a child control never scrolls the panel.
Namespace CERP.LibControls
Public Class CERPPanelNoFocusScroll
    Inherits System.Windows.Forms.Panel
    Protected Overrides Function ScrollToControl(ByVal activeControl As System.Windows.Forms.Control) As System.Drawing.Point
        Return AutoScrollPosition
    End Function
End Class
End Namespace
