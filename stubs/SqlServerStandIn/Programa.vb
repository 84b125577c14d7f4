' Stand-in for SQL Server (not SQL Server itself): listens on 127.0.0.1 at the port of standin.json,
' speaks the part of TDS that the program's System.Data.SqlClient uses and hands every request to
' MariaDB through MySqlConnector. It holds no procedure logic of its own.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.Json
Imports System.Threading

Module Programa

    Sub Main(args As String())
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Dim ajustes = JsonDocument.Parse(File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "standin.json"))).RootElement
        Dim puerto = ajustes.GetProperty("Puerto").GetInt32()
        Dim cadenaMariaDb = ajustes.GetProperty("MariaDb").GetString()

        Dim escucha As New TcpListener(IPAddress.Loopback, puerto)
        escucha.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & puerto)
        Do
            Dim cliente = escucha.AcceptTcpClient()
            Dim hilo As New Thread(Sub() Call New SesionTds(cliente, cadenaMariaDb).Atiende())
            hilo.IsBackground = True
            hilo.Start()
        Loop
    End Sub

End Module
