' A user control for editing an address (c/o name, street, zip code, city, country) whose input
' boxes are bound to configurable data columns. It also fills the city drop-down from a zip-code
' value list as the user types. The column properties push each name into the matching box's
' DataColumn. The IsCO, FirstLabelIsName and IsReadonlyCountry flags are read only in OnLoad, so
' they must be set before the control loads. The value list arrives through ZipcodeValuelist or
' InitializeValueList and is disposed together with the control.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class EditAddressOnly
    Implements IUseDatabase

    ''' <summary>
    ''' Column names as given by the caller; each setter also copies the name into the matching
    ''' box's DataColumn, so the binding follows the property.
    ''' </summary>
    Protected m_cityCol, m_conameCol, m_countrycodeCol, m_streetCol, m_zipcodeCol As String
    ''' <summary>
    ''' Source for the zip-to-city lookup; this control disposes it on its own disposal, even when
    ''' it was supplied from outside.
    ''' </summary>
    Private m_do_zipcode_cities As CERPSqlDataObject
    ''' <summary>
    ''' Defaults to True, which keeps the c/o row; setting False makes OnLoad remove that row and
    ''' move the other rows up.
    ''' </summary>
    Private m_isCO As Boolean = True
    Private m_isInitialized As Boolean = False
    Private m_isReadonlyCountry As Boolean = False
    Private m_firstLabelIsName As Boolean = False

    Public Event CityChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event CoNameChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event CountryChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event StreetChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ZipcodeChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New()
        InitializeComponent()
    End Sub


#Region "Public Interfaces"

    Public Property FirstLabelIsName() As Boolean
        Get
            Return m_firstLabelIsName
        End Get
        Set(ByVal value As Boolean)
            m_firstLabelIsName = value
        End Set
    End Property


    ''' <summary>
    ''' Turns the first row into a "Name" row by narrowing and moving Label1 to x 13 and hiding the
    ''' country label and box; layout errors are shown as soft exceptions instead of being thrown.
    ''' </summary>
    Private Sub SetFirstLabelToName()
        Try
            Label1.Width = 34
            Label1.Location = New Point(13, Label1.Location.Y)
            Label1.Text = "Name"
            Label4.Visible = False
            txtAddress1Country.Visible = False
        Catch ex As Exception
            CERPException.ShowSoftException("Fehler bei der Labelbenennung", "Ein Label konnte nicht korrekt benannt werden", ex)
        End Try
    End Sub

    Public Property ColumnCity() As String
        Get
            Return m_cityCol
        End Get
        Set(ByVal Value As String)
            m_cityCol = Value
            txtAddress1City.DataColumn = m_cityCol
        End Set
    End Property

    Public Property ColumnConame() As String
        Get
            Return m_conameCol
        End Get
        Set(ByVal Value As String)
            m_conameCol = Value
            txtAddress1Coname.DataColumn = m_conameCol
        End Set
    End Property

    Public Property ColumnCountryCode() As String
        Get
            Return m_countrycodeCol
        End Get
        Set(ByVal Value As String)
            m_countrycodeCol = Value
            txtAddress1Country.DataColumn = m_countrycodeCol
        End Set
    End Property

    Public Property ColumnStreet() As String
        Get
            Return m_streetCol
        End Get
        Set(ByVal Value As String)
            m_streetCol = Value
            txtAddress1Street.DataColumn = m_streetCol
        End Set
    End Property

    Public Property ColumnZipcode() As String
        Get
            Return m_zipcodeCol
        End Get
        Set(ByVal Value As String)
            m_zipcodeCol = Value
            txtAddress1ZipCode.DataColumn = m_zipcodeCol
        End Set
    End Property

    ''' <summary>
    ''' Shares its field with InitializeValueList; assigning a new list replaces the old one without
    ''' disposing it.
    ''' </summary>
    Public Property ZipcodeValuelist() As CERPSqlDataObject
        Get
            Return m_do_zipcode_cities
        End Get
        Set(ByVal Value As CERPSqlDataObject)
            m_do_zipcode_cities = Value
        End Set
    End Property

    Public Property IsCO() As Boolean
        Get
            Return m_isCO
        End Get
        Set(ByVal newValue As Boolean)
            m_isCO = newValue
        End Set
    End Property

    Public Property IsReadonlyCountry() As Boolean
        Get
            Return m_isReadonlyCountry
        End Get
        Set(ByVal newValue As Boolean)
            m_isReadonlyCountry = newValue
        End Set
    End Property

    ''' <summary>
    ''' These accessors expose the inner boxes, which DisableCO also uses to move them.
    ''' </summary>
    Public ReadOnly Property txtCity() As DBComboBox
        Get
            Return txtAddress1City
        End Get
    End Property

    Public ReadOnly Property txtConame() As DBEditBox
        Get
            Return txtAddress1Coname
        End Get
    End Property

    Public ReadOnly Property txtCountrycode() As DBComboBox
        Get
            Return txtAddress1Country
        End Get
    End Property

    Public ReadOnly Property txtStreet() As DBEditBox
        Get
            Return txtAddress1Street
        End Get
    End Property

    Public ReadOnly Property txtZipcode() As DBEditBox
        Get
            Return txtAddress1ZipCode
        End Get
    End Property

    ''' <summary>
    ''' The re-raised events pass the inner box as sender, not this control.
    ''' </summary>
    Public Sub CityhasChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1City.TextChanged
        RaiseEvent CityChanged(sender, e)
    End Sub

    Public Sub CoNameHasChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1Coname.TextChanged
        RaiseEvent CoNameChanged(sender, e)
    End Sub

    Public Sub CountryhasChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1Country.TextChanged
        RaiseEvent CountryChanged(sender, e)
    End Sub

    Public Sub StreethasChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1Street.TextChanged
        RaiseEvent StreetChanged(sender, e)
    End Sub

    Public Sub ZipcodehasChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1ZipCode.TextChanged
        RaiseEvent ZipcodeChanged(sender, e)
    End Sub

#End Region


    ''' <summary>
    ''' DisableCO runs before SetFirstLabelToName. If both apply, Label1 stays hidden, because the
    ''' relabelling never sets it visible again.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)


        If Not m_isCO Then
            DisableCO()
        End If

        If m_firstLabelIsName Then
            SetFirstLabelToName()
        End If

        If m_isReadonlyCountry Then
            txtAddress1Country.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Moves every field up one row, each into the spot of the field above it. Each position is
    ''' read before it is overwritten, so the order of the steps matters. City is put 1 pixel right
    ''' of the moved zip box: a zip box at X 100 with width 60 puts city at X 161. This is skipped
    ''' in design mode so the designer layout stays unchanged.
    ''' </summary>
    Private Sub DisableCO()
        If Not Me.DesignMode Then
            Try
                Label1.Visible = False
                txtAddress1Coname.Visible = False

                txtCountrycode.Location = txtZipcode.Location
                txtZipcode.Location = txtStreet.Location
                txtCity.Location = New Point(txtZipcode.Location.X + txtZipcode.Width + 1, txtZipcode.Location.Y)
                txtStreet.Location = txtConame.Location

                Label4.Location = New Point(Label4.Location.X, Label3.Location.Y)
                Label3.Location = New Point(Label3.Location.X, Label2.Location.Y)
                Label2.Location = New Point(Label2.Location.X, Label1.Location.Y)
            Catch ex As Exception
                CERPException.ShowSoftException("Fehler im Adressfeld", "Adressfeld konnte nicht bearbeitet werden", ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Works only while the zip box has focus, so text set by data binding or code does not trigger
    ''' the lookup.
    ''' </summary>
    Private Sub txtAddress1ZipCode_TextChanged(sender As Object, e As System.EventArgs) Handles txtAddress1ZipCode.TextChanged
        If Not Me.DesignMode Then
            If txtAddress1ZipCode.Focused Then
                txtAddress1City.Items.Clear()
                txtAddress1City.DroppedDown = False
                ' Add data
                If m_do_zipcode_cities IsNot Nothing Then
                    ' Filters on the typed text as a prefix with single quotes doubled: typing 80
                    ' gives zipcode LIKE '80%', and an empty box gives '%', which matches every
                    ' row. Each city is added as both display text and value.
                    For Each row As System.Data.DataRow In m_do_zipcode_cities.GetTableSelect(0, "zipcode LIKE '" & txtAddress1ZipCode.Text.Replace("'", "''") & "%'", "")
                        Me.txtAddress1City.Items.Add(Conv.ToString(row("city"), ""), Conv.ToString(row("city"), ""))
                    Next
                    ' Opens the list even when no row matched, in which case it is empty.
                    txtAddress1City.DroppedDown = True

                End If

                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disposes the value list whether it was created here or passed in, so a list shared with
    ''' other code is disposed as well.
    ''' </summary>
    Private Sub isDisposedControl() Handles Me.Disposed

        If m_do_zipcode_cities IsNot Nothing Then
            m_do_zipcode_cities.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Left empty; the control does its lookups through the value list, not through the database.
    ''' </summary>
    Public Sub InitializeDatabase(d As CERPSqlDatabase) Implements IUseDatabase.InitializeDatabase

    End Sub

    ''' <summary>
    ''' Keeps only the reference; the same field is set by ZipcodeValuelist.
    ''' </summary>
    Public Sub InitializeValueList(ByVal vl As CERPSqlDataObject) Implements IUseDatabase.InitializeValueList
        m_do_zipcode_cities = vl
    End Sub
End Class
End Namespace
