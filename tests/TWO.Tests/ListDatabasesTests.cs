using System;
using TWO.Data;
using Xunit;

public class ListDatabasesTests
{
    // Needs the SQL Server stand-in (stubs/start-services, which ./run test calls).
    [Fact]
    public void T5_ListsTheServersDatabases()
    {
        var port = Environment.GetEnvironmentVariable("SQLSERVER_PORT") ?? "1433";
        var databases = Connectivity.ListDatabases($"Data Source=127.0.0.1,{port};Initial Catalog=TWO;User ID=sa;Password=host");
        Assert.Contains("TWO", databases);
        Assert.Contains("DYNAMICS", databases);
    }
}
