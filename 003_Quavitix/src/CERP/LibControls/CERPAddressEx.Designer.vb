Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPAddressEx
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPAddressEx))
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TimerFocus = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.TableBox = New System.Windows.Forms.TableLayoutPanel()
        Me.RTF = New Quavitix.CERP.LibControls.CERPRichText()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtcoStreet = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtCo = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.TableList = New System.Windows.Forms.TableLayoutPanel()
        Me.lblStreet = New System.Windows.Forms.Label()
        Me.lbl_zipcode_city = New System.Windows.Forms.Label()
        Me.lbl_state = New System.Windows.Forms.Label()
        Me.lbl_country = New System.Windows.Forms.Label()
        Me.txtStreet = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtZipcode = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtTown = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtState = New Janus.Windows.EditControls.UIComboBox()
        Me.PanelCountry = New System.Windows.Forms.Panel()
        Me.txtCountry = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtCountryCode = New Quavitix.CERP.LibControls.CERPEditBoxCountry()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayout.SuspendLayout()
        Me.TableBox.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableList.SuspendLayout()
        Me.PanelCountry.SuspendLayout()
        Me.SuspendLayout()
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("9f2e913e-71ab-4a8e-8b80-800bdaf4c703")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
        Me.BottomRebar1.Name = "BottomRebar1"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.LeftRebar1, "LeftRebar1")
        Me.LeftRebar1.Name = "LeftRebar1"
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.RightRebar1, "RightRebar1")
        Me.RightRebar1.Name = "RightRebar1"
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.TopRebar1, "TopRebar1")
        Me.TopRebar1.Name = "TopRebar1"
        '
        'TimerFocus
        '
        Me.TimerFocus.Interval = 25
        '
        'TableLayout
        '
        resources.ApplyResources(Me.TableLayout, "TableLayout")
        Me.TableLayout.Controls.Add(Me.TableBox, 0, 0)
        Me.TableLayout.Controls.Add(Me.TableList, 0, 1)
        Me.TableLayout.Name = "TableLayout"
        '
        'TableBox
        '
        resources.ApplyResources(Me.TableBox, "TableBox")
        Me.TableBox.Controls.Add(Me.RTF, 1, 0)
        Me.TableBox.Controls.Add(Me.Panel1, 0, 0)
        Me.TableBox.Name = "TableBox"
        '
        'RTF
        '
        Me.RTF.AcceptsTab = False
        resources.ApplyResources(Me.RTF, "RTF")
        Me.RTF.EnableAutoDragDrop = False
        Me.RTF.InnerBorderCustomColor = System.Drawing.SystemColors.Control
        Me.RTF.innerBorderOfficeColor = True
        Me.RTF.InnerBorderWidth = 1
        Me.RTF.InnerPadding = New System.Windows.Forms.Padding(1)
        Me.RTF.Name = "RTF"
        Me.RTF.OfficeColorScheme = Nothing
        Me.RTF.OfficeCustomColor = Nothing
        Me.RTF.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1031{\fonttbl{\f0\fnil\fcharset0 Arial;}}" & vbCrLf & "{\*\generator Riched20 10.0.19041}\viewkind4\uc1 " & vbCrLf & "\pard\fs20\par" & vbCrLf & "}" & vbCrLf
        Me.RTF.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Both
        Me.RTF.ShowBorder = False
        Me.RTF.ToolBarVisible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.txtcoStreet)
        Me.Panel1.Controls.Add(Me.txtCo)
        Me.Panel1.Controls.Add(Me.lblTitle)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'txtcoStreet
        '
        resources.ApplyResources(Me.txtcoStreet, "txtcoStreet")
        Me.txtcoStreet.Name = "txtcoStreet"
        Me.txtcoStreet.TabStop = False
        '
        'txtCo
        '
        resources.ApplyResources(Me.txtCo, "txtCo")
        Me.txtCo.Name = "txtCo"
        Me.txtCo.TabStop = False
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'TableList
        '
        resources.ApplyResources(Me.TableList, "TableList")
        Me.TableList.Controls.Add(Me.lblStreet, 0, 0)
        Me.TableList.Controls.Add(Me.lbl_zipcode_city, 0, 1)
        Me.TableList.Controls.Add(Me.lbl_state, 0, 2)
        Me.TableList.Controls.Add(Me.lbl_country, 0, 3)
        Me.TableList.Controls.Add(Me.txtStreet, 1, 0)
        Me.TableList.Controls.Add(Me.txtZipcode, 1, 1)
        Me.TableList.Controls.Add(Me.txtTown, 2, 1)
        Me.TableList.Controls.Add(Me.txtState, 1, 2)
        Me.TableList.Controls.Add(Me.PanelCountry, 1, 3)
        Me.TableList.Name = "TableList"
        '
        'lblStreet
        '
        resources.ApplyResources(Me.lblStreet, "lblStreet")
        Me.lblStreet.Name = "lblStreet"
        '
        'lbl_zipcode_city
        '
        resources.ApplyResources(Me.lbl_zipcode_city, "lbl_zipcode_city")
        Me.lbl_zipcode_city.Name = "lbl_zipcode_city"
        '
        'lbl_state
        '
        resources.ApplyResources(Me.lbl_state, "lbl_state")
        Me.lbl_state.Name = "lbl_state"
        '
        'lbl_country
        '
        resources.ApplyResources(Me.lbl_country, "lbl_country")
        Me.lbl_country.Name = "lbl_country"
        '
        'txtStreet
        '
        Me.txtStreet.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.TableList.SetColumnSpan(Me.txtStreet, 2)
        resources.ApplyResources(Me.txtStreet, "txtStreet")
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.VisualStyle = CType(4, Janus.Windows.GridEX.VisualStyle)
        '
        'txtZipcode
        '
        resources.ApplyResources(Me.txtZipcode, "txtZipcode")
        Me.txtZipcode.Name = "txtZipcode"
        Me.txtZipcode.VisualStyle = CType(4, Janus.Windows.GridEX.VisualStyle)
        '
        'txtTown
        '
        resources.ApplyResources(Me.txtTown, "txtTown")
        Me.txtTown.Name = "txtTown"
        Me.txtTown.VisualStyle = CType(4, Janus.Windows.GridEX.VisualStyle)
        '
        'txtState
        '
        Me.TableList.SetColumnSpan(Me.txtState, 2)
        resources.ApplyResources(Me.txtState, "txtState")
        Me.txtState.Name = "txtState"
        Me.txtState.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
        '
        'PanelCountry
        '
        Me.PanelCountry.BackColor = System.Drawing.Color.Transparent
        Me.TableList.SetColumnSpan(Me.PanelCountry, 2)
        Me.PanelCountry.Controls.Add(Me.txtCountry)
        Me.PanelCountry.Controls.Add(Me.txtCountryCode)
        resources.ApplyResources(Me.PanelCountry, "PanelCountry")
        Me.PanelCountry.Name = "PanelCountry"
        '
        'txtCountry
        '
        resources.ApplyResources(Me.txtCountry, "txtCountry")
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.VisualStyle = CType(4, Janus.Windows.GridEX.VisualStyle)
        '
        'txtCountryCode
        '
        resources.ApplyResources(Me.txtCountryCode, "txtCountryCode")
        Me.txtCountryCode.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.txtCountryCode.CountryCode = Nothing
        Me.txtCountryCode.CountryList = Nothing
        Me.txtCountryCode.Name = "txtCountryCode"
        Me.txtCountryCode.VisualStyle = CType(6, Janus.Windows.GridEX.VisualStyle)
        '
        'CERPAddressEx
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayout)
        Me.Controls.Add(Me.TopRebar1)
        Me.Name = "CERPAddressEx"
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayout.ResumeLayout(False)
        Me.TableBox.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableList.ResumeLayout(False)
        Me.TableList.PerformLayout()
        Me.PanelCountry.ResumeLayout(False)
        Me.PanelCountry.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents TimerFocus As System.Windows.Forms.Timer
    Friend WithEvents TableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TableBox As System.Windows.Forms.TableLayoutPanel
    Public WithEvents RTF As Quavitix.CERP.LibControls.CERPRichText
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtcoStreet As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtCo As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TableList As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblStreet As System.Windows.Forms.Label
    Friend WithEvents lbl_zipcode_city As System.Windows.Forms.Label
    Friend WithEvents lbl_state As System.Windows.Forms.Label
    Friend WithEvents lbl_country As System.Windows.Forms.Label
    Public WithEvents txtStreet As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtZipcode As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtTown As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtState As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents PanelCountry As System.Windows.Forms.Panel
    Friend WithEvents txtCountry As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtCountryCode As CERPEditBoxCountry
End Class
End Namespace
