' Swaps OverrideCursor for a wait cursor and back; SetWaitCursor must precede RestoreWaitCursor.
Namespace CERP.LibControls
Public Class CERPLinkLabel
    Inherits LinkLabel
    Private m_cursor As Cursor

    Public Sub SetWaitCursor()
        m_cursor = OverrideCursor
        OverrideCursor = Cursors.WaitCursor

    End Sub

    Public Sub RestoreWaitCursor()
        OverrideCursor = m_cursor
    End Sub
End Class
End Namespace
