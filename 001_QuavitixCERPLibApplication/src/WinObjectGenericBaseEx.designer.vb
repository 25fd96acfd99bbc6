Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.EditControls
Imports Quavitix.CERP.LibControls


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinObjectGenericBaseEx
    Inherits CERPWindowOffice2016Ribbon

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not m_boundcontrols Is Nothing Then
                m_boundcontrols.Clear()
                m_boundcontrols = Nothing
            End If

            If Not m_listofcontrols Is Nothing Then
                For Each ce As Control In m_listofcontrols
                    If Not ce Is Nothing Then
                        RemoveHandler ce.Validated, AddressOf BoundControl_Validated
                        RemoveHandler ce.TextChanged, AddressOf BoundControl_TextChanged
                        If TypeOf ce Is UIComboBox Then
                            RemoveHandler CType(ce, UIComboBox).SelectedValueChanged, AddressOf BoundControl_SelectedValueChanged
                            CType(ce, UIComboBox).DataSource = Nothing
                        End If
                        If TypeOf ce Is UICheckBox Then
                            RemoveHandler CType(ce, UICheckBox).CheckStateChanged, AddressOf BoundControl_CheckStateChanged
                        End If
                        If TypeOf ce Is CERPGridEX Then
                            ce.AllowDrop = False
                        End If
                    End If
                Next
                m_listofcontrols.Clear()
            End If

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinObjectGenericBaseEx))
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FormContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'Ribbon
        '
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        resources.ApplyResources(Me.Ribbon, "Ribbon")
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        '
        'FormInnerContainer
        '
        resources.ApplyResources(Me.FormInnerContainer, "FormInnerContainer")
        '
        'StatusBar
        '
        resources.ApplyResources(Me.StatusBar, "StatusBar")
        Me.StatusBar.SuperTipComponent.AutoPopDelay = 2000
        Me.StatusBar.SuperTipComponent.ImageList = Nothing
        '
        'FormContainer
        '
        resources.ApplyResources(Me.FormContainer, "FormContainer")
        '
        'GadgetClose
        '
        resources.ApplyResources(Me.GadgetClose, "GadgetClose")
        '
        'GadgetMaximize
        '
        resources.ApplyResources(Me.GadgetMaximize, "GadgetMaximize")
        '
        'GadgetMinimize
        '
        resources.ApplyResources(Me.GadgetMinimize, "GadgetMinimize")
        '
        'GadgetHelp
        '
        resources.ApplyResources(Me.GadgetHelp, "GadgetHelp")
        '
        'WinObjectGenericBaseEx
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.Name = "WinObjectGenericBaseEx"
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FormContainer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
