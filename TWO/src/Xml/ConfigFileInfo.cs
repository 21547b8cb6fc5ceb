namespace TWO.Xml
{
    /// <summary>
    /// A config file and the client and version it must belong to.
    /// </summary>
    public class ConfigFileInfo
    {
        public string ConfigFile { get; set; }
        public string Client { get; set; }
        public string Version { get; set; }
    }
}
