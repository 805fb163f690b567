' Stand-in for Microsoft SQL Server (a small TDS listener over SQLite) for running this program on Linux.
' Usage: SqlServer.exe <port> <database file> [script files...]

Module Program

    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServer.exe <port> <database file> [script files...]")
            Return 2
        End If
        Dim scripts(args.Length - 3) As String
        Array.Copy(args, 2, scripts, 0, args.Length - 2)
        Dim server As New TdsServer(Integer.Parse(args(0)), args(1), scripts)
        server.Start()
        Console.WriteLine("SqlServer listening on 127.0.0.1:" & server.Port & " with " & args(1))
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function

End Module
