' Passes one database to each control that Util.GetAllControls returns for a container and that
' implements IUseDatabase, so that, for example, IntelligentEditBox loads its list.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql

Namespace CERP.LibControls
Public Class UtilControls
    Public Shared Sub InitializeDatabaseControls(ByVal parentContainer As Object, ByVal database As CERPSqlDatabase)
        For Each c As Control In Util.GetAllControls(parentContainer)
            If TypeOf (c) Is IUseDatabase Then
                CType(c, IUseDatabase).InitializeDatabase(database)
            End If
        Next

    End Sub
End Class
End Namespace
