Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPAddress
    Inherits System.Windows.Forms.UserControl

    'CERPAddress overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            Me.RemoveHandlers()
            If Me.m_ActiveControlTimer IsNot Nothing Then
                Me.m_ActiveControlTimer.Stop()
                Me.m_ActiveControlTimer.Dispose()
            End If

            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPAddress))
        Me.TableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLines = New System.Windows.Forms.TableLayoutPanel()
        Me.lblStreet = New System.Windows.Forms.Label()
        Me.lbl_zipcode_city = New System.Windows.Forms.Label()
        Me.lbl_state = New System.Windows.Forms.Label()
        Me.lbl_country = New System.Windows.Forms.Label()
        Me.txtStreet = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtZipcode = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtTown = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtState = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtCountry = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.TableBox = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.RTF = New CERPRichText()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TableLayout.SuspendLayout()
        Me.TableLines.SuspendLayout()
        Me.TableBox.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayout
        '
        resources.ApplyResources(Me.TableLayout, "TableLayout")
        Me.TableLayout.Controls.Add(Me.TableLines, 0, 1)
        Me.TableLayout.Controls.Add(Me.TableBox, 0, 0)
        Me.TableLayout.Name = "TableLayout"
        '
        'TableLines
        '
        resources.ApplyResources(Me.TableLines, "TableLines")
        Me.TableLines.Controls.Add(Me.lblStreet, 0, 0)
        Me.TableLines.Controls.Add(Me.lbl_zipcode_city, 0, 1)
        Me.TableLines.Controls.Add(Me.lbl_state, 0, 2)
        Me.TableLines.Controls.Add(Me.lbl_country, 0, 3)
        Me.TableLines.Controls.Add(Me.txtStreet, 1, 0)
        Me.TableLines.Controls.Add(Me.txtZipcode, 1, 1)
        Me.TableLines.Controls.Add(Me.txtTown, 2, 1)
        Me.TableLines.Controls.Add(Me.txtState, 1, 2)
        Me.TableLines.Controls.Add(Me.txtCountry, 1, 3)
        Me.TableLines.Name = "TableLines"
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
        Me.TableLines.SetColumnSpan(Me.txtStreet, 2)
        resources.ApplyResources(Me.txtStreet, "txtStreet")
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'txtZipcode
        '
        resources.ApplyResources(Me.txtZipcode, "txtZipcode")
        Me.txtZipcode.Name = "txtZipcode"
        Me.txtZipcode.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'txtTown
        '
        resources.ApplyResources(Me.txtTown, "txtTown")
        Me.txtTown.Name = "txtTown"
        Me.txtTown.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'txtState
        '
        Me.TableLines.SetColumnSpan(Me.txtState, 2)
        resources.ApplyResources(Me.txtState, "txtState")
        Me.txtState.Name = "txtState"
        Me.txtState.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'txtCountry
        '
        Me.TableLines.SetColumnSpan(Me.txtCountry, 2)
        resources.ApplyResources(Me.txtCountry, "txtCountry")
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'TableBox
        '
        resources.ApplyResources(Me.TableBox, "TableBox")
        Me.TableBox.Controls.Add(Me.Panel1, 0, 0)
        Me.TableBox.Controls.Add(Me.RTF, 1, 0)
        Me.TableBox.Name = "TableBox"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTitle)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'RTF
        '
        Me.RTF.AcceptsTab = True
        resources.ApplyResources(Me.RTF, "RTF")
        Me.RTF.EnableAutoDragDrop = False
        Me.RTF.InnerBorderCustomColor = System.Drawing.SystemColors.Control
        Me.RTF.innerBorderOfficeColor = True
        Me.RTF.InnerBorderWidth = 1
        Me.RTF.InnerPadding = New System.Windows.Forms.Padding(1)
        Me.RTF.Name = "RTF"
        Me.RTF.OfficeColorScheme = Nothing
        Me.RTF.OfficeCustomColor = Nothing
        Me.RTF.Rtf = "{\rtf1\ansi\ansicpg1252\deff0\nouicompat\deflang1031{\fonttbl{\f0\fnil\fcharset0 Arial;}}" & vbCrLf & "{\*\generator Riched20 10.0.18362}\viewkind4\uc1 " & vbCrLf & "\pard\fs20\par" & vbCrLf & "}" & vbCrLf
        Me.RTF.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Both
        Me.RTF.ShowBorder = False
        Me.RTF.ToolBarVisible = False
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
        'CERPAddress
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayout)
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.Name = "CERPAddress"
        Me.TableLayout.ResumeLayout(False)
        Me.TableLines.ResumeLayout(False)
        Me.TableLines.PerformLayout()
        Me.TableBox.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayout As TableLayoutPanel
    Friend WithEvents TableLines As TableLayoutPanel
    Friend WithEvents lblStreet As Label
    Friend WithEvents lbl_zipcode_city As Label
    Friend WithEvents lbl_state As Label
    Friend WithEvents lbl_country As Label
    Friend WithEvents TableBox As TableLayoutPanel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Public WithEvents txtStreet As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtZipcode As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtTown As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtState As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtCountry As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents RTF As CERPRichText
End Class
End Namespace
