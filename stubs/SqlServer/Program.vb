' Stand-in for SQL Server that hands on to MariaDB: listens on 127.0.0.1 (port from SqlServer.settings beside it)
' and serves each TDS connection of SqlClient on a MariaDB connection of its own.
Imports System.Net
Imports System.Net.Sockets

Module Program
    Private ReadOnly Settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public LogSql As Boolean

    Function Setting(key As String, fallback As String) As String
        Dim v As String = Nothing
        Return If(Settings.TryGetValue(key, v) AndAlso v <> "", v, fallback)
    End Function

    Sub Main()
        Dim file = Path.Combine(AppContext.BaseDirectory, "SqlServer.settings")
        If IO.File.Exists(file) Then
            For Each line In IO.File.ReadAllLines(file)
                Dim k = line.IndexOf("="c)
                If k > 0 AndAlso Not line.TrimStart().StartsWith("#") Then Settings(line.Substring(0, k).Trim()) = line.Substring(k + 1).Trim()
            Next
        End If
        Dim port = CInt(Setting("Port", "1433"))
        LogSql = Setting("Log", "0") = "1"
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, handing on to MariaDB ({Setting("MariaDB", "Server=127.0.0.1;Port=3306")})")
        Do
            Dim c = listener.AcceptTcpClient()
            c.NoDelay = True
            Dim s As New Session(c)
            Dim t As New Threading.Thread(AddressOf s.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module
