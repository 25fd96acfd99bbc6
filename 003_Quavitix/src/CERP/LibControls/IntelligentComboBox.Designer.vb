Namespace CERP.LibControls

    <Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class IntelligentComboBox
        Inherits System.Windows.Forms.UserControl

        'UserControl overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing Then
                    If Not (components Is Nothing) Then
                        components.Dispose()
                    End If
                End If

                If m_data IsNot Nothing Then
                    m_data.Dispose()
                End If

                If m_database IsNot Nothing Then
                    m_database.Dispose()
                End If

                If m_dropDownList IsNot Nothing Then
                    m_dropDownList.Dispose()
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
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IntelligentComboBox))
            Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
            Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
            Me.editlist = New Janus.Windows.UI.CommandBars.UICommand("editlist")
            Me.ctxCombo = New Janus.Windows.UI.CommandBars.UIContextMenu()
            Me.editlist1 = New Janus.Windows.UI.CommandBars.UICommand("editlist")
            Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
            Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
            Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
            Me.cmbComboBox = New Quavitix.CERP.LibControls.DBComboBox()
            Me.delete_item1 = New Janus.Windows.UI.CommandBars.UICommand("delete_item")
            CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctxCombo, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'CommandManager
            '
            Me.CommandManager.BottomRebar = Me.BottomRebar1
            Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.editlist})
            Me.CommandManager.ContainerControl = Me
            Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxCombo})
            Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
            Me.CommandManager.Id = New System.Guid("f1eb95c5-c702-47a2-a7b0-6dba89649594")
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
            'editlist
            '
            resources.ApplyResources(Me.editlist, "editlist")
            Me.editlist.Name = "editlist"
            '
            'ctxCombo
            '
            Me.ctxCombo.CommandManager = Me.CommandManager
            Me.ctxCombo.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.editlist1})
            resources.ApplyResources(Me.ctxCombo, "ctxCombo")
            '
            'editlist1
            '
            resources.ApplyResources(Me.editlist1, "editlist1")
            Me.editlist1.Name = "editlist1"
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
            'cmbComboBox
            '
            Me.CommandManager.SetContextMenu(Me.cmbComboBox, Me.ctxCombo)
            Me.cmbComboBox.DataColumn = ""
            Me.cmbComboBox.DataTable = ""
            Me.cmbComboBox.DisplayColum = ""
            Me.cmbComboBox.DisplaySource = Quavitix.CERP.LibControls.DBComboBox.DisplaySources.DataObject
            Me.cmbComboBox.DisplayTable = ""
            Me.cmbComboBox.DisplayValue = ""
            resources.ApplyResources(Me.cmbComboBox, "cmbComboBox")
            Me.cmbComboBox.Name = "cmbComboBox"
            Me.cmbComboBox.OpenDropDownOnKeyDown = False
            Me.cmbComboBox.RejectNotInList = False
            Me.cmbComboBox.SuppressMaxLength = False
            '
            'delete_item1
            '
            resources.ApplyResources(Me.delete_item1, "delete_item1")
            Me.delete_item1.Name = "delete_item1"
            '
            'IntelligentComboBox
            '
            resources.ApplyResources(Me, "$this")
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.Transparent
            Me.Controls.Add(Me.cmbComboBox)
            Me.Controls.Add(Me.LeftRebar1)
            Me.Controls.Add(Me.RightRebar1)
            Me.Controls.Add(Me.TopRebar1)
            Me.Controls.Add(Me.BottomRebar1)
            Me.Name = "IntelligentComboBox"
            CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctxCombo, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
        Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
        Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
        Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
        Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
        Friend WithEvents delete_item1 As Janus.Windows.UI.CommandBars.UICommand
        Friend WithEvents editlist As Janus.Windows.UI.CommandBars.UICommand
        Friend WithEvents ctxCombo As Janus.Windows.UI.CommandBars.UIContextMenu
        Friend WithEvents editlist1 As Janus.Windows.UI.CommandBars.UICommand
        Public WithEvents cmbComboBox As Quavitix.CERP.LibControls.DBComboBox

    End Class

End Namespace
