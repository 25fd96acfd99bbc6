' Stand-in for the Cake.SqlServer addin (SqlServerAliases): ExecuteSqlFile runs a script file's batches,
' split on GO lines as SQL Server's tools do, one after the other on the database through SqlClient.
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions
Imports Cake.Core

Namespace Cake.SqlServer
    Public Module SqlServerAliases
        <Extension()>
        Public Sub ExecuteSqlFile(context As ICakeContext, connectionString As String, sqlFile As Core.IO.FilePath)
            ExecuteSqlCommand(context, connectionString, System.IO.File.ReadAllText(sqlFile.FullPath))
        End Sub

        <Extension()>
        Public Sub ExecuteSqlCommand(context As ICakeContext, connectionString As String, sqlCommands As String)
            Using con As New SqlConnection(connectionString)
                con.Open()
                For Each batch In Regex.Split(sqlCommands, "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                    If batch.Trim().Length = 0 Then Continue For
                    Using cmd As New SqlCommand(batch, con)
                        cmd.CommandTimeout = 0
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
        End Sub
    End Module
End Namespace
