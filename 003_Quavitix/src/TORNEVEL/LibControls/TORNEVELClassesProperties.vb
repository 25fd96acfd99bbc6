' Wraps a Janus GridEX of class properties in a user control with a description label above it.
' The host sets ClassIDFilter to narrow the grid to one class. The control re-raises grid cell
' edits, row formatting and a context-menu "properties" command as its own events, each passing a
' grid row. FindRow and FindRowByKey search the grid for a data row, walking down through group
' headers. On load, any UI culture other than German gets English captions.
Imports Janus.Windows.GridEX
Namespace TORNEVEL.LibControls
Public Class TORNEVELClassesProperties

    Public Event DataChanged()
    Public Event FormattingRow(row As GridEXRow)
    Public Event NewValueChanged(row As GridEXRow)
    Public Event ShowClassProperties(row As GridEXRow)

    ''' <summary>
    ''' Holds the current class id filter and starts empty, which means unfiltered. The setter
    ''' stores Nothing as "", so the getter never returns Nothing.
    ''' </summary>
    Protected m_classidfilter As String = ""

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The description label text
    ''' </summary>
    Public Property DescriptionText As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal value As String)
            Label1.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Filters the content of the grid to show the collection
    ''' of Properties for one class 
    ''' </summary>
    ''' <value>The class id used for filtering</value>
    ''' <returns>The class id used for filtering</returns>
    ''' <remarks>An empty class id removes the filter.</remarks>
    Public Property ClassIDFilter As String
        Get
            Return m_classidfilter
        End Get
        Set(ByVal value As String)
            ' Errors while building the filter, such as a missing ClassID column, are caught and
            ' ignored. The stored value has already changed by then, even if the grid ends up
            ' unfiltered.
            Try
                If value Is Nothing Then value = ""
                m_classidfilter = value
                If gridProperties.RootTable IsNot Nothing Then
                    ' The old condition is cleared first, so filters never stack. A blank or
                    ' whitespace-only id such as "  " then leaves the grid unfiltered, while any
                    ' other id installs one Equal condition on ClassID.
                    gridProperties.RootTable.FilterCondition = Nothing
                End If
                If m_classidfilter.Trim().Length > 0 Then
                    Dim filter As GridEXFilterCondition = New GridEXFilterCondition(gridProperties.RootTable.Columns("ClassID"), ConditionOperator.Equal, m_classidfilter)
                    gridProperties.RootTable.FilterCondition = filter
                    gridProperties.Refresh()
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property
    Private Sub gridProperties_CellEdited(sender As Object, e As ColumnActionEventArgs) Handles gridProperties.CellEdited
        ' Only edits in the VariableNewValue column are forwarded. The row passed is the grid's
        ' current row, taken through the column's GridEX, which is the row just edited.
        If e.Column.Key = "VariableNewValue" Then
            RaiseEvent NewValueChanged(e.Column.GridEX.GetRow)
        End If
    End Sub

    Private Sub gridProperties_FormattingRow(sender As Object, e As RowLoadEventArgs) Handles gridProperties.FormattingRow
        ' Each row is passed to the host as it loads, so the host can style it.
        RaiseEvent FormattingRow(e.Row)
    End Sub

    Private Sub ctxProperties_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs)
        ' The key is lower-cased, so "Properties" and "PROPERTIES" both match. Any other command
        ' does nothing.
        Dim cmd As String = e.Command.Key.ToLower
        Select Case cmd
            Case "properties"
                RaiseEvent ShowClassProperties(gridProperties.GetRow)
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Matches classid, classtype and variable without regard to case or surrounding spaces, so
    ''' classid " A1 " matches a cell holding "a1". With prow Nothing the search starts at the
    ''' grid's top-level rows. Otherwise it searches prow's children. It returns the first match
    ''' found depth-first, or Nothing if no row matches.
    ''' </summary>
    Public Function FindRow(classtype As String, classid As String, variable As String, Optional ByVal prow As GridEXRow = Nothing) As GridEXRow
        Dim frow As GridEXRow = Nothing

        If prow IsNot Nothing Then
            For Each row As GridEXRow In prow.GetChildRows
                ' Group headers hold no data cells, so their children are searched by recursion. A
                ' nested match is returned at once, which stops the outer loop.
                If row.RowType = RowType.GroupHeader Then
                    frow = FindRow(classtype, classid, variable, row)
                    If frow IsNot Nothing Then Return frow
                Else
                    If row.Cells("classid").Value.ToString.ToLower.Trim = classid.ToLower.Trim And
                        row.Cells("classtype").Value.ToString.ToLower.Trim = classtype.ToLower.Trim And
                        row.Cells("variable").Value.ToString.ToLower.Trim = variable.ToLower.Trim Then
                        Return row
                    End If
                End If
            Next
            Return Nothing
        Else
            For Each row As GridEXRow In gridProperties.GetRows
                If row.RowType = RowType.GroupHeader Then
                    frow = FindRow(classtype, classid, variable, row)
                    If frow IsNot Nothing Then Return frow
                Else
                    If row.Cells("classid").Value.ToString.ToLower.Trim = classid.ToLower.Trim And
                        row.Cells("classtype").Value.ToString.ToLower.Trim = classtype.ToLower.Trim And
                        row.Cells("variable").Value.ToString.ToLower.Trim = variable.ToLower.Trim Then
                        Return row
                    End If
                End If
            Next
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Works exactly like FindRow, including the recursion into group headers, but the third
    ''' criterion compares the fieldkey column instead of variable.
    ''' </summary>
    Public Function FindRowByKey(classtype As String, classid As String, fieldkey As String, Optional ByVal prow As GridEXRow = Nothing) As GridEXRow
        Dim frow As GridEXRow = Nothing

        If prow IsNot Nothing Then
            For Each row As GridEXRow In prow.GetChildRows
                If row.RowType = RowType.GroupHeader Then
                    frow = FindRowByKey(classtype, classid, fieldkey, row)
                    If frow IsNot Nothing Then Return frow
                Else
                    If row.Cells("classid").Value.ToString.ToLower.Trim = classid.ToLower.Trim And
                        row.Cells("classtype").Value.ToString.ToLower.Trim = classtype.ToLower.Trim And
                        row.Cells("fieldkey").Value.ToString.ToLower.Trim = fieldkey.ToLower.Trim Then
                        Return row
                    End If
                End If
            Next
            Return Nothing
        Else
            For Each row As GridEXRow In gridProperties.GetRows
                If row.RowType = RowType.GroupHeader Then
                    frow = FindRowByKey(classtype, classid, fieldkey, row)
                    If frow IsNot Nothing Then Return frow
                Else
                    If row.Cells("classid").Value.ToString.ToLower.Trim = classid.ToLower.Trim And
                        row.Cells("classtype").Value.ToString.ToLower.Trim = classtype.ToLower.Trim And
                        row.Cells("fieldkey").Value.ToString.ToLower.Trim = fieldkey.ToLower.Trim Then
                        Return row
                    End If
                End If
            Next
            Return Nothing
        End If
    End Function
    Private Sub ControlLoad() Handles Me.Load
        ' An exact "de-de" culture keeps the designer's captions. Any other culture, such as
        ' "en-US" or "de-AT", gets the English texts below.
        If System.Globalization.CultureInfo.CurrentUICulture.Name.ToLower = "de-de" Then
        Else
            Label1.Text = "Accounting class templates"
            gridProperties.RootTable.Columns("Variable").Caption = "Properties"
            gridProperties.RootTable.Columns("VariableDescription").Caption = "Description"
            gridProperties.RootTable.Columns("VariableValue").Caption = "Value"
            gridProperties.RootTable.Columns("VariableNewValue").Caption = "Value"
            gridProperties.RootTable.Columns("VariableType").Caption = "Type"
            ' Requires the root table to have at least one group defined. The prefix is set on the
            ' first one.
            gridProperties.RootTable.Groups(0).GroupPrefix = "Class name:"

        End If

    End Sub

End Class
End Namespace
