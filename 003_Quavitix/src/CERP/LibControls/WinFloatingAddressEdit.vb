' Shows a borderless, topmost popup form with a drop shadow for editing an address, with a caption
' label and a country list. The country list is either handed in through ValueListCountryCodes or
' queried in OnLoad from the database set by InitializeDatabase, so both must be set before the
' form loads. OK and Cancel set DialogResult and close the form. A list loaded by the form is
' disposed when it closes; one handed in is not.
Imports system.data.sqlclient

Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibControls.Interfaces

Namespace CERP.LibControls
Public Class WinFloatingAddressEdit
    Implements IAppearanceCustom, IUseDatabase

    Protected m_doVlCountrycodes As CERPSqlDataObject
    Protected m_database As CERPSqlDatabase
    ''' <summary>
    ''' True once the country list has been supplied from outside; OnLoad then skips its own query
    ''' and OnFormClosing skips disposal.
    ''' </summary>
    Protected m_isvlcext As Boolean = False

    Const CsDropshadow As Integer = &H20000
    Const WsExTopmost As Integer = &H8
    Const WsPopup As Integer = -2147483648

    Public Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Nachdem der Aufruf InitializeComponent() erfolgt ist, Prozedurensystem fürs Aussehen der Kontrollen einfügen
        CERPAppearance.Set(Me, False)

    End Sub

    ''' <summary>
    ''' Adds the drop-shadow class style, the popup style and the topmost extended style, so the
    ''' form shows without a frame and stays above other windows.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim c As CreateParams = MyBase.CreateParams

            c.ClassStyle = c.ClassStyle Or CsDropshadow
            c.Style = c.Style Or WsPopup
            c.ExStyle = c.ExStyle Or WsExTopmost
            Return c

        End Get
    End Property

    Public Property Caption() As String
        Get
            Return lblCaption.Text
        End Get
        Set(ByVal value As String)
            lblCaption.Text = value
        End Set
    End Property

    Public Property ValueListCountryCodes() As LibDatabase.Sql.CERPSqlDataObject
        Get
            Return m_doVlCountrycodes
        End Get
        Set(ByVal value As LibDatabase.Sql.CERPSqlDataObject)
            m_doVlCountrycodes = value
            ' Setting Nothing also counts as supplied, so OnLoad then adds no countries.
            m_isvlcext = True
        End Set
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)

        ' Only a list this form queried itself is disposed here.
        If m_doVlCountrycodes IsNot Nothing Then
            If Not m_isvlcext Then
                m_doVlCountrycodes.Dispose()
            End If
        End If
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        ' Without a database, the country box stays empty even when a list was supplied.
        If Not (m_database Is Nothing) Then
            Dim rc As DataRow()
            If Not m_isvlcext Then
                m_doVlCountrycodes = m_database.GetData("exec global.sel_valuelist_countrycodes", Nothing, "Datenobjekt", CERPSqlDatabase.ConnectionModes.Default, False, "", False, False)
            End If

            If m_doVlCountrycodes IsNot Nothing Then
                ' Rows come from the data object's first table.
                rc = m_doVlCountrycodes.GetTableSelect(0, "", "")
                For Each dr As DataRow In rc
                    txtAddress1Country.Items.Add(Conv.ToString(dr("country"), ""), Conv.ToString(dr("countrycode"), ""))
                Next
            End If
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance

    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub

    ''' <summary>
    ''' Must be called before the form loads, or OnLoad does nothing.
    ''' </summary>
    Public Sub InitializeDatabase(ByVal d As CERPSqlDatabase) Implements IUseDatabase.InitializeDatabase
        m_database = d
    End Sub

    Public Sub InitializeValueList(ByVal vl As LibDatabase.Sql.CERPSqlDataObject) Implements LibControls.IUseDatabase.InitializeValueList

    End Sub
End Class
End Namespace
