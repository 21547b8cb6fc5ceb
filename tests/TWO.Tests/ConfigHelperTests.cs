/*
 * Exercises the ConfigHelper XML configuration calls against a throwaway file. Each test gets its
 * own file from NewConfig, so tests share no state. The tests read values by a chain of element
 * names or by a slash path, write plain and encrypted values, and add, replace, check and delete
 * nodes. Failures are checked by exception type and by exact message text.
 */
using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using TWO.Xml;
using Xunit;

public class ConfigHelperTests
{
    /// <summary>
    /// The file always holds Client='Sample' and Version='1.0'. Only the returned ConfigFileInfo
    /// takes the arguments, so passing other values makes the two disagree in the VerifyConfig
    /// test.
    /// </summary>
    static ConfigFileInfo NewConfig(string client = "Sample", string version = "1.0")
    {
        var file = Path.GetTempFileName();
        File.WriteAllText(file, "<Config Client='Sample' Version='1.0'><Settings><Server>TWOCOMPANY</Server></Settings>"
            + "<TWO><Company><Database>TWO</Database></Company></TWO><Mail><To>a@example.com</To><To>b@example.com</To></Mail></Config>");
        return new ConfigFileInfo { ConfigFile = file, Client = client, Version = version };
    }

    [Fact]
    public void T1_ReadsAndWritesValues()
    {
        var cfg = NewConfig();
        Assert.True(ConfigHelper.VerifyConfig(cfg));
        // The names walk down from the root, TWO then Company then Database. False reads the
        // stored text as it is.
        Assert.Equal("TWO", ConfigHelper.GetConfigInfo(cfg, "TWO", "Company", "Database", false));
        ConfigHelper.WriteConfigInfoNew(cfg, "Settings", "Server", "OTHER", false);
        Assert.Equal("OTHER", ConfigHelper.GetConfigInfo(cfg, "Settings", "Server", false));
        // The slash path reaches the same element as the name chain, so both reading styles must
        // see the value that was just written to the file.
        Assert.Equal("OTHER", ConfigHelper.GetElementValue(cfg, "Settings/Server", false));
    }

    [Fact]
    public void EncryptedValue_RoundTripsAndIsStoredEncrypted()
    {
        var cfg = NewConfig();
        ConfigHelper.WriteConfigInfoNew(cfg, "Settings", "Password", "s3cret", true);
        // Read with false, the stored text must differ from the plain value, which shows that
        // writing with true stored it encrypted; reading with true must give the plain value back.
        Assert.NotEqual("s3cret", ConfigHelper.GetConfigInfo(cfg, "Settings", "Password", false));
        Assert.Equal("s3cret", ConfigHelper.GetConfigInfo(cfg, "Settings", "Password", true));
        Assert.Equal("s3cret", ConfigHelper.GetElementValue(cfg, "Settings/Password", true));
    }

    [Theory]
    [InlineData("Other", "1.0")]
    [InlineData("Sample", "2.0")]
    public void VerifyConfig_RejectsAnotherClientOrVersion(string client, string version)
    {
        var ex = Assert.Throws<ApplicationException>(() => ConfigHelper.VerifyConfig(NewConfig(client, version)));
        Assert.Equal("The Config file is not the correct structure.", ex.Message);
    }

    [Fact]
    public void MissingElement_NamesElementAndParent()
    {
        // A missing element is expected as a NullReferenceException rather than a null result. Its
        // message is compared in full, double space included.
        var ex = Assert.Throws<NullReferenceException>(() => ConfigHelper.GetConfigInfo(NewConfig(), "Settings", "Nope", false));
        Assert.Equal("Nope Element not found in Config.Xml.  Expected to find in parent:<Settings>", ex.Message);
    }

    [Fact]
    public void T2_EditsNodesAndReadsMailAddresses()
    {
        var cfg = NewConfig();
        Assert.False(ConfigHelper.ExistsConfigInfoNode(cfg, "Mail", "Cc"));
        ConfigHelper.CreateConfigInfoNode(cfg, "Mail", "Cc");
        Assert.True(ConfigHelper.ExistsConfigInfoNode(cfg, "Mail/Cc"));
        ConfigHelper.WriteConfigInfoNode(cfg, "Settings", "Server", new XElement("Server", "NEW"));
        Assert.Equal("NEW", ConfigHelper.GetElementValue(cfg, "Settings/Server", false));
        ConfigHelper.DeleteConfigInfoNodeEntry(cfg, "Mail/To", "b@example.com");
        ConfigHelper.DeleteConfigInfoNode(cfg, "TWO");
        Assert.False(ConfigHelper.ExistsConfigInfoNode(cfg, "TWO"));
        // Reading with only a parent name yields the Mail element, and CreateAddressCollection is
        // expected to turn its remaining To children into addresses.
        var mail = ConfigHelper.GetConfigInfo(cfg, "Mail").CreateAddressCollection("To");
        Assert.Equal(new[] { "a@example.com" }, mail.Select(m => m.Address));
    }
}
