Namespace CERP.LibControls
    Partial Class EditBoxChooser

        ''' <summary>
        ''' Required designer variable.
        ''' </summary>
        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' Clean up any resources being used.
        ''' </summary>
        ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            MyBase.Dispose(disposing)

            RemoveHandler Me.TextBox.GotFocus, AddressOf Me.TextBoxGotFocus

            If Me.CommandManager IsNot Nothing Then Me.CommandManager.Dispose()
            If disposing AndAlso Me.components IsNot Nothing Then Me.components.Dispose()
        End Sub

#Region "Designer Generated Code"

        ''' <summary>
        ''' Required method for Designer support - do not modify
        ''' the contents of this method with the code editor.
        ''' </summary>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditBoxChooser))
            Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
            Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
            Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
            Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
            Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
            Me.JanusSuperTip = New Janus.Windows.Common.JanusSuperTip(Me.components)
            CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'CommandManager
            '
            Me.CommandManager.BottomRebar = Me.BottomRebar1
            Me.CommandManager.ContainerControl = Me
            Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
            Me.CommandManager.Id = New System.Guid("140e1c97-b97f-467e-b014-7b27551bfcc1")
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
            'JanusSuperTip
            '
            Me.JanusSuperTip.AutoPopDelay = 2000
            Me.JanusSuperTip.ImageList = Nothing
            '
            'EditBoxChooser
            '
            Me.Controls.Add(Me.LeftRebar1)
            Me.Controls.Add(Me.RightRebar1)
            Me.Controls.Add(Me.TopRebar1)
            Me.Controls.Add(Me.BottomRebar1)
            CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
#End Region
        Public WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
        Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
        Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
        Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
        Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
        Friend WithEvents JanusSuperTip As Janus.Windows.Common.JanusSuperTip
    End Class
End Namespace
