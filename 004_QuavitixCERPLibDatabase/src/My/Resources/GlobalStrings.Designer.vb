Namespace My.Resources

    '''<summary>
    '''  Stark typisierte Ressourcenklasse für die globalen Zeichenfolgen dieser Bibliothek.
    '''</summary>
    Friend Class GlobalStrings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Quavitix.CERP.LibDatabase.GlobalStrings", GetType(GlobalStrings).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property yes() As String
            Get
                Return ResourceManager.GetString("yes")
            End Get
        End Property

        Friend Shared ReadOnly Property no() As String
            Get
                Return ResourceManager.GetString("no")
            End Get
        End Property
    End Class
End Namespace
