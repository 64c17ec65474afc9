' Stand-in for SQL Server: starts the TDS listener over a new SQLite database.
' Usage: SqlServerStandIn.exe <port> <database file or :memory:> [script.sql ...]
Imports System.IO
Imports System.Threading

Module Program

    Sub Main(args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServerStandIn.exe <port> <database file or :memory:> [script.sql ...]")
            Environment.Exit(2)
        End If
        Dim database As New SqliteBackend(args(1))
        For Each script In args.Skip(2)
            database.RunScript(File.ReadAllText(script))
        Next
        Dim server As New TdsServer(CInt(args(0)), database)
        server.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & server.Port)
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
