<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CERPWindowOffice2016Base
    Inherits System.Windows.Forms.Form

    '
    ' Beschreibung: Wird für das Entsorgen benötigt
    '
    '               Achtung!!! Desginer-Kompatibilität!! Am Besten nichts ändern...
    '
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' Deklaration des für den Designer erforderlichen Codes
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPWindowOffice2016Base))
        Me.GadgetHelp = New Quavitix.CERP.LibSystem.TitleBarGadget()
        Me.GadgetMinimize = New Quavitix.CERP.LibSystem.TitleBarGadget()
        Me.GadgetClose = New Quavitix.CERP.LibSystem.TitleBarGadget()
        Me.GadgetMaximize = New Quavitix.CERP.LibSystem.TitleBarGadget()
        Me.SuspendLayout()
        '
        'GadgetHelp
        '
        resources.ApplyResources(Me.GadgetHelp, "GadgetHelp")
        Me.GadgetHelp.GadgetMode = Quavitix.CERP.LibSystem.TitleBarGadget.GadgetModes.HelpGadget
        Me.GadgetHelp.Name = "GadgetHelp"
        Me.GadgetHelp.SizeMode = Quavitix.CERP.LibSystem.TitleBarGadget.SizeModes.Normal
        '
        'GadgetMinimize
        '
        resources.ApplyResources(Me.GadgetMinimize, "GadgetMinimize")
        Me.GadgetMinimize.GadgetMode = Quavitix.CERP.LibSystem.TitleBarGadget.GadgetModes.MinimizeGadget
        Me.GadgetMinimize.Name = "GadgetMinimize"
        Me.GadgetMinimize.SizeMode = Quavitix.CERP.LibSystem.TitleBarGadget.SizeModes.Normal
        '
        'GadgetClose
        '
        resources.ApplyResources(Me.GadgetClose, "GadgetClose")
        Me.GadgetClose.GadgetMode = Quavitix.CERP.LibSystem.TitleBarGadget.GadgetModes.CloseGadget
        Me.GadgetClose.Name = "GadgetClose"
        Me.GadgetClose.SizeMode = Quavitix.CERP.LibSystem.TitleBarGadget.SizeModes.Normal
        '
        'GadgetMaximize
        '
        resources.ApplyResources(Me.GadgetMaximize, "GadgetMaximize")
        Me.GadgetMaximize.GadgetMode = Quavitix.CERP.LibSystem.TitleBarGadget.GadgetModes.MaximizeGadget
        Me.GadgetMaximize.Name = "GadgetMaximize"
        Me.GadgetMaximize.SizeMode = Quavitix.CERP.LibSystem.TitleBarGadget.SizeModes.Normal
        '
        'CERPWindowOffice2016Base
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GadgetHelp)
        Me.Controls.Add(Me.GadgetMinimize)
        Me.Controls.Add(Me.GadgetClose)
        Me.Controls.Add(Me.GadgetMaximize)
        Me.Name = "CERPWindowOffice2016Base"
        Me.ResumeLayout(False)

    End Sub

    '
    ' Beschreibung: Wird vom ErweiterntenWindow gebraucht
    '
    Protected Friend WithEvents GadgetClose As Quavitix.CERP.LibSystem.TitleBarGadget
    '
    ' Beschreibung: Wird vom ErweiterntenWindow gebraucht
    '
    Protected Friend WithEvents GadgetMaximize As Quavitix.CERP.LibSystem.TitleBarGadget
    '
    ' Beschreibung: Wird vom ErweiterntenWindow gebraucht
    '
    Protected Friend WithEvents GadgetMinimize As Quavitix.CERP.LibSystem.TitleBarGadget
    '
    ' Beschreibung: Wird vom ErweiterntenWindow gebraucht
    '
    Protected Friend WithEvents GadgetHelp As Quavitix.CERP.LibSystem.TitleBarGadget

End Class
