Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFloatingAddressCard
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If Not m_database Is Nothing Then
                m_database.Dispose()
            End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFloatingAddressCard))
        Me.picState = New System.Windows.Forms.PictureBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CerpLabelLine3D1 = New Quavitix.CERP.LibControls.CERPLabelLine3D()
        Me.cmdAddressSelector = New Janus.Windows.EditControls.UIButton()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblCo = New System.Windows.Forms.Label()
        Me.lblStreet = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.CerpLabelLine3D2 = New Quavitix.CERP.LibControls.CERPLabelLine3D()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblTelo = New System.Windows.Forms.Label()
        Me.lblPhone1 = New System.Windows.Forms.Label()
        Me.lblPhone2 = New System.Windows.Forms.Label()
        Me.lblPhone3 = New System.Windows.Forms.Label()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.lblEMail = New System.Windows.Forms.Label()
        Me.linkOpenContact = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.picState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picState
        '
        resources.ApplyResources(Me.picState, "picState")
        Me.picState.Name = "picState"
        Me.picState.TabStop = False
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CerpLabelLine3D1
        '
        Me.CerpLabelLine3D1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CerpLabelLine3D1, "CerpLabelLine3D1")
        Me.CerpLabelLine3D1.Name = "CerpLabelLine3D1"
        '
        'cmdAddressSelector
        '
        Me.cmdAddressSelector.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Text
        resources.ApplyResources(Me.cmdAddressSelector, "cmdAddressSelector")
        Me.cmdAddressSelector.Name = "cmdAddressSelector"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label26.Name = "Label26"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label25.Name = "Label25"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label27.Name = "Label27"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label34.Name = "Label34"
        '
        'lblCo
        '
        resources.ApplyResources(Me.lblCo, "lblCo")
        Me.lblCo.Name = "lblCo"
        '
        'lblStreet
        '
        resources.ApplyResources(Me.lblStreet, "lblStreet")
        Me.lblStreet.Name = "lblStreet"
        '
        'lblCity
        '
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.Name = "lblCity"
        '
        'lblCountry
        '
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.Name = "lblCountry"
        '
        'CerpLabelLine3D2
        '
        Me.CerpLabelLine3D2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CerpLabelLine3D2, "CerpLabelLine3D2")
        Me.CerpLabelLine3D2.Name = "CerpLabelLine3D2"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label48.Name = "Label48"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label31.Name = "Label31"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label33.Name = "Label33"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label30.Name = "Label30"
        '
        'lblTelo
        '
        resources.ApplyResources(Me.lblTelo, "lblTelo")
        Me.lblTelo.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblTelo.Name = "lblTelo"
        '
        'lblPhone1
        '
        resources.ApplyResources(Me.lblPhone1, "lblPhone1")
        Me.lblPhone1.Name = "lblPhone1"
        '
        'lblPhone2
        '
        resources.ApplyResources(Me.lblPhone2, "lblPhone2")
        Me.lblPhone2.Name = "lblPhone2"
        '
        'lblPhone3
        '
        resources.ApplyResources(Me.lblPhone3, "lblPhone3")
        Me.lblPhone3.Name = "lblPhone3"
        '
        'lblFax
        '
        resources.ApplyResources(Me.lblFax, "lblFax")
        Me.lblFax.Name = "lblFax"
        '
        'lblEMail
        '
        resources.ApplyResources(Me.lblEMail, "lblEMail")
        Me.lblEMail.Name = "lblEMail"
        '
        'linkOpenContact
        '
        resources.ApplyResources(Me.linkOpenContact, "linkOpenContact")
        Me.linkOpenContact.Name = "linkOpenContact"
        Me.linkOpenContact.TabStop = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'WinFloatingAddressCard
        '
        Me.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.linkOpenContact)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.lblTelo)
        Me.Controls.Add(Me.cmdAddressSelector)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.CerpLabelLine3D2)
        Me.Controls.Add(Me.CerpLabelLine3D1)
        Me.Controls.Add(Me.lblEMail)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.lblPhone3)
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.lblPhone2)
        Me.Controls.Add(Me.lblStreet)
        Me.Controls.Add(Me.lblPhone1)
        Me.Controls.Add(Me.lblCo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.picState)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WinFloatingAddressCard"
        Me.ShowInTaskbar = False
        CType(Me.picState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents picState As PictureBox
    Friend WithEvents lblName As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CerpLabelLine3D1 As CERPLabelLine3D
    Friend WithEvents cmdAddressSelector As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label26 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents lblCo As Label
    Friend WithEvents lblStreet As Label
    Friend WithEvents lblCity As Label
    Friend WithEvents lblCountry As Label
    Friend WithEvents CerpLabelLine3D2 As CERPLabelLine3D
    Friend WithEvents Label48 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents lblTelo As Label
    Friend WithEvents linkOpenContact As LinkLabel
    Friend WithEvents PictureBox1 As PictureBox
    Public WithEvents lblPhone1 As Label
    Public WithEvents lblPhone2 As Label
    Public WithEvents lblPhone3 As Label
    Public WithEvents lblFax As Label
    Public WithEvents lblEMail As Label

End Class
End Namespace
