' Stand-in for SQL Server, which can't be had here. It listens on 127.0.0.1 only, on the port given
' on its command line or in SQLSERVER_STANDIN_PORT (default 1433), speaks enough TDS 7.4 for Mono's
' SqlClient (prelogin without encryption, login, SQL batch, RPC for stored procedures, errors) and
' hands each statement and stored-procedure call to MariaDB through ODBC, logging in there with the
' SQL login's own user, password and database. MARIADB_ODBC overrides the driver part of the ODBC
' connection string.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program

    Sub Main(ByVal Args() As String)
        Dim Port As Integer = 1433
        If Args.Length > 0 Then
            Port = CInt(Args(0))
        ElseIf Environment.GetEnvironmentVariable("SQLSERVER_STANDIN_PORT") <> "" Then
            Port = CInt(Environment.GetEnvironmentVariable("SQLSERVER_STANDIN_PORT"))
        End If
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:{0}", Port)
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Dim Worker As New Thread(Sub() RunSession(Client)) With {.IsBackground = True}
            Worker.Start()
        Loop
    End Sub

    Private Sub RunSession(ByVal Client As TcpClient)
        Using Client
            Try
                Dim Session As New TdsSession(Client.GetStream())
                Session.Run()
            Catch ex As Exception
                Console.Error.WriteLine("session ended: " & ex.Message)
            End Try
        End Using
    End Sub

End Module
