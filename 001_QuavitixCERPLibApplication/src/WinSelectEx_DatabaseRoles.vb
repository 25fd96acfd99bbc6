' Role picker list built on WinSelectEx. Initialize sets up the grid columns and a single view
' choice, and turns off creating new entries. LoadData fetches the current user's roles from a
' database function into m_ds and then calls MyBase.LoadData. BindData attaches that data to the
' grid and moves to a row. The RoleName setter stores the role to preselect, while the getter
' reads the name from the grid's current row.
Imports Quavitix.CERP.LibSystem ' Conv
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibControls
Imports System.ComponentModel
Imports Janus.Windows.GridEX

Public Class WinSelectEx_DatabaseRoles

    Inherits Quavitix.CERP.LibApplication.WinSelectEx

    Public Shadows Enum MyListTypes
        AllRoles = 1
    End Enum

    ''' <summary>
    ''' Role to find after binding; DBNull means none, so BindData skips the search.
    ''' </summary>
    Protected m_rolename As Object = DBNull.Value


    Public Shadows Property RoleName() As Object
        Get
            ' With no current row the getter returns DBNull, the same empty value that m_rolename
            ' uses.
            If Not grid.GetRow() Is Nothing Then
                Return grid.GetRow().Cells("rolename").Value
            Else
                Return DBNull.Value
            End If
        End Get
        Set(value As Object)
            m_rolename = value
        End Set
    End Property


#Region "Constructor"
    Public Shadows Property ListType() As MyListTypes
        Get
            Return m_listtype
        End Get
        Set(ByVal Value As MyListTypes)
            MyBase.ListType = Value
        End Set
    End Property

    Protected Overrides Sub Initialize()
        MyBase.Initialize()

        ' Do not allow to create objects from within this list
        m_cancreatenew = False


        With grid
            .AddHiddenColumn("rolename", "", 100, "")
            .AddHiddenColumn("roledescription", "", 100, "")

            Dim c As GridEXColumn = .AddColumnEx( _
                fieldname:="fullname", _
                caption:="Berechtigungsgruppe", _
                width:=170)
            c.Image = My.Resources.png_16_database_security
            c.CompareTarget = CType(1, ColumnCompareTarget)
            .AddColumnEx("roletype", "Gruppentyp")
            .RootTable.SortKeys.Add(c, Janus.Windows.GridEX.SortOrder.Ascending)
        End With

        cmbView.Items.Clear()
        cmbView.Items.Add("Alle Berechtigungsrollen", 1)
        ' Selects the view that matches the current list type, passing 0 as the converter's
        ' default.
        cmbView.SelectedValue = LibSystem.Conv.ToInteger(Me.ListType, 0)
    End Sub
#End Region

#Region "BaseForm list component"
    Protected Overrides Sub LoadData()
        Select Case m_listtype
            Case MyListTypes.AllRoles
                ' Arguments are the current user's system name and 1; any other list type leaves
                ' m_ds unchanged.
                m_ds = CERPApplication.Instance.ContentDatabase.GetData("cerp_public.usr_getroles_all", _
                    New Object() {
                                    CERPApplication.Instance.UserInfo.UserSystemName,
                                    1
                                    })
        End Select
        MyBase.LoadData()
    End Sub

    Protected Overrides Sub BindData()
        With grid
            If Not m_ds Is Nothing Then
                ' Binds to the listaggregated table; a new BindingContext keeps this grid's
                ' current position separate from other controls on the form.
                .SetDataBinding(m_ds.Dataset, "listaggregated")
                .BindingContext = New BindingContext
            End If

            ' Select the first item in the list
            If .RowCount > 0 Then
                ' Row 0 is made current first, so a row is selected even when no role is preset.
                .Row = 0
            End If
            ' Select an Item
            If Not IsDBNull(m_rolename) Then
                .Find(.RootTable.Columns("rolename"), ConditionOperator.Equal, m_rolename)
            End If
        End With
        UpdateCount()
    End Sub
#End Region

End Class
