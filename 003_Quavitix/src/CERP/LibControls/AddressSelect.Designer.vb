Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddressSelect
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If (Not Me.m_dataObject Is Nothing) Then Me.m_dataObject.Dispose()
            If (Not Me.m_currentAddressField Is Nothing) Then Me.m_currentAddressField.Dispose()

            Quavitix.CERP.LibSystem.Util.DisposeAllControls(Me.Controls)

            If Not Me.UiCommandManager1 Is Nothing Then Me.UiCommandManager1.Dispose()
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddressSelect))
        Me.btnSelectAddress = New Janus.Windows.EditControls.UIButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.UiCommandManager1 = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.ctxSelectAddress = New Janus.Windows.UI.CommandBars.UIContextMenu
        Me.address11 = New Janus.Windows.UI.CommandBars.UICommand("address1")
        Me.address21 = New Janus.Windows.UI.CommandBars.UICommand("address2")
        Me.address31 = New Janus.Windows.UI.CommandBars.UICommand("address3")
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.address1 = New Janus.Windows.UI.CommandBars.UICommand("address1")
        Me.address2 = New Janus.Windows.UI.CommandBars.UICommand("address2")
        Me.address3 = New Janus.Windows.UI.CommandBars.UICommand("address3")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.AddressField3 = New Quavitix.CERP.LibControls.EditAddressOnly
        Me.AddressField2 = New Quavitix.CERP.LibControls.EditAddressOnly
        Me.AddressField1 = New Quavitix.CERP.LibControls.EditAddressOnly
        CType(Me.UiCommandManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxSelectAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSelectAddress
        '
        Me.btnSelectAddress.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.UiCommandManager1.SetContextMenu(Me.btnSelectAddress, Me.ctxSelectAddress)
        resources.ApplyResources(Me.btnSelectAddress, "btnSelectAddress")
        Me.btnSelectAddress.Name = "btnSelectAddress"
        Me.btnSelectAddress.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Name = "Label13"
        '
        'UiCommandManager1
        '
        Me.UiCommandManager1.BottomRebar = Me.BottomRebar1
        Me.UiCommandManager1.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.address1, Me.address2, Me.address3})
        Me.UiCommandManager1.ContainerControl = Me
        Me.UiCommandManager1.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxSelectAddress})
        Me.UiCommandManager1.EditContextMenu.Key = resources.GetString("UiCommandManager1.EditContextMenu.Key")
        Me.UiCommandManager1.Id = New System.Guid("e6634585-b1ba-4d49-b137-8fa21c6c7c2a")
        Me.UiCommandManager1.LeftRebar = Me.LeftRebar1
        Me.UiCommandManager1.RightRebar = Me.RightRebar1
        Me.UiCommandManager1.TopRebar = Me.TopRebar1
        '
        'ctxSelectAddress
        '
        Me.ctxSelectAddress.CommandManager = Me.UiCommandManager1
        Me.ctxSelectAddress.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.address11, Me.address21, Me.address31})
        resources.ApplyResources(Me.ctxSelectAddress, "ctxSelectAddress")
        '
        'address11
        '
        resources.ApplyResources(Me.address11, "address11")
        Me.address11.Name = "address11"
        '
        'address21
        '
        resources.ApplyResources(Me.address21, "address21")
        Me.address21.Name = "address21"
        '
        'address31
        '
        resources.ApplyResources(Me.address31, "address31")
        Me.address31.Name = "address31"
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.UiCommandManager1
        resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
        Me.BottomRebar1.Name = "BottomRebar1"
        '
        'address1
        '
        resources.ApplyResources(Me.address1, "address1")
        Me.address1.Name = "address1"
        '
        'address2
        '
        resources.ApplyResources(Me.address2, "address2")
        Me.address2.Name = "address2"
        '
        'address3
        '
        resources.ApplyResources(Me.address3, "address3")
        Me.address3.Name = "address3"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.UiCommandManager1
        resources.ApplyResources(Me.LeftRebar1, "LeftRebar1")
        Me.LeftRebar1.Name = "LeftRebar1"
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.UiCommandManager1
        resources.ApplyResources(Me.RightRebar1, "RightRebar1")
        Me.RightRebar1.Name = "RightRebar1"
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.UiCommandManager1
        resources.ApplyResources(Me.TopRebar1, "TopRebar1")
        Me.TopRebar1.Name = "TopRebar1"
        '
        'AddressField3
        '
        resources.ApplyResources(Me.AddressField3, "AddressField3")
        Me.AddressField3.BackColor = System.Drawing.Color.Transparent
        Me.AddressField3.ColumnCity = Nothing
        Me.AddressField3.ColumnConame = Nothing
        Me.AddressField3.ColumnCountryCode = Nothing
        Me.AddressField3.ColumnStreet = Nothing
        Me.AddressField3.ColumnZipcode = Nothing
        Me.AddressField3.FirstLabelIsName = False
        Me.AddressField3.IsCO = True
        Me.AddressField3.IsReadonlyCountry = False
        Me.AddressField3.Name = "AddressField3"
        Me.AddressField3.ZipcodeValuelist = Nothing
        '
        'AddressField2
        '
        resources.ApplyResources(Me.AddressField2, "AddressField2")
        Me.AddressField2.BackColor = System.Drawing.Color.Transparent
        Me.AddressField2.ColumnCity = Nothing
        Me.AddressField2.ColumnConame = Nothing
        Me.AddressField2.ColumnCountryCode = Nothing
        Me.AddressField2.ColumnStreet = Nothing
        Me.AddressField2.ColumnZipcode = Nothing
        Me.AddressField2.FirstLabelIsName = False
        Me.AddressField2.IsCO = True
        Me.AddressField2.IsReadonlyCountry = False
        Me.AddressField2.Name = "AddressField2"
        Me.AddressField2.ZipcodeValuelist = Nothing
        '
        'AddressField1
        '
        resources.ApplyResources(Me.AddressField1, "AddressField1")
        Me.AddressField1.BackColor = System.Drawing.Color.Transparent
        Me.AddressField1.ColumnCity = Nothing
        Me.AddressField1.ColumnConame = Nothing
        Me.AddressField1.ColumnCountryCode = Nothing
        Me.AddressField1.ColumnStreet = Nothing
        Me.AddressField1.ColumnZipcode = Nothing
        Me.AddressField1.FirstLabelIsName = False
        Me.AddressField1.IsCO = True
        Me.AddressField1.IsReadonlyCountry = False
        Me.AddressField1.Name = "AddressField1"
        Me.AddressField1.ZipcodeValuelist = Nothing
        '
        'AddressSelect
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.AddressField1)
        Me.Controls.Add(Me.AddressField2)
        Me.Controls.Add(Me.btnSelectAddress)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.AddressField3)
        Me.Controls.Add(Me.BottomRebar1)
        Me.Name = "AddressSelect"
        CType(Me.UiCommandManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxSelectAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSelectAddress As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents UiCommandManager1 As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents address1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents ctxSelectAddress As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents address11 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address21 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address31 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents AddressField3 As EditAddressOnly
    Friend WithEvents AddressField2 As EditAddressOnly
    Public WithEvents AddressField1 As EditAddressOnly

End Class
End Namespace
