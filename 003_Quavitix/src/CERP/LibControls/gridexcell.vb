Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
Imports System.Runtime.CompilerServices

Namespace CERP.LibControls
''' <summary>
''' Carries one grid row as a settable property; the class has no constructor, so Row stays Nothing
''' until a caller assigns it.
''' </summary>
Public Class RowEnterPressedArgs
    Property Row As Janus.Windows.GridEX.GridEXRow
End Class

''' <summary>
''' Suffix letters pick what happens to the text: T trims, L lowers, U uppers. LT and UT trim first,
''' then change case.
''' </summary>
Public Module GridEXCellExtensions

    ''' <summary>
    ''' Every string variant below reads the cell's Value through Conv.ToString with an empty-string
    ''' fallback, then applies its suffix's trim and case steps.
    ''' </summary>
    <Extension()> _
     Public Function ToStringEx(gr As Janus.Windows.GridEX.GridEXCell) As String
        Return LibSystem.Conv.ToString(gr.Value, "")
    End Function

    <Extension()> _
     Public Function ToStringExT(gr As Janus.Windows.GridEX.GridEXCell) As String
        Return LibSystem.Conv.ToString(gr.Value, "").Trim
    End Function

    <Extension()> _
     Public Function ToStringExL(gr As Janus.Windows.GridEX.GridEXCell) As String
        Return LibSystem.Conv.ToString(gr.Value, "").ToLower
    End Function

    <Extension()> _
     Public Function ToStringExLT(gr As Janus.Windows.GridEX.GridEXCell) As String
        Return LibSystem.Conv.ToString(gr.Value, "").Trim.ToLower
    End Function

    <Extension()> _
     Public Function ToStringExU(gr As Janus.Windows.GridEX.GridEXCell) As String
        Return LibSystem.Conv.ToString(gr.Value, "").ToUpper
    End Function

    <Extension()> _
     Public Function ToStringExUT(gr As Janus.Windows.GridEX.GridEXCell) As String
        Return LibSystem.Conv.ToString(gr.Value, "").Trim.ToUpper
    End Function

    ''' <summary>
    ''' Conv.ToBool gets False as the fallback.
    ''' </summary>
    <Extension()> _
     Public Function ToBool(gr As Janus.Windows.GridEX.GridEXCell) As Boolean
        Return LibSystem.Conv.ToBool(gr.Value, False)
    End Function

    ''' <summary>
    ''' Conv.ToInteger gets 0 as the fallback.
    ''' </summary>
    <Extension()> _
     Public Function ToInteger(gr As Janus.Windows.GridEX.GridEXCell) As Integer
        Return LibSystem.Conv.ToInteger(gr.Value, 0)
    End Function

    ''' <summary>
    ''' The default of -1 means no decimal count was given. Both paths pass 0 as the fallback value.
    ''' </summary>
    <Extension()> _
     Public Function ToDecimal(gr As Janus.Windows.GridEX.GridEXCell, Optional decimals As Integer = -1) As Decimal
        ' Any negative count goes to Conv.ToUDecimal. Zero and above go to Conv.ToDecimal with the
        ' count passed on, so ToDecimal(0) takes the second path, and ToDecimal(2) calls
        ' Conv.ToDecimal(Value, 0, 2).
        If decimals < 0 Then
            Return LibSystem.Conv.ToUDecimal(gr.Value, 0)
        Else
            Return LibSystem.Conv.ToDecimal(gr.Value, 0, decimals)
        End If
    End Function


End Module
End Namespace
