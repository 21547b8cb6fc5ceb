using System;
using System.Data.Linq;
using System.Security;

using TWO.Authentication;
using TWO.Data;

namespace TWO.Connection
{
    /// <summary>
    /// The host's connection: Server is an ODBC DSN name, resolved through the registry by Connectivity.
    /// </summary>
    public class Connection : IConnection, IDisposable, ICloneable
    {
        public SecureString Password { get; set; }
        public String User { get; set; }
        public Int32 ErrNumber { get; set; }
        public SecureString SecuredConnectionString { get; set; }
        public String Server { get; set; }
        public String ConnStr { get; set; }
        public String Database { get; set; }
        public String SysDatabase { get; set; }

        /// <summary>
        /// The connection this one works through; setting it takes over its server, login and database.
        /// </summary>
        public Connection ConnCls
        {
            get { return this; }
            set
            {
                Server = value.Server;
                User = value.User;
                Password = value.Password;
                Database = value.Database;
                SysDatabase = value.SysDatabase;
                ConnStr = value.ConnStr;
                SecuredConnectionString = value.SecuredConnectionString;
            }
        }

        /// <summary>
        /// Builds the secured connection string for this connection's DSN and database.
        /// </summary>
        public void Init()
        {
            SecuredConnectionString = this.CreateSecuredConnectionString(Database);
            ConnStr = SecuredConnectionString.CreateUnsecureConnectionString();
            ErrNumber = 0;
        }

        /// <summary>
        /// Points the context's connection at this connection's server and database.
        /// </summary>
        public void dbConnect(DataContext db)
        {
            var connClass = Connectivity.LoadConnStr(Connectivity.GetConnectStrFromDsn(Server, User, Password, Database, false), Password, Database, db);
            ErrNumber = connClass.ErrNumber;
            if (connClass.ErrNumber != 0) throw new Exception(connClass.ErrMessage);
            SecuredConnectionString = connClass.SecuredConnectionString;
            ConnStr = connClass.ConnStr;
        }

        /// <summary>
        /// Connects the context unless its connection is open already.
        /// </summary>
        public void CheckConnection(DataContext db)
        {
            if (db.Connection.State != System.Data.ConnectionState.Open) dbConnect(db);
        }

        public object Clone()
        {
            return MemberwiseClone();
        }

        public String HelpVersion()
        {
            return GetType().Assembly.GetName().Version.ToString();
        }

        public void Dispose()
        {
            SecuredConnectionString = null;
            ConnStr = null;
        }
    }
}
