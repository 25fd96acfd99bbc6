' Shows a topmost popup with a drop shadow in which a bank is picked by its BIC or by its name,
' using two linked combos with drop-down lists. The caller passes a database through
' InitializeDatabase, or a ready value list through ValueListBanks. On load the list is fetched
' from the database unless one was supplied, and DataBinding binds the first table of its dataset
' to both drop-downs. Choosing an entry in one combo fills in the other, and OK or Cancel set the
' DialogResult before closing. A list the form fetched itself is disposed on closing, while a
' supplied list is left to the caller.
Namespace TORNEVEL.LibControls
Public Class WinFloatingBankEdit
    Implements CERP.LibSystem.IAppearanceCustom
    Implements CERP.LibControls.IUseDatabase

    Private Const CsDropshadow As Integer = &H20000
    Private Const WsExTopmost As Integer = &H8
    Private Const WsPopup As Integer = &H80000000

    Public Sub New()

		' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()

		' Alle Initialisierungen nach dem InitializeComponent()-Aufruf hinzufügen.
		' Set All Fonts / Colors / Images
		Quavitix.CERP.LibSystem.CERPAppearance.Set(Me, False)
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim ResultParams As System.Windows.Forms.CreateParams
            ResultParams = MyBase.CreateParams
            ' Adds the drop-shadow class style and the popup and topmost styles to the base window
            ' parameters, so the form floats above other windows as a shadowed popup.
            ResultParams.ClassStyle = ResultParams.ClassStyle Or CsDropshadow
            ResultParams.Style = ResultParams.Style Or WsPopup : ResultParams.ExStyle = ResultParams.ExStyle Or WsExTopmost
            Return ResultParams
        End Get
    End Property

    Public Property Caption() As String
        Get
            Return lblCaption.Text
        End Get
        Set(ByVal Value As String)
            lblCaption.Text = Value
        End Set
    End Property

    Protected m_doVlBanks As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject
    Protected m_database As Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase
    Protected m_isautochange As Boolean = False
    ''' <summary>
    ''' Set to True once the caller supplies the list through ValueListBanks, so that OnLoad does
    ''' not fetch another list and OnFormClosing does not dispose the caller's object.
    ''' </summary>
    Protected m_isvlcext As Boolean = False

    Public Property ValueListBanks() As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject
        Get
            Return m_doVlBanks
        End Get
        Set(ByVal Value As CERP.LibDatabase.Sql.CERPSqlDataObject)
			m_doVlBanks = Value
			m_isvlcext = True
			' Binding happens at once, so the supplied object must already hold a dataset with at
			' least one table.
			DataBinding()
        End Set
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        ' Disposes only a list that this form fetched itself in OnLoad.
        If Not m_doVlBanks Is Nothing AndAlso m_isvlcext = False Then m_doVlBanks.Dispose()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' V. 1.2.3.7006 Neues ValueList Konzept mit Suchprofil
        If Not m_database Is Nothing Then ' V. 1.2.3.7006 Neues ValueList Konzept mit Suchprofil
            If m_isvlcext = False Then ' V. 1.2.3.7006 Neues ValueList Konzept mit Suchprofil
                m_doVlBanks = m_database.GetData("exec global.sel_valuelist_banks", Nothing, "Datenobjekt", CERP.LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default, False, "", False, False)
            End If
            DataBinding()
        End If
    End Sub

	''' <summary>
	''' Binds both drop-downs to the first table of the current value list, so m_doVlBanks must
	''' already be set when this runs.
	''' </summary>
	Private Sub DataBinding()
		' Datenbindung der ValueList an die Controls
		cmbBankBIC.DropDownList.SetDataBinding(m_doVlBanks.Dataset, m_doVlBanks.Dataset.Tables(0).TableName)
		cmbBankBIC.DropDownList.ColumnAutoResize = True
		cmbBankName.DropDownList.SetDataBinding(m_doVlBanks.Dataset, m_doVlBanks.Dataset.Tables(0).TableName)
		cmbBankName.DropDownList.ColumnAutoResize = True
	End Sub

	Private Sub cmbBankBIC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbBankBIC.KeyDown
		' Any key except Escape opens the list, so the matches are shown while typing; Escape
		' closes it.
		If Not e.KeyCode = System.Windows.Forms.Keys.Escape Then
			cmbBankBIC.DroppedDown = True
		Else
			cmbBankBIC.DroppedDown = False
		End If
	End Sub
	Private Sub cmbBankBIC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBankBIC.LostFocus
		cmbBankBIC.DroppedDown = False
	End Sub
	Private Sub cmbBankBIC_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbBankBIC.Validating
		' When a list entry was chosen (the value is set, is in the list and is not yet a String),
		' the name combo first gets the same value so that it shows the matching row. Then both
		' values are replaced by their displayed texts. The BIC combo is converted last because
		' converting it first would hand a plain string to the name combo. Afterwards both values
		' are strings, so a second Validating skips this block.
		If Not cmbBankBIC.Value Is Nothing Then
			If Not cmbBankBIC.NotInList Then
				If TypeOf cmbBankBIC.Value Is String = False Then
					cmbBankName.Value = cmbBankBIC.Value
					cmbBankName.Value = cmbBankName.Text
					cmbBankBIC.Value = cmbBankBIC.Text
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' When the name changes, the BIC combo takes the "bic" cell of the current drop-down row. With
	''' no current row, the BIC is left as it was.
	''' </summary>
	Private Sub CmbBankNameSelectedValueChanged() Handles cmbBankName.ValueChanged
		If Not cmbBankName.DropDownList.CurrentRow Is Nothing Then
			cmbBankBIC.Value = cmbBankName.DropDownList.CurrentRow.Cells("bic").Value
		End If
	End Sub

	Private Sub cmbBankName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbBankName.KeyDown
		If Not e.KeyCode = System.Windows.Forms.Keys.Escape Then
			cmbBankName.DroppedDown = True
		Else
			cmbBankName.DroppedDown = False
		End If
	End Sub
	Private Sub cmbBankName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBankName.LostFocus
		cmbBankName.DroppedDown = False
	End Sub
	''' <summary>
	''' Does the same as cmbBankBIC_Validating with the roles swapped: the chosen name is copied
	''' into the BIC combo first, and then both values are reduced to their texts.
	''' </summary>
	Private Sub cmbBankName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbBankName.Validating
		If Not cmbBankName.Value Is Nothing Then
			If Not cmbBankName.NotInList Then
				If TypeOf cmbBankName.Value Is String = False Then
					cmbBankBIC.Value = cmbBankName.Value
					cmbBankBIC.Value = cmbBankBIC.Text
					cmbBankName.Value = cmbBankName.Text
				End If
			End If
		End If
	End Sub
	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		DialogResult = System.Windows.Forms.DialogResult.Cancel
		Close()
	End Sub
	Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
		DialogResult = System.Windows.Forms.DialogResult.OK
		Close()
	End Sub
	Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements CERP.LibSystem.IAppearanceCustom.OnSetAppearance

    End Sub
    Public Sub OnSetAppearanceFinished() Implements CERP.LibSystem.IAppearanceCustom.OnSetAppearanceFinished
    End Sub

    Public Sub InitializeDatabase(ByVal d As CERP.LibDatabase.Sql.CERPSqlDatabase) Implements CERP.LibControls.IUseDatabase.InitializeDatabase
        ' The database is only stored here; OnLoad uses it later to fetch the bank list.
        m_database = d
    End Sub

    Public Sub InitializeValueList(ByVal vl As CERP.LibDatabase.Sql.CERPSqlDataObject) Implements CERP.LibControls.IUseDatabase.InitializeValueList
    End Sub
End Class
End Namespace
