using System;
using System.Security;

namespace TWO.Connection
{
    /// <summary>
    /// A connection string with its parts and the outcome of building or testing it.
    /// </summary>
    public class ConnClass : IConnClass
    {
        public String Server { get; set; }
        public String ErrMessage { get; set; }
        public Int32 ErrNumber { get; set; }
        public String ConnStr { get; set; }
        public SecureString SecuredConnectionString { get; set; }
        public String Database { get; set; }
        public String SysDatabase { get; set; }
        public SecureString Password { get; set; }
        public String User { get; set; }
    }
}
