' Records a desktop notification for a user by calling a stored procedure on the content database,
' doing nothing unless that database reports Connected and, when suppressSelfMessage is set, the
' recipient differs from the signed-in user.
Imports Quavitix.CERP.LibSystem

Public Class NotifyHelper

  Public Shared Sub Notify(key As String, title As String, message As String, username As String, Optional objecttype As String = "", Optional objectid As Integer = 0, Optional suppressSelfMessage As Boolean = False)
    ' Hinweis nur an lokale Datenbank senden
    If CERPApplication.Instance.ContentDatabase.ServerStatus = LibDatabase.Sql.CERPSqlDatabase.ServerState.Connected Then
      If suppressSelfMessage Then
        If Conv.ToStringLT(CERPApplication.Instance.UserInfo.UserSystemName) = Conv.ToStringLT(username) Then Exit Sub
      End If
      ' Argument order follows the procedure's parameters: timestamp, recipient, key, title,
      ' message, object type, object id.
      CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_desktopnotification", New Object() {Date.Now, username, key, title, message, objecttype, objectid})
    End If
  End Sub

End Class
