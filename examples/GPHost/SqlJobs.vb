' The SQL Server job: T5 lists the databases on the host's SQL Server (the stand-in in stubs/SqlServer).

Public Module SqlJobs

    ''' <summary>T5 [CONNECTIONSTRING]: the databases on the server; by default the host's (its DSN's server, its login).</summary>
    Public Sub T5(args As String())
        Dim conn = HostConnection()
        Dim connStr = If(args.Length > 0, args(0), TWO.Data.Connectivity.BuildSqlConnection(conn.Server, conn.User, conn.Password, conn.Database).ConnectionString)
        For Each name In TWO.Data.Connectivity.ListDatabases(connStr)
            Console.WriteLine("database: " & name)
        Next
    End Sub

End Module
