<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFloatingSigner
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFloatingSigner))
        Me.cmdOk = New Janus.Windows.EditControls.UIButton()
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton()
        Me.PanelPhoneBusiness = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLetterSigner = New System.Windows.Forms.Label()
        Me.txtLetterSigner_Title = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_Mail = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_Cellphone = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_Fax = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_Phone = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_Position = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner_First = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSigner = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.cmdSelectDispoCalcUser = New Janus.Windows.EditControls.UIButton()
        Me.ctxSelectuser = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.PanelPhoneBusiness.SuspendLayout()
        CType(Me.ctxSelectuser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.cmdCancel.Name = "cmdCancel"
        '
        'PanelPhoneBusiness
        '
        Me.PanelPhoneBusiness.Controls.Add(Me.Label4)
        Me.PanelPhoneBusiness.Controls.Add(Me.Label7)
        Me.PanelPhoneBusiness.Controls.Add(Me.Label6)
        Me.PanelPhoneBusiness.Controls.Add(Me.Label3)
        Me.PanelPhoneBusiness.Controls.Add(Me.Label2)
        Me.PanelPhoneBusiness.Controls.Add(Me.Label5)
        Me.PanelPhoneBusiness.Controls.Add(Me.Label1)
        Me.PanelPhoneBusiness.Controls.Add(Me.lblLetterSigner)
        Me.PanelPhoneBusiness.Controls.Add(Me.txtLetterSigner_Title)
        Me.PanelPhoneBusiness.Controls.Add(Me.txtLetterSigner_Mail)
        Me.PanelPhoneBusiness.Controls.Add(Me.txtLetterSigner_Cellphone)
        Me.PanelPhoneBusiness.Controls.Add(Me.txtLetterSigner_Fax)
        Me.PanelPhoneBusiness.Controls.Add(Me.txtLetterSigner_Phone)
        Me.PanelPhoneBusiness.Controls.Add(Me.txtLetterSigner_Position)
        Me.PanelPhoneBusiness.Controls.Add(Me.txtLetterSigner_First)
        Me.PanelPhoneBusiness.Controls.Add(Me.txtLetterSigner)
        resources.ApplyResources(Me.PanelPhoneBusiness, "PanelPhoneBusiness")
        Me.PanelPhoneBusiness.Name = "PanelPhoneBusiness"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'lblLetterSigner
        '
        resources.ApplyResources(Me.lblLetterSigner, "lblLetterSigner")
        Me.lblLetterSigner.BackColor = System.Drawing.Color.Transparent
        Me.lblLetterSigner.Name = "lblLetterSigner"
        '
        'txtLetterSigner_Title
        '
        resources.ApplyResources(Me.txtLetterSigner_Title, "txtLetterSigner_Title")
        Me.txtLetterSigner_Title.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtLetterSigner_Title.Name = "txtLetterSigner_Title"
        Me.txtLetterSigner_Title.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_Mail
        '
        resources.ApplyResources(Me.txtLetterSigner_Mail, "txtLetterSigner_Mail")
        Me.txtLetterSigner_Mail.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtLetterSigner_Mail.Name = "txtLetterSigner_Mail"
        Me.txtLetterSigner_Mail.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_Cellphone
        '
        resources.ApplyResources(Me.txtLetterSigner_Cellphone, "txtLetterSigner_Cellphone")
        Me.txtLetterSigner_Cellphone.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtLetterSigner_Cellphone.Name = "txtLetterSigner_Cellphone"
        Me.txtLetterSigner_Cellphone.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_Fax
        '
        resources.ApplyResources(Me.txtLetterSigner_Fax, "txtLetterSigner_Fax")
        Me.txtLetterSigner_Fax.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtLetterSigner_Fax.Name = "txtLetterSigner_Fax"
        Me.txtLetterSigner_Fax.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_Phone
        '
        resources.ApplyResources(Me.txtLetterSigner_Phone, "txtLetterSigner_Phone")
        Me.txtLetterSigner_Phone.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtLetterSigner_Phone.Name = "txtLetterSigner_Phone"
        Me.txtLetterSigner_Phone.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_Position
        '
        resources.ApplyResources(Me.txtLetterSigner_Position, "txtLetterSigner_Position")
        Me.txtLetterSigner_Position.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtLetterSigner_Position.Name = "txtLetterSigner_Position"
        Me.txtLetterSigner_Position.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner_First
        '
        resources.ApplyResources(Me.txtLetterSigner_First, "txtLetterSigner_First")
        Me.txtLetterSigner_First.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtLetterSigner_First.Name = "txtLetterSigner_First"
        Me.txtLetterSigner_First.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtLetterSigner
        '
        resources.ApplyResources(Me.txtLetterSigner, "txtLetterSigner")
        Me.txtLetterSigner.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtLetterSigner.Name = "txtLetterSigner"
        Me.txtLetterSigner.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'cmdSelectDispoCalcUser
        '
        resources.ApplyResources(Me.cmdSelectDispoCalcUser, "cmdSelectDispoCalcUser")
        Me.cmdSelectDispoCalcUser.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.cmdSelectDispoCalcUser.DropDownContextMenu = Me.ctxSelectuser
        Me.cmdSelectDispoCalcUser.Name = "cmdSelectDispoCalcUser"
        '
        'ctxSelectuser
        '
        Me.ctxSelectuser.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.ctxSelectuser, "ctxSelectuser")
        Me.ctxSelectuser.UseThemes = Janus.Windows.UI.InheritableBoolean.[True]
        Me.ctxSelectuser.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxSelectuser})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("4bd88429-fa36-4bc3-ad6f-fd7e0cf3b9b3")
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
        'WinFloatingSigner
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdSelectDispoCalcUser)
        Me.Controls.Add(Me.PanelPhoneBusiness)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "WinFloatingSigner"
        Me.ShowInTaskbar = False
        Me.PanelPhoneBusiness.ResumeLayout(False)
        Me.PanelPhoneBusiness.PerformLayout()
        CType(Me.ctxSelectuser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOk As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents PanelPhoneBusiness As System.Windows.Forms.Panel
    Friend WithEvents txtLetterSigner_Title As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtLetterSigner_Mail As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtLetterSigner_Phone As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtLetterSigner_Position As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtLetterSigner_First As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtLetterSigner As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLetterSigner As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSelectDispoCalcUser As Janus.Windows.EditControls.UIButton
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents ctxSelectuser As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLetterSigner_Cellphone As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtLetterSigner_Fax As Janus.Windows.GridEX.EditControls.EditBox
End Class
