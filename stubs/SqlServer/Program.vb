' Stand-in for SQL Server: a TDS front end to PostgreSQL. It listens on 127.0.0.1, speaks the client side of
' Microsoft's MS-TDS protocol (PRELOGIN, LOGIN7, SQL batches, RPC, transaction manager requests) as far as
' System.Data.SqlClient uses it, and hands the statements on to a PostgreSQL database through Npgsql.
' Settings: App.config (Port, Postgres) or the command line: --port 14330 --postgres "Host=...;Database=..."
Imports System.Configuration
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Module Program

    ''' <summary>Npgsql connection string of the PostgreSQL server; its Database is the default database.</summary>
    Public PostgresConnectionString As String

    Public Sub Main(args As String())
        Dim port As Integer = CInt(If(ConfigurationManager.AppSettings("Port"), "14330"))
        PostgresConnectionString = If(ConfigurationManager.AppSettings("Postgres"), "Host=127.0.0.1;Username=postgres;Database=postgres")
        For i = 0 To args.Length - 2
            If args(i) = "--port" Then port = CInt(args(i + 1))
            If args(i) = "--postgres" Then PostgresConnectionString = args(i + 1)
        Next
        ' PostgreSQL must answer before the port opens (this also loads Npgsql before the first login)
        Using c As New Npgsql.NpgsqlConnection(PostgresConnectionString)
            c.Open()
        End Using
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & port & " -> PostgreSQL " & PostgresConnectionString)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New TdsSession(client).Run()) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

End Module
