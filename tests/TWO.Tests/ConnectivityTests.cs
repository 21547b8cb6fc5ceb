/*
 * Tests the Connectivity helpers and the Connection class against a DSN that HostConnection
 * registers under the current user's ODBC.INI registry key. Connection therefore names the DSN,
 * not the host. The expected strings show the registered server upper-cased and placed into SQL
 * connection strings, with the secure password appearing where a builder receives it. T4 instead
 * points ODBCSYSINI at a temporary odbc.ini, and T6 checks property copying and the isolation
 * level of the transaction scope.
 */
using System;
using System.IO;
using System.Transactions;
using Microsoft.Win32;
using TWO.Authentication;
using TWO.Connection;
using TWO.Data;
using Xunit;

public class ConnectivityTests
{
    static Connection HostConnection()
    {
        // The key is written on every call, so no test depends on another having run first. The
        // port suffix ,1433 is carried unchanged into every expected string.
        using (var key = Registry.CurrentUser.CreateSubKey(@"Software\ODBC\ODBC.INI\TESTDSN"))
            key.SetValue("Server", "dbhost,1433");
        return new Connection { Server = "TESTDSN", User = "sa", Password = "pw".ConvertToSecureString(), Database = "TWO" };
    }

    [Fact]
    public void T3_BuildsConnectionStringsFromDsn()
    {
        var conn = HostConnection();
        Assert.Equal("DBHOST,1433", Connectivity.GetDSNs("TESTDSN")[0]);
        var sql = Connectivity.BuildSqlConnection(conn.Server, conn.User, conn.Password, conn.Database);
        Assert.Equal("Data Source=DBHOST,1433;Initial Catalog=TWO;Integrated Security=False;User ID=sa;Password=pw", sql.ConnectionString);
        Assert.Contains("Password=pw", Connectivity.CreateConnectionString(conn.Server, conn.User, conn.Password, conn.Database, false));
        var loaded = Connectivity.LoadConnStr(sql.ConnectionString, conn.Password, "TWO");
        // An ErrNumber of 0 means LoadConnStr reported no error for this string and password.
        Assert.Equal(0, loaded.ErrNumber);
        var switched = sql.ConnectionString.ConvertToSecureString().ConnectionStringDBSwitch("DYNAMICS");
        Assert.Equal("DYNAMICS", switched.GetDatabaseFromConnStr());
        conn.Init();
        // After Init, ConnStr ends with an empty Password=, unlike the string from
        // BuildSqlConnection, although the same secure password was set.
        Assert.Equal("Data Source=DBHOST,1433;Initial Catalog=TWO;Integrated Security=False;User ID=sa;Password=", conn.ConnStr);
    }

    [Fact]
    public void DsnAbsentFromRegistry_GivesEmptyServer()
    {
        // An unknown DSN gives one empty entry rather than an empty array, and that empty server
        // passes straight through to Data Source=.
        Assert.Equal(new[] { "" }, Connectivity.GetDSNs("NOSUCHDSN"));
        Assert.StartsWith("Data Source=;", Connectivity.GetConnectStrFromDsn("NOSUCHDSN", "sa", null));
    }

    [Fact]
    public void T4_ListsOdbcSources()
    {
        var dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName;
        File.WriteAllText(Path.Combine(dir, "odbc.ini"), "[TESTDSN]\nDriver = SQL Server\n");
        Environment.SetEnvironmentVariable("ODBCSYSINI", dir);
        Assert.Equal("SQL Server", Connectivity.ListODBCsources()["TESTDSN"]);
    }

    [Fact]
    public void T6_CopiesPropertiesAndOpensTransaction()
    {
        var conn = HostConnection();
        var target = new ConnClass { User = "kept" };
        // Names in the list are left out of the copy, so target keeps its User while Server and
        // Database come from conn. An empty return is expected for this copy.
        Assert.Empty(conn.CopyTo(target, new System.Collections.Generic.List<string> { "User" }));
        Assert.Equal(new[] { "TESTDSN", "kept", "TWO" }, new[] { target.Server, target.User, target.Database });
        using (var scope = conn.CreateTransactionScope())
            Assert.Equal(IsolationLevel.ReadCommitted, Transaction.Current.IsolationLevel);
    }
}
