' Shows a borderless floating card with one postal address from the list a caller fills through
' Addresses. The caller must hand over a database with InitializeDatabase before the form loads;
' without it the labels stay empty. On load the card shows the entry at index 0 and turns its
' country code into a country name from the country value list. The card closes when it loses
' focus, when its picture is clicked or when F6 is pressed. The link or F7 raises
' OpenContactClicked so the owner can open the contact.
Namespace CERP.LibControls
Public Class WinFloatingAddressCard
    Inherits Form
    Implements LibSystem.IAppearanceCustom
    Implements IUseDatabase
    Public Structure Address
        Dim City As String
        Dim Co As String
        Dim Country As String
        Dim Street As String
        Dim ZipCode As String
    End Structure
    Public ReadOnly Property Addresses As List(Of Address)
        Get
            Return m_addresses
        End Get
    End Property
    Public Event OpenContactClicked()
    ''' <summary>
    ''' Window style flags that CreateParams ORs into the form's native creation parameters.
    ''' </summary>
    Private Const CsDropshadow As Integer = &H20000
    Private Const WsExTopmost As Integer = 8
    Private Const WsPopup As Integer = &H80000000


    ''' <summary>
    ''' Adds a drop shadow, a popup style and the topmost flag, and keeps whatever styles the base
    ''' form already set.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim cp = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CsDropshadow
            cp.Style = cp.Style Or WsPopup
            cp.ExStyle = cp.ExStyle Or WsExTopmost
            Return cp
        End Get
    End Property

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        LibSystem.CERPAppearance.Set(Me, False)
        ' Lets the form see key presses before the focused child control does, so F6 and F7 work
        ' from anywhere on the card.
        Me.KeyPreview = True
    End Sub
    Protected m_addresses As New List(Of Address)
    Protected m_addressIndex As Integer = 0
    ''' <summary>
    ''' Returns defaultvalue when obj is DBNull and returns obj unchanged otherwise.
    ''' </summary>
    Protected Function IsNull(ByVal obj As Object, ByVal defaultvalue As Object) As Object
        If IsDBNull(obj) Then Return defaultvalue Else Return obj
    End Function
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' Each load starts again at the first address.
        m_addressIndex = 0
        ShowAddress()
    End Sub
    Protected Sub ShowAddress()
        ' When a database is set, Addresses must hold at least one entry, because the entry at
        ' m_addressIndex is read.
        If Not m_database Is Nothing Then
            Using dObj = m_database.GetData("exec global.sel_valuelist_countrycodes", Nothing, "Datenobjekt", LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default, False, "", False, False)
                With m_addresses(m_addressIndex)

                    Dim country As String = .Country
                    ' Doubles single quotes for the DataTable filter, so the code O'X becomes
                    ' 'O''X'. When no row matches, the raw code stays as the country text.
                    Dim sel() = dObj.Dataset.Tables(0).Select("countrycode='" & Replace(.Country, "'", "''") & "'")
                    If sel.Length > 0 Then
                        country = sel(0)("country").ToString
                    End If


                    lblCo.Text = .Co
                    lblStreet.Text = .Street
                    lblCity.Text = (.ZipCode & " " & .City).Trim
                    lblCountry.Text = country
                End With
            End Using
        End If
    End Sub
    Private Sub linkOpenContact_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkOpenContact.LinkClicked
        OpenContact()
    End Sub

    Private Sub OpenContact()
        RaiseEvent OpenContactClicked()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking anywhere outside the card closes it.
    ''' </summary>
    Private Sub WinFloatingAddressCard_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        Me.Close()
    End Sub

    Private Sub WinFloatingAddressCard_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F6 Then Me.Close()
        If e.KeyCode = Keys.F7 Then OpenContact()
    End Sub

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements LibSystem.IAppearanceCustom.OnSetAppearance
    End Sub

    Public Sub OnSetAppearanceFinished() Implements LibSystem.IAppearanceCustom.OnSetAppearanceFinished
    End Sub

    Protected m_database As LibDatabase.Sql.CERPSqlDatabase
    Public Sub InitializeDatabase(ByVal d As LibDatabase.Sql.CERPSqlDatabase) Implements IUseDatabase.InitializeDatabase
        m_database = d
    End Sub
    Public Sub InitializeValueList(vl As LibDatabase.Sql.CERPSqlDataObject) Implements IUseDatabase.InitializeValueList
    End Sub
End Class
End Namespace
