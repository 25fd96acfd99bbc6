' Exposes one cell of a Word table to ACPL scripts, dispatching named methods to late-bound calls
' on the stored cell for text, borders, padding, colours, bold, merging and alignment. Arguments
' are read by position, and errors are routed through ThrowObjectException.
Imports Quavitix.CERP.LibSystem

Public Class ACPLWordDocumentTableCell
    Inherits ACPLObject

    Private mCell As Object
    Public Property Cell As Object
        Get
            Return mCell
        End Get
        Set(value As Object)
            mCell = value
        End Set
    End Property

    Public Sub New(ByVal identifier As String, ByVal name As String, ByVal cell As Object)
        MyBase.New(identifier, name, False)
        Me.mCell = cell
    End Sub

    Public Overrides Function ExecuteMethodInternal(ByVal methodname As String, ByVal params As List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        Try
            Select Case methodname.ToLower
                Case "settext"
                    Dim text As String = Conv.ToString(params.Item(0).Value, "")
                    mCell.Range.Text = text
                    Return Nothing
                Case "setborders"
                    Dim border As Integer = Conv.ToInteger(params.Item(0).Value, 0)
                    Dim linestyle As Integer = Conv.ToInteger(params.Item(1).Value, 0)
                    ' Both arguments are passed through unchanged, so the script supplies the
                    ' border index and the line style as numbers.
                    mCell.Range.Borders(border).LineStyle = linestyle
                    Return Nothing
                Case "setpadding"
                    Dim position As Integer = Conv.ToInteger(params.Item(0).Value, 0)
                    Dim padding As Integer = Conv.ToInteger(params.Item(1).value, 0)
                    ' Only positions -3 (bottom) and -1 (top) are handled; any other value throws,
                    ' and that message reaches the script through the Catch.
                    Select Case position
                        Case -3 'bottom
                            mCell.BottomPadding = padding
                            Return Nothing
                        Case -1 'top
                            mCell.TopPadding = padding
                            Return Nothing
                        Case Else
                            Throw New InvalidOperationException("Padding not implemented")
                    End Select
                Case "setbackgroundcolor"
                    Dim r As Integer = Conv.ToInteger(params.Item(0).Value, 0)
                    Dim g As Integer = Conv.ToInteger(params.Item(1).Value, 0)
                    Dim b As Integer = Conv.ToInteger(params.Item(2).Value, 0)
                    ' RGB packs the three components into one integer with red in the lowest byte,
                    ' so RGB(255, 0, 0) gives 255.
                    mCell.Range.Shading.BackgroundPatternColor = RGB(r, g, b)
                    Return Nothing
                Case "setforegroundcolor"
                    Dim r As Integer = Conv.ToInteger(params.Item(0).Value, 0)
                    Dim g As Integer = Conv.ToInteger(params.Item(1).Value, 0)
                    Dim b As Integer = Conv.ToInteger(params.Item(2).Value, 0)
                    ' Text colour is set through the font fill, not through the range shading that
                    ' setbackgroundcolor uses.
                    mCell.Range.Font.Fill.ForeColor.RGB = RGB(r, g, b)
                    Return Nothing
                Case "setbold"
                    Dim value As Boolean = Conv.ToBool(params.Item(0).Value, False)
                    ' -1 is VB's integer value for True, so a true argument turns bold on and
                    ' false turns it off.
                    mCell.Range.Font.Bold = If(value, -1, 0)
                    Return Nothing
                Case "merge"
                    ' The argument must hold another cell wrapper; CType fails on any other value,
                    ' and the Catch reports the failure.
                    Dim c1 As ACPLWordDocumentTableCell = CType(params.Item(0).Value, ACPLWordDocumentTableCell)
                    Me.mCell.Merge(c1.Cell)
                    Return Nothing
                Case "setalignment"
                    Dim value As Integer = Conv.ToInteger(params.Item(0).Value, 0)
                    ' The integer goes straight to the paragraph alignment, so the script picks
                    ' the alignment value.
                    mCell.Range.ParagraphFormat.Alignment = value
                    Return Nothing
                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select
        Catch ex As Exception
            ' Bad parameters and failed late-bound calls all end here; the Return runs only if
            ' ThrowObjectException comes back.
            ThrowObjectException(ex)
            Return Nothing
        End Try
    End Function

End Class
