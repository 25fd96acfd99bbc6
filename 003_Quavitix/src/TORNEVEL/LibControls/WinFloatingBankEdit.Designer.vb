Namespace TORNEVEL.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFloatingBankEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
			If Not m_doVlBanks Is Nothing AndAlso m_isvlcext = False Then m_doVlBanks.Dispose()
			If Not m_database Is Nothing Then m_database.Dispose()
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFloatingBankEdit))
		Dim cmbBankBIC_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
		Dim cmbBankName_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
		Me.cmdOk = New Janus.Windows.EditControls.UIButton()
		Me.cmdCancel = New Janus.Windows.EditControls.UIButton()
		Me.lblCaption = New System.Windows.Forms.Label()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.cmbBankBIC = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
		Me.cmbBankName = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtDescription = New Quavitix.TORNEVEL.LibControls.DBEditBox()
		Me.txtBankIBAN = New Quavitix.TORNEVEL.LibControls.DBEditBox()
		CType(Me.cmbBankBIC, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmbBankName, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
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
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label25, "Label25")
		Me.Label25.Name = "Label25"
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label24, "Label24")
		Me.Label24.Name = "Label24"
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label26, "Label26")
		Me.Label26.Name = "Label26"
		'
		'cmbBankBIC
		'
		resources.ApplyResources(Me.cmbBankBIC, "cmbBankBIC")
		resources.ApplyResources(cmbBankBIC_DesignTimeLayout, "cmbBankBIC_DesignTimeLayout")
		Me.cmbBankBIC.DesignTimeLayout = cmbBankBIC_DesignTimeLayout
		Me.cmbBankBIC.DisplayMember = "bic"
		Me.cmbBankBIC.MaxLength = 20
		Me.cmbBankBIC.Name = "cmbBankBIC"
		Me.cmbBankBIC.SelectedIndex = -1
		Me.cmbBankBIC.SelectedItem = Nothing
		Me.cmbBankBIC.ValueMember = "id"
		Me.cmbBankBIC.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
		'
		'cmbBankName
		'
		resources.ApplyResources(Me.cmbBankName, "cmbBankName")
		resources.ApplyResources(cmbBankName_DesignTimeLayout, "cmbBankName_DesignTimeLayout")
		Me.cmbBankName.DesignTimeLayout = cmbBankName_DesignTimeLayout
		Me.cmbBankName.DisplayMember = "name"
		Me.cmbBankName.MaxLength = 1024
		Me.cmbBankName.Name = "cmbBankName"
		Me.cmbBankName.SelectedIndex = -1
		Me.cmbBankName.SelectedItem = Nothing
		Me.cmbBankName.ValueMember = "id"
		Me.cmbBankName.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.Name = "Label1"
		'
		'txtDescription
		'
		resources.ApplyResources(Me.txtDescription, "txtDescription")
		Me.txtDescription.DataColumn = "address1_city"
		Me.txtDescription.DataTable = "contact_person"
		Me.txtDescription.MaxLength = 40
		Me.txtDescription.Multiline = True
		Me.txtDescription.Name = "txtDescription"
		Me.txtDescription.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
		'
		'txtBankIBAN
		'
		resources.ApplyResources(Me.txtBankIBAN, "txtBankIBAN")
		Me.txtBankIBAN.DataColumn = "iban"
		Me.txtBankIBAN.DataTable = "master"
		Me.txtBankIBAN.MaxLength = 40
		Me.txtBankIBAN.Name = "txtBankIBAN"
		Me.txtBankIBAN.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
		'
		'WinFloatingBankEdit
		'
		Me.AcceptButton = Me.cmdOk
		Me.BackColor = System.Drawing.SystemColors.Window
		resources.ApplyResources(Me, "$this")
		Me.CancelButton = Me.cmdCancel
		Me.ControlBox = False
		Me.Controls.Add(Me.txtDescription)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.cmbBankName)
		Me.Controls.Add(Me.cmbBankBIC)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.txtBankIBAN)
		Me.Controls.Add(Me.Label26)
		Me.Controls.Add(Me.lblCaption)
		Me.Controls.Add(Me.Label24)
		Me.Controls.Add(Me.Label25)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Name = "WinFloatingBankEdit"
		Me.ShowInTaskbar = False
		CType(Me.cmbBankBIC, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmbBankName, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents cmdOk As Janus.Windows.EditControls.UIButton
	Friend WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
	Friend WithEvents lblCaption As System.Windows.Forms.Label
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents txtBankIBAN As Quavitix.TORNEVEL.LibControls.DBEditBox
    Public WithEvents cmbBankBIC As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Public WithEvents cmbBankName As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Public WithEvents txtDescription As Quavitix.TORNEVEL.LibControls.DBEditBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
