' Selection list that shows object modules in a grid, sorted by description. Initialize builds the
' columns, and LoadData fills m_dt from the application's access list for ObjectType2. BindData
' shows m_dt, then moves to the row whose module name matches a value preset through
' ObjectModuleName.
Imports System.Windows.Forms
Imports Janus.Windows.GridEX

Imports Quavitix.CERP.LibSystem

Public Class WinSelectEx_ObjectModules
    Inherits WinSelectEx

    Protected m_rolename As Object = DBNull.Value
    Protected m_dt As DataTable

	Public Property ObjectModuleName() As Object
		Get
            ' Reads the current grid row, not the preset value, so it returns whatever row is
            ' current after binding or user selection.
            If (Not (grid.GetRow()) Is Nothing) Then
                Return grid.GetRow().Cells("modulename").Value
            Else
                Return DBNull.Value
            End If
		End Get
		Set(ByVal Value As Object)
			' Kept only as a preselection that BindData searches for.
			m_rolename = Value
		End Set
	End Property

    ''' <summary>
    ''' Filter passed to GetObjectAccessList; empty by default.
    ''' </summary>
    Public Property ObjectType2 As String = ""

    Public Enum MyListTypes
        AllModules = 1
    End Enum

    Public Shadows Property ListType() As MyListTypes
        Get
            Return CType(MyBase.m_listtype, MyListTypes)
        End Get
        Set(Value As MyListTypes)
            MyBase.ListType = Value
        End Set
    End Property

    Protected Overrides Sub Initialize()
        Dim col As GridEXColumn

        MyBase.Initialize()

        m_cancreatenew = False

        With grid
            ' Hidden key column read by ObjectModuleName and searched by BindData.
            .AddHiddenColumn("modulename", "", 100)
            col = .AddColumnEx("moduledescription", "Modulbezeichnung", 170, "", True, True, False)
            col.Image = My.Resources.png_16_file_generic_small
            col.CompareTarget = ColumnCompareTarget.Link

            .RootTable.SortKeys.Add(col, Janus.Windows.GridEX.SortOrder.Ascending)
        End With

        '-- default list type: all modules
        cmbView.Items.Clear()
        cmbView.Items.Add("Alle Module", 1)
        cmbView.SelectedValue = Conv.ToInteger(Me.ListType, 0)
    End Sub

    Protected Overrides Sub LoadData()

		' Any other list type leaves m_dt unchanged.
		Select Case m_listtype
			Case MyListTypes.AllModules
                '-- load all modules
                m_dt = CERPApplication.Instance.GetObjectAccessList(Me.ObjectType2)


        End Select

        MyBase.LoadData()
    End Sub

	Protected Overrides Sub BindData()
		With grid
			.SetDataBinding(m_dt, "")
			.BindingContext = New BindingContext
			' Makes the first row current, so a row is selected even when the preset name is not
			' found.
			If .RowCount > 0 Then .Row = 0

            ' Nothing and DBNull both mean no preselection.
            If m_rolename IsNot Nothing AndAlso Not IsDBNull(m_rolename) Then
				.Find(.RootTable.Columns("modulename"), Janus.Windows.GridEX.ConditionOperator.Equal, m_rolename.ToString(), -1, 1)
			End If

		End With

		UpdateCount()
	End Sub

End Class
