' Stand-in for Microsoft's SQL Server Management Objects (Microsoft.SqlServer.Management.Smo and .Common).
' The real package needs Microsoft.Data.SqlClient (native SNI on .NET Framework) and packages the registry
' does not serve, so this one writes the backup with BACKUP DATABASE through the project's own SqlConnection.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Namespace Microsoft.SqlServer.Management.Common
    Public Class ServerConnection
        Public ReadOnly Property SqlConnectionObject As SqlConnection
        Public Sub New(sqlConnection As SqlConnection)
            SqlConnectionObject = sqlConnection
        End Sub
        Public ReadOnly Property DatabaseName As String
            Get
                Return SqlConnectionObject.Database
            End Get
        End Property
    End Class

    Public Class ServerMessageEventArgs
        Inherits EventArgs
        Public ReadOnly Property [Error] As SqlError
        Public Sub New(err As SqlError)
            [Error] = err
        End Sub
    End Class
    Public Delegate Sub ServerMessageEventHandler(sender As Object, e As ServerMessageEventArgs)
End Namespace

Namespace Microsoft.SqlServer.Management.Smo
    Public Class Server
        Public ReadOnly Property ConnectionContext As Common.ServerConnection
        Public Sub New(serverConnection As Common.ServerConnection)
            ConnectionContext = serverConnection
        End Sub
    End Class

    Public Enum DeviceType
        LogicalDevice = 0
        Tape = 1
        File = 2
        Pipe = 3
        VirtualDevice = 4
        Url = 5
    End Enum

    Public Enum BackupActionType
        Database = 0
        Files = 1
        Log = 2
    End Enum

    Public Class BackupDeviceItem
        Public Property Name As String
        Public Property DeviceType As DeviceType
    End Class

    Public Class BackupDeviceList
        Inherits List(Of BackupDeviceItem)
        Public Sub AddDevice(name As String, deviceType As DeviceType)
            Add(New BackupDeviceItem With {.Name = name, .DeviceType = deviceType})
        End Sub
    End Class

    Public Class PercentCompleteEventArgs
        Inherits Common.ServerMessageEventArgs
        Public ReadOnly Property Percent As Integer
        Public ReadOnly Property Message As String
        Public Sub New(err As SqlError, percent As Integer)
            MyBase.New(err)
            Me.Percent = percent
            Message = err.Message
        End Sub
    End Class
    Public Delegate Sub PercentCompleteEventHandler(sender As Object, e As PercentCompleteEventArgs)

    Public Class Backup
        Public Property Database As String
        Public Property Action As BackupActionType
        Public Property Checksum As Boolean
        Public Property Initialize As Boolean
        Public Property PercentCompleteNotification As Integer = 10
        Public ReadOnly Property Devices As New BackupDeviceList
        Public Event PercentComplete As PercentCompleteEventHandler
        Public Event Complete As Common.ServerMessageEventHandler

        ''' <summary>
        ''' Runs BACKUP DATABASE/LOG on the server's connection; the server's "n percent processed"
        ''' messages raise PercentComplete, its last message raises Complete.
        ''' </summary>
        Public Sub SqlBackup(srv As Server)
            Dim con = srv.ConnectionContext.SqlConnectionObject
            If con.State <> ConnectionState.Open Then con.Open()
            Dim last As SqlError = Nothing
            Dim handler As SqlInfoMessageEventHandler =
                Sub(s, e)
                    For Each er As SqlError In e.Errors
                        last = er
                        Dim m = Regex.Match(er.Message, "^\s*(\d+) percent processed")
                        If m.Success Then RaiseEvent PercentComplete(Me, New PercentCompleteEventArgs(er, CInt(m.Groups(1).Value)))
                    Next
                End Sub
            AddHandler con.InfoMessage, handler
            Try
                Using cmd = con.CreateCommand()
                    Dim targets As New List(Of String)
                    For i = 0 To Devices.Count - 1
                        ' Every device that is not a logical device becomes DISK = name. So Tape,
                        ' Pipe, VirtualDevice and Url items all go to a disk file in this stub,
                        ' whereas SMO writes TAPE = or URL = for those device types.
                        targets.Add(If(Devices(i).DeviceType = DeviceType.LogicalDevice, "@d" & i, "DISK = @d" & i))
                        cmd.Parameters.AddWithValue("@d" & i, Devices(i).Name)
                    Next
                    Dim opts As New List(Of String)
                    If Checksum Then opts.Add("CHECKSUM")
                    If Initialize Then opts.Add("INIT")
                    If PercentCompleteNotification > 0 Then opts.Add("STATS = " & PercentCompleteNotification)
                    ' In this stub, BackupActionType.Files gives a plain full BACKUP DATABASE with
                    ' no FILE or FILEGROUP clause. SMO, for that action, backs up only the files
                    ' and filegroups it is given.
                    cmd.CommandText = "BACKUP " & If(Action = BackupActionType.Log, "LOG", "DATABASE") & " [" & Database.Replace("]", "]]") & "] TO " &
                        String.Join(", ", targets) & If(opts.Count > 0, " WITH " & String.Join(", ", opts), "")
                    cmd.CommandTimeout = 0
                    cmd.ExecuteNonQuery()
                End Using
            Finally
                RemoveHandler con.InfoMessage, handler
            End Try
            If last IsNot Nothing Then RaiseEvent Complete(Me, New Common.ServerMessageEventArgs(last))
        End Sub
    End Class
End Namespace
