Imports System.Windows.Forms

''' <summary>
''' The running application. The program sets Instance at its start; the library reaches the
''' application's databases, main window and settings through it.
''' </summary>
Public Class CERPApplication

    Public Shared Property Instance As ICERPApplication

    ''' <summary>
    ''' The loaded add-ins. Empty when the program loads none.
    ''' </summary>
    Public Shared ReadOnly Property Addins As New List(Of AddInMaster)

    ''' <summary>
    ''' The folder name below the user's local application data folder, created when create is True.
    ''' </summary>
    Public Shared Function GetLocalApplicationFolder(ByVal name As String, Optional ByVal create As Boolean = True, Optional ByVal common As Boolean = False) As String
        Dim root As String = System.Environment.GetFolderPath(If(common, System.Environment.SpecialFolder.CommonApplicationData, System.Environment.SpecialFolder.LocalApplicationData))
        Dim path As String = IO.Path.Combine(root, If(Instance Is Nothing, "CERP", Instance.ApplicationShortName), name)
        If create AndAlso Not IO.Directory.Exists(path) Then IO.Directory.CreateDirectory(path)
        Return path
    End Function

    ''' <summary>
    ''' Registers the target with the window: when the window is closed, the target updates its content.
    ''' </summary>
    Public Shared Sub WaitForUpdate(ByVal window As Form, ByVal target As LibSystem.IContentUpdatable)
        AddHandler window.FormClosed, Sub() target.ContentUpdate()
    End Sub

    ''' <summary>
    ''' Updates the content of the open windows of the application, leaving out the sender.
    ''' </summary>
    Public Shared Sub UpdateWindows(ByVal sender As Form, ByVal updateContent As Boolean, ByVal includeSender As Boolean)
        If Not updateContent Then Return
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If (includeSender OrElse f IsNot sender) AndAlso TypeOf f Is LibSystem.IContentUpdatable Then CType(f, LibSystem.IContentUpdatable).ContentUpdate()
        Next
    End Sub

End Class

''' <summary>
''' The user who is logged on to the application.
''' </summary>
Public Class UserInfo
    Public Property ID As Integer
    Public Property UserSystemName As String = ""
    Public Property UsernameFull As String = ""
End Class

Public Class ApplicationSettingsTypes

    Public Enum SaveResult
        Save_OK = 0
        Save_OK_Preload = 1
        Save_Error = 2
    End Enum

    <Flags()>
    Public Enum Rights
        AllowToRead = 1
        AllowToChange = 2
    End Enum

End Class
