Imports Janus.Windows.GridEX

Namespace CERP.LibControls
''' <summary>
''' One of the two item columns of a CERPSelector, wrapping the grid column it was made from.
''' </summary>
Public Class CERPSelectorColumn
    Private m_column As GridEXColumn

    Public Sub New(ByVal column As GridEXColumn)
        m_column = column
    End Sub
End Class

''' <summary>
''' Marks the CERP date combos.
''' </summary>
Public Interface ICERPCalendarCombo
End Interface
End Namespace
