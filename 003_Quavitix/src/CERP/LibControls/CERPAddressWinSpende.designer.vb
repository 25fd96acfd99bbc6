Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPAddressWinSpende
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPAddressWinSpende))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtStreet = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtZipcode = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtState = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtCountry = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.PanelAddressBlock = New System.Windows.Forms.Panel()
        Me.picCopyHot = New System.Windows.Forms.PictureBox()
        Me.picCopyNormal = New System.Windows.Forms.PictureBox()
        Me.picCOpy = New System.Windows.Forms.PictureBox()
        Me.lblAdressText = New System.Windows.Forms.Label()
        Me.cmbCity = New Janus.Windows.EditControls.UIComboBox()
        Me.TimeLinePrintDocument1 = New Janus.Windows.TimeLine.TimeLinePrintDocument()
        Me.txtMailBox = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rtfAddressBlock = New Quavitix.CERP.LibControls.CERPRichText()
        Me.PanelAddressBlock.SuspendLayout()
        CType(Me.picCopyHot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopyNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCOpy, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtStreet
        '
        resources.ApplyResources(Me.txtStreet, "txtStreet")
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtZipcode
        '
        resources.ApplyResources(Me.txtZipcode, "txtZipcode")
        Me.txtZipcode.Name = "txtZipcode"
        Me.txtZipcode.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtState
        '
        resources.ApplyResources(Me.txtState, "txtState")
        Me.txtState.Name = "txtState"
        Me.txtState.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtCountry
        '
        resources.ApplyResources(Me.txtCountry, "txtCountry")
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'PanelAddressBlock
        '
        Me.PanelAddressBlock.Controls.Add(Me.picCopyHot)
        Me.PanelAddressBlock.Controls.Add(Me.picCopyNormal)
        Me.PanelAddressBlock.Controls.Add(Me.picCOpy)
        Me.PanelAddressBlock.Controls.Add(Me.lblAdressText)
        resources.ApplyResources(Me.PanelAddressBlock, "PanelAddressBlock")
        Me.PanelAddressBlock.Name = "PanelAddressBlock"
        '
        'picCopyHot
        '
        Me.picCopyHot.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picCopyHot, "picCopyHot")
        Me.picCopyHot.Name = "picCopyHot"
        Me.picCopyHot.TabStop = False
        '
        'picCopyNormal
        '
        Me.picCopyNormal.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picCopyNormal, "picCopyNormal")
        Me.picCopyNormal.Name = "picCopyNormal"
        Me.picCopyNormal.TabStop = False
        '
        'picCOpy
        '
        Me.picCOpy.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picCOpy, "picCOpy")
        Me.picCOpy.Name = "picCOpy"
        Me.picCOpy.TabStop = False
        '
        'lblAdressText
        '
        resources.ApplyResources(Me.lblAdressText, "lblAdressText")
        Me.lblAdressText.Name = "lblAdressText"
        '
        'cmbCity
        '
        resources.ApplyResources(Me.cmbCity, "cmbCity")
        Me.cmbCity.Name = "cmbCity"
        '
        'txtMailBox
        '
        resources.ApplyResources(Me.txtMailBox, "txtMailBox")
        Me.txtMailBox.Name = "txtMailBox"
        Me.txtMailBox.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'rtfAddressBlock
        '
        resources.ApplyResources(Me.rtfAddressBlock, "rtfAddressBlock")
        Me.rtfAddressBlock.InnerBorderCustomColor = System.Drawing.SystemColors.Control
        Me.rtfAddressBlock.innerBorderOfficeColor = True
        Me.rtfAddressBlock.InnerBorderWidth = 1
        Me.rtfAddressBlock.InnerPadding = New System.Windows.Forms.Padding(1)
        Me.rtfAddressBlock.Name = "rtfAddressBlock"
        Me.rtfAddressBlock.OfficeColorScheme = Nothing
        Me.rtfAddressBlock.OfficeCustomColor = Nothing
        Me.rtfAddressBlock.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\deflang1031{\fonttbl{\f0\fnil\fcharset0 Arial;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\viewkind4\uc1\pard\fs20\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rtfAddressBlock.ShowBorder = False
        Me.rtfAddressBlock.TabStop = False
        Me.rtfAddressBlock.ToolBarVisible = False
        '
        'CERPAddressWinSpende
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelAddressBlock)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rtfAddressBlock)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtStreet)
        Me.Controls.Add(Me.txtZipcode)
        Me.Controls.Add(Me.txtCountry)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.cmbCity)
        Me.Controls.Add(Me.txtMailBox)
        Me.Name = "CERPAddressWinSpende"
        Me.PanelAddressBlock.ResumeLayout(False)
        Me.PanelAddressBlock.PerformLayout()
        CType(Me.picCopyHot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopyNormal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCOpy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rtfAddressBlock As CERPRichText
    Friend WithEvents lblAdressText As System.Windows.Forms.Label
    Friend WithEvents PanelAddressBlock As System.Windows.Forms.Panel
    Friend WithEvents picCOpy As System.Windows.Forms.PictureBox
    Friend WithEvents picCopyHot As System.Windows.Forms.PictureBox
    Friend WithEvents picCopyNormal As System.Windows.Forms.PictureBox
    Protected WithEvents txtStreet As Janus.Windows.GridEX.EditControls.EditBox
    Protected WithEvents txtZipcode As Janus.Windows.GridEX.EditControls.EditBox
    Protected WithEvents txtState As Janus.Windows.GridEX.EditControls.EditBox
    Protected WithEvents txtCountry As Janus.Windows.GridEX.EditControls.EditBox
    Protected WithEvents cmbCity As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents TimeLinePrintDocument1 As Janus.Windows.TimeLine.TimeLinePrintDocument
    Protected WithEvents txtMailBox As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
End Namespace
