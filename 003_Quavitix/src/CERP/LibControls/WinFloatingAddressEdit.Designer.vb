Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFloatingAddressEdit
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            '#### CERP ##################
            If Not (m_doVlCountrycodes Is Nothing) Then
                m_doVlCountrycodes.Dispose()
            End If
            If Not (m_database Is Nothing) Then
                m_database.Dispose()
            End If
            '#### ENDE CERP ############
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFloatingAddressEdit))
        Me.txtAddress1Country = New Quavitix.CERP.LibControls.DBComboBox()
        Me.txtAddress1City = New Quavitix.CERP.LibControls.DBEditBox()
        Me.txtAddress1ZipCode = New Quavitix.CERP.LibControls.DBEditBox()
        Me.txtAddress1Coname = New Quavitix.CERP.LibControls.DBEditBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtAddress1Street = New Quavitix.CERP.LibControls.DBEditBox()
        Me.cmdOk = New Janus.Windows.EditControls.UIButton()
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtAddress1Country
        '
        resources.ApplyResources(Me.txtAddress1Country, "txtAddress1Country")
        Me.txtAddress1Country.DataColumn = ""
        Me.txtAddress1Country.DataTable = "contact_person"
        Me.txtAddress1Country.DisplayColum = ""
        Me.txtAddress1Country.DisplaySource = Quavitix.CERP.LibControls.DBComboBox.DisplaySources.ValueLists
        Me.txtAddress1Country.DisplayTable = ""
        Me.txtAddress1Country.DisplayValue = ""
        Me.txtAddress1Country.Name = "txtAddress1Country"
        Me.txtAddress1Country.OpenDropDownOnKeyDown = False
        Me.txtAddress1Country.RejectNotInList = False
        Me.txtAddress1Country.SuppressMaxLength = False
        Me.txtAddress1Country.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'txtAddress1City
        '
        resources.ApplyResources(Me.txtAddress1City, "txtAddress1City")
        Me.txtAddress1City.DataColumn = "address1_city"
        Me.txtAddress1City.DataTable = "contact_person"
        Me.txtAddress1City.Name = "txtAddress1City"
        Me.txtAddress1City.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtAddress1ZipCode
        '
        Me.txtAddress1ZipCode.DataColumn = "address1_zipcode"
        Me.txtAddress1ZipCode.DataTable = "contact_person"
        resources.ApplyResources(Me.txtAddress1ZipCode, "txtAddress1ZipCode")
        Me.txtAddress1ZipCode.Name = "txtAddress1ZipCode"
        Me.txtAddress1ZipCode.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtAddress1Coname
        '
        resources.ApplyResources(Me.txtAddress1Coname, "txtAddress1Coname")
        Me.txtAddress1Coname.DataColumn = "address1_coname"
        Me.txtAddress1Coname.DataTable = "contact_person"
        Me.txtAddress1Coname.Name = "txtAddress1Coname"
        Me.txtAddress1Coname.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'txtAddress1Street
        '
        resources.ApplyResources(Me.txtAddress1Street, "txtAddress1Street")
        Me.txtAddress1Street.DataColumn = "address1_street"
        Me.txtAddress1Street.DataTable = "contact_person"
        Me.txtAddress1Street.Name = "txtAddress1Street"
        Me.txtAddress1Street.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Name = "cmdCancel"
        '
        'lblCaption
        '
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCaption, "lblCaption")
        Me.lblCaption.Name = "lblCaption"
        '
        'WinFloatingAddressEdit
        '
        Me.AcceptButton = Me.cmdOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.cmdCancel
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.txtAddress1Country)
        Me.Controls.Add(Me.txtAddress1City)
        Me.Controls.Add(Me.txtAddress1ZipCode)
        Me.Controls.Add(Me.txtAddress1Coname)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtAddress1Street)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "WinFloatingAddressEdit"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAddress1Country As DBComboBox
    Friend WithEvents txtAddress1City As DBEditBox
    Friend WithEvents txtAddress1ZipCode As DBEditBox
    Friend WithEvents txtAddress1Coname As DBEditBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1Street As DBEditBox
    Friend WithEvents cmdOk As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblCaption As System.Windows.Forms.Label
End Class
End Namespace
