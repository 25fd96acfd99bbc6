Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditAddressOnly
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If

            isDisposedControl()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditAddressOnly))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAddress1City = New Quavitix.CERP.LibControls.DBComboBox()
        Me.txtAddress1Country = New Quavitix.CERP.LibControls.DBComboBox()
        Me.txtAddress1ZipCode = New Quavitix.CERP.LibControls.DBEditBox()
        Me.txtAddress1Coname = New Quavitix.CERP.LibControls.DBEditBox()
        Me.txtAddress1Street = New Quavitix.CERP.LibControls.DBEditBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtAddress1City
        '
        resources.ApplyResources(Me.txtAddress1City, "txtAddress1City")
        Me.txtAddress1City.DataColumn = "address1_city"
        Me.txtAddress1City.DataTable = "master"
        Me.txtAddress1City.DisplayColum = "city"
        Me.txtAddress1City.DisplaySource = Quavitix.CERP.LibControls.DBComboBox.DisplaySources.DataObject
        Me.txtAddress1City.DisplayTable = ""
        Me.txtAddress1City.DisplayValue = ""
        Me.txtAddress1City.Name = "txtAddress1City"
        Me.txtAddress1City.OpenDropDownOnKeyDown = False
        Me.txtAddress1City.RejectNotInList = False
        Me.txtAddress1City.SuppressMaxLength = True
        Me.txtAddress1City.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtAddress1Country
        '
        resources.ApplyResources(Me.txtAddress1Country, "txtAddress1Country")
        Me.txtAddress1Country.DataColumn = "address1_countrycode"
        Me.txtAddress1Country.DataTable = "master"
        Me.txtAddress1Country.DisplayColum = "country"
        Me.txtAddress1Country.DisplaySource = Quavitix.CERP.LibControls.DBComboBox.DisplaySources.ValueLists
        Me.txtAddress1Country.DisplayTable = "vl_countrycodes"
        Me.txtAddress1Country.DisplayValue = "countrycode"
        Me.txtAddress1Country.Name = "txtAddress1Country"
        Me.txtAddress1Country.OpenDropDownOnKeyDown = False
        Me.txtAddress1Country.RejectNotInList = False
        Me.txtAddress1Country.SuppressMaxLength = True
        Me.txtAddress1Country.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtAddress1ZipCode
        '
        Me.txtAddress1ZipCode.DataColumn = "address1_zipcode"
        Me.txtAddress1ZipCode.DataTable = "master"
        resources.ApplyResources(Me.txtAddress1ZipCode, "txtAddress1ZipCode")
        Me.txtAddress1ZipCode.Name = "txtAddress1ZipCode"
        Me.txtAddress1ZipCode.Tag = ""
        Me.txtAddress1ZipCode.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtAddress1Coname
        '
        resources.ApplyResources(Me.txtAddress1Coname, "txtAddress1Coname")
        Me.txtAddress1Coname.DataColumn = "address1_coname"
        Me.txtAddress1Coname.DataTable = "master"
        Me.txtAddress1Coname.Name = "txtAddress1Coname"
        Me.txtAddress1Coname.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtAddress1Street
        '
        resources.ApplyResources(Me.txtAddress1Street, "txtAddress1Street")
        Me.txtAddress1Street.DataColumn = "address1_street"
        Me.txtAddress1Street.DataTable = "master"
        Me.txtAddress1Street.Name = "txtAddress1Street"
        Me.txtAddress1Street.Tag = ""
        Me.txtAddress1Street.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'EditAddressOnly
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtAddress1City)
        Me.Controls.Add(Me.txtAddress1Country)
        Me.Controls.Add(Me.txtAddress1ZipCode)
        Me.Controls.Add(Me.txtAddress1Coname)
        Me.Controls.Add(Me.txtAddress1Street)
        Me.Name = "EditAddressOnly"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents txtAddress1Country As DBComboBox
    Public WithEvents txtAddress1ZipCode As DBEditBox
    Public WithEvents txtAddress1Coname As DBEditBox
    Public WithEvents txtAddress1Street As DBEditBox
    Public WithEvents txtAddress1City As DBComboBox
    Public WithEvents Label1 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label4 As Label
End Class
End Namespace
