' OK/Cancel dialog that lists checkable options in a grid. Callers add options with AddOption into
' a private DataTable. OnLoadInternal binds that table to the grid and then copies each option's
' selected flag onto the row's check box. After the dialog closes, the default indexer reads the
' check state back by key. Options marked autoturnoff are unchecked whenever an ordinary option
' gets checked.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls
Imports Janus.Windows.GridEX

Public Class WinOptionsSelector
    Inherits LibSystem.CERPWindowOffice2016ExDialogWhite_OKCancel

    ''' <summary>
    ''' Returns the check box state of the first grid row whose key matches, ignoring case and
    ''' surrounding spaces, so " Export " matches "export". It reads the check box, not the stored
    ''' selected value. An unknown key returns False.
    ''' </summary>
    Default ReadOnly Property OptionValue(ByVal key As String) As Boolean
        Get
            Dim rows() = gridOptions.GetDataRows
            For Each row In rows
                If Conv.ToString(row.Cells("key").Value, "").ToLower.Trim = key.ToLower.Trim Then
                    Return row.IsChecked
                End If
            Next
            Return False
        End Get
    End Property

    Property InfoText As String
        Get
            Return lblInfo.Text
        End Get
        Set(ByVal value As String)
            lblInfo.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Backing table for the grid. Its columns are created without a type, so they hold strings and
    ''' the boolean flags are read back through Conv.ToBool.
    ''' </summary>
    Private m_dt As DataTable

    Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        m_dt = New DataTable("options")
        ' These column names must match the grid columns added in OnLoadInternal and the Cells
        ' lookups in the other methods.
        m_dt.Columns.Add(New DataColumn("key"))
        m_dt.Columns.Add(New DataColumn("name"))
        m_dt.Columns.Add(New DataColumn("description"))
        m_dt.Columns.Add(New DataColumn("selected"))
        m_dt.Columns.Add(New DataColumn("autoturnoff"))
    End Sub

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        Me.CustomFadeInEnabled = True

        With gridOptions
            .BorderStyle = Janus.Windows.GridEX.BorderStyle.None
            .RootTable.RowHeight = 23
            .RootTable.ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.True
            .FilterMode = Janus.Windows.GridEX.FilterMode.None
            .ScrollBars = Janus.Windows.GridEX.ScrollBars.None

            .SelectedFormatStyle.BackColor = Nothing
            .SelectedFormatStyle.ForeColor = Nothing
            .SelectedInactiveFormatStyle.BackColor = Nothing
            .SelectedInactiveFormatStyle.ForeColor = Nothing

            .PreviewRowFormatStyle.ForeColor = SystemColors.GrayText
            .RootTable.PreviewRowLeftMargin = 21
            .GridLines = Janus.Windows.GridEX.GridLines.Horizontal   ' Vertical Lines disabled!!!

            ' The selector column shows the check boxes whose IsChecked state is used by the
            ' indexer and by the autoturnoff handler.
            Dim col = .AddColumn("selector", "", 20, "", True, True, False, InheritableBoolean.False, ColumnType.Text, LibControls.CERPGridEX.colformattypes.Text, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.False, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contained)
            col.AllowSize = False
            col.ActAsSelector = True
            ' Hidden columns keep the key, description and flags reachable through row.Cells
            ' without displaying them.
            .AddHiddenColumn("key")
            .AddColumn("name", "Option", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.False, ColumnType.Text, LibControls.CERPGridEX.colformattypes.Text, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.False, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contained)
            .AddHiddenColumn("description")
            .AddHiddenColumn("selected")
            .AddHiddenColumn("autoturnoff")

            ' Each option's description appears as a grey preview line under its name.
            .RootTable.PreviewRowMember = "description"
            .RootTable.PreviewRow = True

            .SetDataBinding(m_dt, "")
            .BindingContext = New BindingContext

            ' sync selected
            For Each row In .GetDataRows
                ' This only sets checks and never clears them. It runs once at load, so options
                ' added after the dialog has loaded are not pre-checked.
                If Conv.ToBool(row.Cells("selected").Value, False) = True Then
                    row.IsChecked = True
                End If
            Next

        End With
    End Sub

    ''' <summary>
    ''' Appends an option row without checking for duplicate keys; with duplicates the indexer sees
    ''' only the first. Call this before the dialog loads, or the selected flag is not applied to
    ''' the check box.
    ''' </summary>
    Public Sub AddOption(ByVal key As String, ByVal name As String, Optional ByVal description As String = "", Optional selected As Boolean = False, Optional autoturnoff As Boolean = False)
        Dim r = m_dt.NewRow
        r.BeginEdit()
        r("key") = key
        r("name") = name
        r("description") = description
        r("selected") = selected
        r("autoturnoff") = autoturnoff
        r.EndEdit()
        m_dt.Rows.Add(r)
    End Sub

    ''' <summary>
    ''' Checking an ordinary option unchecks every autoturnoff option. Checking an autoturnoff
    ''' option, or unchecking anything, changes nothing else. Example: with A marked autoturnoff and
    ''' B ordinary, checking B clears A, but checking A again leaves B checked.
    ''' </summary>
    Private Sub gridOptions_RowCheckStateChanged(sender As Object, e As RowCheckStateChangeEventArgs) Handles gridOptions.RowCheckStateChanged
        If Conv.ToBool(e.Row.Cells("autoturnoff").Value, False) = False Then
            If e.Row.IsChecked = True Then
                For Each row In gridOptions.GetDataRows
                    If Conv.ToBool(row.Cells("autoturnoff").Value, False) = True Then
                        row.IsChecked = False
                    End If
                Next
            End If
        End If
    End Sub

End Class
