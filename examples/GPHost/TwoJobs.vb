' The TWO jobs: T1 config values, T2 config nodes, T3 connection strings,
' T4 ODBC data sources, T6 LINQ helpers. The config jobs take FILE CLIENT VERSION first.
Imports System.IO
Imports System.Transactions
Imports TWO.Authentication
Imports TWO.Data
Imports TWO.Xml

Public Module TwoJobs

    Private Function ConfigInfo(args As String()) As ConfigFileInfo
        Return New ConfigFileInfo With {.ConfigFile = args(0), .Client = args(1), .Version = args(2)}
    End Function

    ''' <summary>T1 FILE CLIENT VERSION verify | get PARENT PARM [enc] | company CO PARENT PARM [enc] | xpath XPATH [enc] | write PARENT PARM VALUE [enc]</summary>
    Public Sub T1(args As String())
        Dim cfg = ConfigInfo(args)
        Dim enc = args.Last() = "enc"
        Select Case args(3)
            Case "verify"
                Console.WriteLine("VerifyConfig = " & ConfigHelper.VerifyConfig(cfg))
            Case "get"
                Console.WriteLine(args(5) & " = " & ConfigHelper.GetConfigInfo(cfg, args(4), args(5), enc))
            Case "company"
                Console.WriteLine(args(6) & " = " & ConfigHelper.GetConfigInfo(cfg, args(4), args(5), args(6), enc))
            Case "xpath"
                Console.WriteLine(args(4) & " = " & ConfigHelper.GetElementValue(cfg, args(4), enc))
            Case "write"
                ConfigHelper.WriteConfigInfoNew(cfg, args(4), args(5), args(6), enc)
                Console.WriteLine("stored: " & ConfigHelper.GetConfigInfo(cfg, args(4), args(5), False))
                Console.WriteLine("read:   " & ConfigHelper.GetConfigInfo(cfg, args(4), args(5), enc))
        End Select
    End Sub

    ''' <summary>T2 FILE CLIENT VERSION exists PARENT CHILD | existsx XPATH | create PARENT CHILD | createx XPATH XML | write PARENT PARM XML | writex XPATH XML | delete XPATH | entry XPATH VALUE | mail XPATH PARM</summary>
    Public Sub T2(args As String())
        Dim cfg = ConfigInfo(args)
        Select Case args(3)
            Case "exists" : Console.WriteLine("exists = " & ConfigHelper.ExistsConfigInfoNode(cfg, args(4), args(5)))
            Case "existsx" : Console.WriteLine("exists = " & ConfigHelper.ExistsConfigInfoNode(cfg, args(4)))
            Case "create" : ConfigHelper.CreateConfigInfoNode(cfg, args(4), args(5))
            Case "createx" : ConfigHelper.CreateConfigInfoNode(cfg, args(4), XElement.Parse(args(5)))
            Case "write" : ConfigHelper.WriteConfigInfoNode(cfg, args(4), args(5), XElement.Parse(args(6)))
            Case "writex" : ConfigHelper.WriteConfigInfoNode(cfg, args(4), XElement.Parse(args(5)))
            Case "delete" : ConfigHelper.DeleteConfigInfoNode(cfg, args(4))
            Case "entry" : ConfigHelper.DeleteConfigInfoNodeEntry(cfg, args(4), args(5))
            Case "mail"
                For Each address In ConfigHelper.GetConfigInfo(cfg, args(4)).CreateAddressCollection(args(5))
                    Console.WriteLine("address: " & address.Address)
                Next
                Return
        End Select
        If args(3).StartsWith("exists") Then Return
        Console.WriteLine(File.ReadAllText(cfg.ConfigFile))
    End Sub

    ''' <summary>T3 [DSN] [DATABASE] [NEWDATABASE]: connection strings for the host's login, Server taken as a DSN.</summary>
    Public Sub T3(args As String())
        Dim conn = HostConnection()
        Dim dsn = If(args.Length > 0, args(0), conn.Server)
        Dim db = If(args.Length > 1, args(1), conn.Database)
        Dim newDb = If(args.Length > 2, args(2), "DYNAMICS")
        Console.WriteLine("DSN " & dsn & " -> server " & String.Join(",", Connectivity.GetDSNs(dsn)))
        Dim fromDsn = Connectivity.GetConnectStrFromDsn(dsn, conn.User, conn.Password, db, False)
        Console.WriteLine("GetConnectStrFromDsn:      " & fromDsn)
        Console.WriteLine("CreateConnectionString:    " & Connectivity.CreateConnectionString(dsn, conn.User, conn.Password, db, True))
        Console.WriteLine("BuildSqlConnection:        " & Connectivity.BuildSqlConnection(dsn, conn.User, conn.Password, db).ConnectionString)
        Dim loaded = Connectivity.LoadConnStr(fromDsn, conn.Password, db)
        Dump("LoadConnStr (no DataContext)", loaded)
        Dump("LoadConnStr (DataContext test)", Connectivity.LoadConnStr(fromDsn, conn.Password, db, New System.Data.Linq.DataContext(New SqlClient.SqlConnection())))
        Dim withPwd = Connectivity.ConnectionStringAddPassword(Security.ConvertToSecureString(fromDsn), conn.Password)
        Console.WriteLine("ConnectionStringAddPassword: " & Security.ConvertToUnsecureString(withPwd))
        Dim switched = Connectivity.ConnectionStringDBSwitch(withPwd, newDb)
        Console.WriteLine("ConnectionStringDBSwitch:  " & Security.ConvertToUnsecureString(switched))
        Console.WriteLine("GetDatabaseFromConnStr:    " & Connectivity.GetDatabaseFromConnStr(switched))
        Console.WriteLine("GetDSNFromConnectionString: " & Connectivity.GetDSNFromConnectionString(fromDsn))
        conn.Server = dsn : conn.Database = db
        conn.Init()
        Console.WriteLine("Connection.Init ConnStr:   " & conn.ConnStr)
    End Sub

    ''' <summary>T4: the ODBC system data sources unixODBC knows (ODBCSYSINI names the folder of odbc.ini).</summary>
    Public Sub T4(args As String())
        For Each source In Connectivity.ListODBCsources()
            Console.WriteLine(source.Key & " = " & source.Value)
        Next
    End Sub

    ''' <summary>T6 [PRESERVED...]: copies the host connection's same-named properties onto a ConnClass, then opens a transaction scope.</summary>
    Public Sub T6(args As String())
        Dim conn = HostConnection()
        Dim target As New TWO.Connection.ConnClass With {.Database = "kept", .User = "kept"}
        Dim failed = conn.CopyTo(target, args.ToList())
        Dump("CopyTo ConnClass (preserved: " & String.Join(",", args) & ")", target)
        Console.WriteLine("failed: " & String.Join(",", failed))
        Using scope = conn.CreateTransactionScope()
            Console.WriteLine("Transaction: " & Transaction.Current.IsolationLevel.ToString())
            scope.Complete()
        End Using
    End Sub

End Module
