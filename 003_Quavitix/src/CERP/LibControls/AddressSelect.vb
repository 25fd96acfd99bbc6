' A user control that shows one of three address editors at a time and fills all three from one
' data object. Assigning AddressDataObject copies the address1_, address2_ and address3_ columns
' into AddressField1 to AddressField3, then makes AddressField1 current. The select button opens a
' context menu whose commands set CurrentAddressField. That setter is the only place that changes
' the button caption and which editor is visible. The designer must create the editors, button and
' menu before New calls InitializeAddressFields.
Option Explicit On
Option Strict On

Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class AddressSelect


#Region "Members"

   ''' <summary>
   ''' Holds whichever of the three editors is shown. Set it through CurrentAddressField so that
   ''' caption and visibility stay in step with it.
   ''' </summary>
   Private m_currentAddressField As EditAddressOnly
   Private m_dataObject As CERPSqlDataObject
   ''' <summary>
   ''' Starts True and is kept in step with the button's Enabled state only when
   ''' EnableAddressSelection is assigned.
   ''' </summary>
   Private m_AddressSelectable As Boolean = True

#End Region


#Region "Properties"

   ''' <summary>
   ''' Disabling only blocks opening the menu. The editor currently shown stays as it is.
   ''' </summary>
   Public Property EnableAddressSelection() As Boolean
      Get
         Return m_AddressSelectable
      End Get
      Set(ByVal value As Boolean)
         m_AddressSelectable = value
         btnSelectAddress.Enabled = value
      End Set
   End Property

   ''' <summary>
   ''' Setting this reloads all three editors at once and always returns to AddressField1, even when
   ''' Nothing is assigned. With Nothing, the editors keep whatever text they already held.
   ''' </summary>
   Public Property AddressDataObject() As CERPSqlDataObject
      Get
         Return m_dataObject
      End Get
      Set(ByVal Value As CERPSqlDataObject)
         m_dataObject = Value
         InitializeAddressFields()
      End Set
   End Property

   ''' <summary>
   ''' Each check below compares by reference. Assigning an editor other than the three, or Nothing,
   ''' stores the value but leaves the caption and visibility unchanged.
   ''' </summary>
   Public Property CurrentAddressField() As EditAddressOnly
      Get
         Return m_currentAddressField
      End Get
      Set(ByVal Value As EditAddressOnly)
         m_currentAddressField = Value

         If (m_currentAddressField Is AddressField1) Then
            btnSelectAddress.Text = "Hauptadresse"
            AddressField1.Visible = True
            AddressField2.Visible = False
            AddressField3.Visible = False
         End If

         If (m_currentAddressField Is AddressField2) Then
            btnSelectAddress.Text = "2. Adresse"
            AddressField1.Visible = False
            AddressField2.Visible = True
            AddressField3.Visible = False
         End If

         If (m_currentAddressField Is AddressField3) Then
            btnSelectAddress.Text = "3. Adresse"
            AddressField1.Visible = False
            AddressField2.Visible = False
            AddressField3.Visible = True
         End If

      End Set
   End Property

   ''' <summary>
   ''' These give callers direct access to the same editor objects that InitializeAddressFields
   ''' fills.
   ''' </summary>
   Public ReadOnly Property EditAddress1() As EditAddressOnly
      Get
         Return AddressField1
      End Get
   End Property

   Public ReadOnly Property EditAddress2() As EditAddressOnly
      Get
         Return AddressField2
      End Get
   End Property

   Public ReadOnly Property EditAddress3() As EditAddressOnly
      Get
         Return AddressField3
      End Get
   End Property

#End Region


#Region "Event Handler"

   Private Sub ctxStaffAddressSelector_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles ctxSelectAddress.CommandClick
      ' The keys must match the command keys defined on ctxSelectAddress. Any other key falls
      ' through and leaves the current editor unchanged.
      Select Case e.Command.Key

         Case "address1"
            Me.CurrentAddressField = AddressField1

         Case "address2"
            Me.CurrentAddressField = AddressField2

         Case "address3"
            Me.CurrentAddressField = AddressField3

      End Select

   End Sub

#End Region

#Region "User Interface Methods"

   Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
      MyBase.OnLoad(e)
      ' Applies the application's shared appearance to the command manager after the base load has
      ' run.
      CERPAppearance.SetAppearance4Object(Me.UiCommandManager1)

   End Sub

#End Region


#Region "Life Cycle"

   ''' <summary>
   ''' Initialize all address-fields with values and options
   ''' </summary>
   Private Sub InitializeAddressFields()

      ' Without a data object, filling is skipped entirely, but the current editor is still reset
      ' below.
      If Me.AddressDataObject IsNot Nothing Then

         With Me.AddressField1
            ' Every editor exposes the same txtAddress1 controls, and only the column prefix
            ' differs. For example, AddressField2's street comes from address2_street. The
            ' fallback passed to Conv.ToString stands in when a column yields no value.
            .txtAddress1Coname.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address1_coname"), "")
            .txtAddress1Street.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address1_street"), "")
            .txtAddress1ZipCode.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address1_zipcode"), "")
            .txtAddress1City.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address1_city"), "")
            .txtAddress1Country.SelectedValue = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address1_countrycode"), "")
         End With

         With Me.AddressField2
            .txtAddress1Coname.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address2_coname"), "")
            .txtAddress1Street.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address2_street"), "")
            .txtAddress1ZipCode.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address2_zipcode"), "")
            .txtAddress1City.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address2_city"), "")
            .txtAddress1Country.SelectedValue = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address2_countrycode"), "")
         End With

         With Me.AddressField3
            .txtAddress1Coname.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address3_coname"), "")
            .txtAddress1Street.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address3_street"), "")
            .txtAddress1ZipCode.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address3_zipcode"), "")
            .txtAddress1City.Text = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address3_city"), "")
            .txtAddress1Country.SelectedValue = Conv.ToString(Me.AddressDataObject.GetFirstTableValue("address3_countrycode"), "")
         End With

      End If

      ' Assigns through the property, so the button caption and which field is visible follow
      ' the current field.
      Me.CurrentAddressField = Me.AddressField1

   End Sub


   ''' <summary>
   ''' Display context menu
   ''' </summary>
   Private Sub btnSelectAddress_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectAddress.Click

      ' Only opens the menu. The chosen editor is applied by ctxStaffAddressSelector_CommandClick.
      Me.ctxSelectAddress.Show()

   End Sub

   Public Sub New()
      ' This call initializes the designer.
      InitializeComponent()
      ' No data object is set yet, so this only selects AddressField1 as the current field.
      InitializeAddressFields()
      ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

   End Sub

#End Region

End Class
End Namespace
