<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WinObjectGenericBase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not Me.m_boundcontrols Is Nothing Then
                Me.m_boundcontrols.Clear()
                Me.m_boundcontrols = Nothing
            End If

            If Not Me.m_listofcontrols Is Nothing Then
                For Each ctl As Control In Me.m_listofcontrols
                    If ctl IsNot Nothing Then
                        RemoveHandler ctl.Validated, AddressOf BoundControl_Validated
                        RemoveHandler ctl.TextChanged, AddressOf BoundControl_TextChanged
                        If TypeOf ctl Is Janus.Windows.EditControls.UIComboBox Then
                            RemoveHandler DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).SelectedValueChanged, AddressOf BoundControl_SelectedValueChanged
                            DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).DataSource = Nothing
                        End If
                        If TypeOf ctl Is Janus.Windows.EditControls.UICheckBox Then
                            RemoveHandler DirectCast(ctl, Janus.Windows.EditControls.UICheckBox).CheckStateChanged, AddressOf BoundControl_CheckStateChanged
                        End If
                        If TypeOf ctl Is Quavitix.CERP.LibControls.CERPGridEX Then
                            ctl.AllowDrop = False
                        End If
                    End If
                Next
                Me.m_listofcontrols.Clear()
            End If

            'all done
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinObjectGenericBase))
        Me.SuspendLayout()
        ' 
        ' WinObjectGenericBase
        ' 
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.Name = "WinObjectGenericBase"
        Me.ResumeLayout(False)

    End Sub

End Class
