' Combines two grid controls, gridLeft and gridRight, into one control: left is the outer grid and
' right is the sub grid. It re-exposes each grid's settings under Left or Right names and
' re-raises each grid's notifications as its own parameterless events. Callers bind a DataSet to
' each side with the SetDataBinding methods or the DataSource, DataMember and DataColumnMember
' properties. Every property reads or writes the grid directly, so the only state the control adds
' is the top border row and line.
Namespace CERP.LibControls
Public Class CERPSelectTwoDataLists

#Region "Entities"

    ''' <summary>
    ''' Type of LeftStatus and RightStatus; the grid's Status is converted to it on return, so a
    ''' grid value of 2 reads as Invalid and 0 as None.
    ''' </summary>
    Enum StatusType
        None = 0
        Valid = 1
        Invalid = 2
    End Enum

#End Region

#Region "Events"

    ''' <summary>
    ''' Each event carries no arguments, so a handler must read back properties such as LeftID or
    ''' LeftRowIndex to learn what changed.
    ''' </summary>
    Public Event LeftCellChanged()
    Public Event RightCellChanged()
    Public Event LeftShowAllRecords()
    Public Event RightShowAllRecords()
    Public Event LeftAddNew()
    Public Event RightAddNew()
    ''' <summary>
    ''' Only the left grid's UpdateData is relayed; there is no matching event for the right grid.
    ''' </summary>
    Public Event UpdateLeftData()

#End Region

#Region "Properties"

    'For better code read Left = OuterGrid, right = SubGrid

    'Left Value
    Public Property LeftDataSource() As DataSet
        Get
            ' The getter returns the grid's current value rather than a copy held here, so a
            ' change made through SetDataBindingLeft is visible here too.
            Return gridLeft.DataSource
        End Get
        Set(ByVal Value As DataSet)
            gridLeft.DataSource() = Value
        End Set
    End Property

    Public Property LEftDataMember() As String
        Get
            Return gridLeft.DataMember
        End Get
        Set(ByVal Value As String)
            gridLeft.DataMember() = Value
        End Set
    End Property

    Public Property LeftDataColumnMember() As String
        Get
            Return gridLeft.DataColumnMember
        End Get
        Set(ByVal Value As String)
            gridLeft.DataColumnMember() = Value
        End Set
    End Property

    ''' <summary>
    ''' Declared without a type, so it is Object and callers must convert the value themselves.
    ''' </summary>
    Public ReadOnly Property LeftID()
        Get
            Return gridLeft.id
        End Get
    End Property

    ''' <summary>
    ''' Also untyped (Object); the value is handed to the grid unchanged and nothing here checks it.
    ''' </summary>
    Public Property LeftProposedID()
        Get
            Return gridLeft.ProposedID
        End Get
        Set(ByVal Value)
            gridLeft.ProposedID() = Value
        End Set
    End Property

    Public Property LeftColumnCaption() As String
        Get
            Return gridLeft.ColumnCaption
        End Get
        Set(ByVal Value As String)
            gridLeft.ColumnCaption() = Value
        End Set
    End Property

    Public Property LeftRadiobuttonSelectNoneText() As String
        Get
            Return gridLeft.RadiobuttonSelectNoneText
        End Get
        Set(ByVal Value As String)
            gridLeft.RadiobuttonSelectNoneText() = Value
        End Set
    End Property

    Public Property LeftRadiobuttonSelectItemText() As String
        Get
            Return gridLeft.RadiobuttonSelectItemText
        End Get
        Set(ByVal Value As String)
            gridLeft.RadiobuttonSelectItemText() = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only here, because the grid sets its own status.
    ''' </summary>
    Public ReadOnly Property LeftStatus() As StatusType
        Get
            Return gridLeft.Status
        End Get
    End Property

    Public Property LeftImage() As System.Drawing.Bitmap
        Get
            Return gridLeft.Image
        End Get
        Set(ByVal Value As System.Drawing.Bitmap)
            gridLeft.Image() = Value
        End Set
    End Property

    Public Property LeftImageDisabled() As System.Drawing.Bitmap
        Get
            Return gridLeft.ImageDisabled
        End Get
        Set(ByVal Value As System.Drawing.Bitmap)
            gridLeft.ImageDisabled() = Value
        End Set
    End Property

    ''' <summary>
    ''' Writing this moves the grid's row position and reading it reports the grid's value.
    ''' </summary>
    Public Property LeftRowIndex() As Int32
        Get
            Return gridLeft.RowIndex
        End Get
        Set(ByVal Value As Int32)
            gridLeft.RowIndex() = Value
        End Set
    End Property

    Public Property LeftReturnsItem() As Boolean
        Get
            Return gridLeft.ReturnsItem
        End Get
        Set(ByVal Value As Boolean)
            gridLeft.ReturnsItem() = Value
        End Set
    End Property

    Public Property LeftShowALlButtonEnabled() As Boolean
        Get
            Return gridLeft.ShowAllButtonEnabled
        End Get
        Set(ByVal Value As Boolean)
            gridLeft.ShowAllButtonEnabled() = Value
        End Set
    End Property

    'Right Control
    Public Property RightDataSource() As DataSet
        Get
            ' Each Right property mirrors the Left property of the same name against gridRight, so
            ' a change to one side usually needs the same change on the other.
            Return gridRight.DataSource
        End Get
        Set(ByVal Value As DataSet)
            gridRight.DataSource() = Value
        End Set
    End Property

    Public Property RightDataMember() As String
        Get
            Return gridRight.DataMember
        End Get
        Set(ByVal Value As String)
            gridRight.DataMember() = Value
        End Set
    End Property

    Public Property RightDataColumnMember() As String
        Get
            Return gridRight.DataColumnMember
        End Get
        Set(ByVal Value As String)
            gridRight.DataColumnMember() = Value
        End Set
    End Property

    ''' <summary>
    ''' Untyped like LeftID, so it is Object.
    ''' </summary>
    Public ReadOnly Property RightID()
        Get
            Return gridRight.id
        End Get
    End Property

    Public Property RightProposedID()
        Get
            Return gridRight.ProposedID
        End Get
        Set(ByVal Value)
            gridRight.ProposedID() = Value
        End Set
    End Property

    Public Property RightColumnCaption() As String
        Get
            Return gridRight.ColumnCaption
        End Get
        Set(ByVal Value As String)
            gridRight.ColumnCaption() = Value
        End Set
    End Property

    Public Property RightRadiobuttonSelectNoneText() As String
        Get
            Return gridRight.RadiobuttonSelectNoneText
        End Get
        Set(ByVal Value As String)
            gridRight.RadiobuttonSelectNoneText() = Value
        End Set
    End Property

    Public Property RightRadiobuttonSelectItemText() As String
        Get
            Return gridRight.RadiobuttonSelectItemText
        End Get
        Set(ByVal Value As String)
            gridRight.RadiobuttonSelectItemText() = Value
        End Set
    End Property

    Public ReadOnly Property RightStatus() As StatusType
        Get
            Return gridRight.Status
        End Get
    End Property

    Public Property RightImage() As System.Drawing.Bitmap
        Get
            Return gridRight.Image
        End Get
        Set(ByVal Value As System.Drawing.Bitmap)
            gridRight.Image() = Value
        End Set
    End Property

    Public Property RightImageDisabled() As System.Drawing.Bitmap
        Get
            Return gridRight.ImageDisabled
        End Get
        Set(ByVal Value As System.Drawing.Bitmap)
            gridRight.ImageDisabled() = Value
        End Set
    End Property

    Public Property RightRowIndex() As Int32
        Get
            Return gridRight.RowIndex
        End Get
        Set(ByVal Value As Int32)
            gridRight.RowIndex() = Value
        End Set
    End Property

    Public Property RightReturnsItem() As Boolean
        Get
            Return gridRight.ReturnsItem
        End Get
        Set(ByVal Value As Boolean)
            gridRight.ReturnsItem() = Value
        End Set
    End Property

    ''' <summary>
    ''' As on the left side, only the enabled state passes through; clicks on the button come back
    ''' as RightShowAllRecords.
    ''' </summary>
    Public Property RightShowALlButtonEnabled() As Boolean
        Get
            Return gridRight.ShowAllButtonEnabled
        End Get
        Set(ByVal Value As Boolean)
            gridRight.ShowAllButtonEnabled() = Value
        End Set
    End Property

    'Layout

    Public Property TopBorder As Boolean
        Get
            ' The state is taken from the height of row 0, not from whether CERPLine1 is shown, so
            ' changing that row height elsewhere also changes this value.
            Return TableLayout.RowStyles(0).Height > 0

        End Get
        Set(ByVal value As Boolean)
            ' Height and line visibility change together. True gives a 10-unit row with the line
            ' shown, and the getter then returns True. False collapses the row to 0 and hides the
            ' line, so no empty gap is left.
            If value = True Then
                TableLayout.RowStyles(0).Height = 10
                CERPLine1.Show()
            Else
                TableLayout.RowStyles(0).Height = 0
                CERPLine1.Hide()
            End If
        End Set
    End Property
#End Region

    '**********************************************************************************

    '   Precondition: A datasource for 'Left' is set.
    '   Postcondition: Data within datasource is filled in gridLeft.
    '   input: Subprogram: None
    '           Parameter: None
    '   output: Subprogram: None
    '           Parameter: None
    '   Test Run: 04.14.2007 pm

    '**********************************************************************************
    Public Sub RefreshData()

        ' Only the left grid is reloaded; the right grid keeps its data until it is rebound.
        gridLeft.RefreshData()

        ' Raised after the reload so handlers read the refreshed left row. A handler can then
        ' reload the right grid from it even if the grid itself fired no cell change.
        RaiseEvent LeftCellChanged()

    End Sub

    Public Sub SetDataBindingLeft(ByVal datasource As DataSet, ByVal datamember As String, ByVal datacolumnmember As String)

        ' Passes all three values to the grid in one call, so they do not have to be set one by
        ' one through the Left properties.
        gridLeft.SetDataBinding(datasource, datamember, datacolumnmember)

    End Sub

    Public Sub SetDataBindingRight(ByVal datasource As DataSet, ByVal datamember As String, ByVal datacolumnmember As String)

        gridRight.SetDataBinding(datasource, datamember, datacolumnmember)

    End Sub

    ''' <summary>
    ''' Forwards the grid's cell change unchanged. This is the usual trigger for a handler to reload
    ''' the right grid to match the left selection.
    ''' </summary>
    Private Sub gridLeft_CurrentCellChanged() Handles gridLeft.CurrentCellChanged

        RaiseEvent LeftCellChanged()

    End Sub

    Private Sub gridRight_CurrentCellChanged() Handles gridRight.CurrentCellChanged

        RaiseEvent RightCellChanged()

    End Sub

    ''' <summary>
    ''' The grid only reports the show-all request; this control does no loading itself.
    ''' </summary>
    Private Sub gridleft_showallrecords() Handles gridLeft.ShowAllRecords

        RaiseEvent LeftShowAllRecords()

    End Sub

    Private Sub gridright_showallrecords() Handles gridRight.ShowAllRecords

        RaiseEvent RightShowAllRecords()

    End Sub

    ''' <summary>
    ''' Nothing is added to the data here; the handler of LeftAddNew has to do it.
    ''' </summary>
    Private Sub gridleft_addnew() Handles gridLeft.AddNew

        RaiseEvent LeftAddNew()

    End Sub

    Private Sub gridright_addnew() Handles gridRight.AddNew

        RaiseEvent RightAddNew()

    End Sub

    ''' <summary>
    ''' Renamed on the way out: the grid's UpdateData becomes UpdateLeftData.
    ''' </summary>
    Private Sub gridLeft_updateData() Handles gridLeft.UpdateData

        RaiseEvent UpdateLeftData()

    End Sub

End Class
End Namespace
