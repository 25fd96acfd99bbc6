' Lists the activities linked to one object, chosen by RegardingObjectType and RegardingObjectID,
' in a selection window. Initialize builds the grid columns and looks up a readable name for the
' object to label the view. LoadData then fetches the list, and BindData binds it and moves to a
' preset activity if one was given. Each record row shows its stored activity type code as a name
' and icon.
Imports Quavitix.CERP.LibDatabase.Sql

Public Class WinSelectEx_ActivitiesOfObject
	Inherits WinSelectEx
	Protected m_activityid As Object
	Public Property RegardingObjectType As String
	Public Property RegardingObjectID As Integer
	''' <summary>
	''' The getter reads the id of the current grid row, or DBNull when there is none. It does not
	''' read m_activityid, which only BindData uses to preselect a row.
	''' </summary>
	Public Overloads Property ActivityID() As Object
		Get
			If grid.GetRow IsNot Nothing Then
				Return grid.GetRow.Cells("id").Value
			Else
				Return DBNull.Value
			End If
		End Get
		Set(ByVal value As Object)
			m_activityid = value
		End Set
	End Property

	Public Sub New()
		' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
		AutoScaleMode = Quavitix.CERP.LibSystem.FrameWork.GetAutoScaleMode()
		InitializeComponent()
		' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

	End Sub

	Protected Overrides Sub Initialize()
		Dim c As Janus.Windows.GridEX.GridEXColumn
		With Me.grid
			.GroupByBoxVisible = False
			If ShowSelector = True Then
				c = .AddColumnEx("sel", "", 20)
				c.ActAsSelector = True
			End If
			.AddColumnEx("id", "", 100, "", False)
			c = .AddColumnEx("activitytype", My.Resources.GlobalStrings.type)
			c.ColumnType = Janus.Windows.GridEX.ColumnType.Image
			' Sorting and comparing use the cell text, which OnGridFormattingRow replaces with the
			' type name.
			c.CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.Text
			c = .AddColumnEx("subject", "Betreff", 200)
			c = .AddDateTimeColumn("date_created", My.Resources.GlobalStrings.date_string, 100)
			' Newest activities come first.
			.RootTable.SortKeys.Add(c, Janus.Windows.GridEX.SortOrder.Descending)
			.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.ColumnActionRowOk
		End With

		Dim contactname As String = ""

		'get object name
		Using d As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_objectname", New Object() {Me.RegardingObjectID, Me.RegardingObjectType})
			Dim row As DataRow
			row = d.GetFirstTableRow
			If row IsNot Nothing Then
				contactname = row("name_readable").ToString
			Else
				contactname = My.Resources.GlobalStrings.unknown
			End If
		End Using

		Me.cmbView.Items.Add("Aktivitäten von " & contactname, 1)
		Me.m_listtype = 1

		Me.m_cancreatenew = False

	End Sub

	Protected Overrides Sub LoadData()
        ' The same object ID and type used for the name lookup filter the list here.
        Me.m_ds = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_list_activities", New Object() {"all", Me.RegardingObjectID, Me.RegardingObjectType})
		MyBase.LoadData()
	End Sub


	Protected Overrides Sub BindData()
		With Me.grid
			If Me.m_ds IsNot Nothing Then
				.SetDataBinding(Me.m_ds.Dataset, "listaggregated")
				.BindingContext = New BindingContext
			End If
			' Row 0 is the default selection. If Find does not match m_activityid, row 0 stays
			' current.
			If .RowCount > 0 Then
				.Row = 0
			End If
			If Me.m_activityid IsNot Nothing AndAlso IsDBNull(Me.m_activityid) = False Then
				.Find(.RootTable.Columns("id"), Janus.Windows.GridEX.ConditionOperator.Equal, Me.m_activityid, -1, 1)
			End If
		End With

		Me.UpdateCount()

	End Sub

	''' <summary>
	''' Zeichne Zeile neu
	''' </summary>
	''' <param name="sender">Grid</param>
	''' <param name="e">Argumente</param>
	''' <remarks></remarks>
	Protected Overrides Sub OnGridFormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs)
		MyBase.OnGridFormattingRow(sender, e)

		If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then

			' The cell's Value holds the numeric activity type, which is cast to
			' Activity.ActivityTypes to look up both its name and its 16-pixel image.
			e.Row.Cells("activitytype").Text = ActivitiesHelper.GetActivityTypeName(CType(e.Row.Cells("activitytype").Value, Activity.ActivityTypes))
			e.Row.Cells("activitytype").Image = ActivitiesHelper.GetActivityImage16(CType(e.Row.Cells("activitytype").Value, Activity.ActivityTypes))


		End If
	End Sub
End Class
