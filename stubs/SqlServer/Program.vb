' Runs the SQL Server stand-in until killed: SqlServerStandIn.exe PORT [schema.sql] [seed.sql].
' Without paths it loads schema.sql and seed.sql from its own folder.
Imports System.IO
Imports System.Threading

Module Program
    Sub Main(args As String())
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        Dim port = New TdsServer().Start(CInt(args(0)), If(args.Length > 1, args(1), Path.Combine(folder, "schema.sql")),
                                         If(args.Length > 2, args(2), Path.Combine(folder, "seed.sql")))
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
