/*
 * Builds, rewrites and checks SQL Server connection strings, carrying them mostly as SecureString
 * and turning them into plain text only for SqlConnectionStringBuilder or SqlConnection. A DSN
 * name is resolved by reading the Server value of matching ODBC.INI registry keys.
 * GetConnectStrFromDsn turns that server into a string with either integrated or SQL login,
 * CreateConnectionString settles its data source, and ConnectionStringAddPassword inserts the
 * password before BuildSqlConnection returns an unopened SqlConnection. DSNtoConnClass and
 * LoadConnStr fill a ConnClass and report through ErrNumber: 0 built or tested, 1 test failed, 2
 * setup failed and rethrown. ODBC sources and server databases can also be listed.
 */
using System;
using System.Collections.Generic;
using System.Data.Linq;
using System.Data.SqlClient;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Security;
using System.Text;

using Microsoft.Win32;

using TWO.Authentication;
using TWO.Connection;

namespace TWO.Data
{

    public static class Connectivity
    {
        /// <summary>
        /// Server is read as a DSN name, not a host. The base string uses a User key with
        /// Integrated Security=false, and the password is added afterwards, so an empty password
        /// makes ConnectionStringAddPassword throw ArgumentException.
        /// </summary>
        public static SqlConnection BuildSqlConnection(this IConnClass connCls)
        {
            var connString = CreateConnectionString(connCls.Server, connCls.User, connCls.Password, connCls.Database, true).ConvertToSecureString();
            connString = ConnectionStringAddPassword(connString, connCls.Password);

            return new SqlConnection(connString.ConvertToUnsecureString());
        }

        /// <summary>
        /// Same steps as the IConnClass overload, taking the values directly; server must be a DSN
        /// name and password must be non-empty.
        /// </summary>
        public static SqlConnection BuildSqlConnection(string server, string user, SecureString password, string database)
        {
            var connString = CreateConnectionString(server, user, password, database, true).ConvertToSecureString();
            connString = ConnectionStringAddPassword(connString, password);

            return new SqlConnection(connString.ConvertToUnsecureString());
        }

        /// <summary>
        /// Use the GetConnectStrFromDsn() instead
        /// </summary>
        [Obsolete("Use the GetConnectStrFromDsn() instead", false)]
        public static ConnClass DSNtoConnClass(string dsn, string usrID, SecureString password, string database, DataContext dbObj = null)
        {
            // Status is reported in ErrNumber. It is 0 with "Success" when dbObj opened and
            // switched database, and 0 with an untested note when dbObj is null. It is 1 when the
            // test failed, with the strings nulled but the object returned. It is 2 when building
            // failed; the exception is then rethrown and this object never reaches the caller.
            var connClass = new ConnClass();

            try
            {
                var sqlConn = new SqlConnectionStringBuilder();
                // No db is passed, so the string starts with Initial Catalog=master and Integrated
                // Security=SSPI; an unknown DSN yields an empty Data Source rather than an error.
                sqlConn.ConnectionString = GetConnectStrFromDsn(dsn, usrID, password);

                // Replaces the master catalog; a null database throws here and lands in the outer
                // catch as ErrNumber 2.
                sqlConn["Database"] = database.Trim();
                // Round trip through CreateUnsecureConnectionString blanks any password in the
                // builder before credentials are set below.
                sqlConn.ConnectionString = sqlConn.ConnectionString.ConvertToSecureString().CreateUnsecureConnectionString();

                // SQL login is set only when both a password and a user are given. A password
                // without a user leaves the integrated security taken from the DSN string.
                if (!string.IsNullOrEmpty(password.ConvertToUnsecureString()) && !string.IsNullOrEmpty(usrID))
                {
                    sqlConn["Integrated Security"] = false;
                    sqlConn.Password = password.ConvertToUnsecureString().Trim();
                    sqlConn.UserID = usrID.Trim();
                }

                sqlConn["Persist Security Info"] = false;
                // GetExecutingAssembly is the assembly holding this code, so the server sees this
                // library's name as the application.
                sqlConn["Application Name"] = Assembly.GetExecutingAssembly().GetName().Name;
                // With no password the finished string gets an explicit ";Integrated
                // Security=SSPI" suffix; otherwise it is stored as built, password included.
                if (string.IsNullOrEmpty(password.ConvertToUnsecureString()))
                {
                    connClass.SecuredConnectionString = (sqlConn.ConnectionString + ";Integrated Security=SSPI").ConvertToSecureString();
                }
                else
                    connClass.SecuredConnectionString = sqlConn.ConnectionString.ConvertToSecureString();

                // The test opens dbObj's connection with the full string, switches to the trimmed
                // database and closes it; ConnStr then keeps only the password-blanked form.
                if (dbObj != null)
                {
                    try
                    {
                        dbObj.Connection.ConnectionString = connClass.SecuredConnectionString.ConvertToUnsecureString();
                        dbObj.Connection.Open();
                        dbObj.Connection.ChangeDatabase(database.Trim());
                        connClass.Database = database.Trim();
                        connClass.ErrMessage = "Success";
                        connClass.ErrNumber = 0;
                        dbObj.Connection.Close();
                        connClass.ConnStr = connClass.SecuredConnectionString.CreateUnsecureConnectionString();
                        return connClass;
                    }
                    catch (Exception e)
                    {
                        // A failed test is reported, not thrown. ErrMessage carries the exception
                        // text plus the password-blanked string, then both connection strings are
                        // set to null.
                        connClass.ConnStr = connClass.SecuredConnectionString.CreateUnsecureConnectionString();
                        connClass.ErrMessage = e.Message + " connStr=: " + connClass.ConnStr;
                        connClass.ErrNumber = 1;
                        connClass.ConnStr = null;
                        connClass.SecuredConnectionString = null;
                        return connClass;
                    }
                }
                else
                {
                    connClass.ConnStr = connClass.SecuredConnectionString.CreateUnsecureConnectionString();
                    connClass.Database = database.Trim();
                    connClass.ErrMessage = "No database context was passed in, so connectivity could not be tested";
                    connClass.ErrNumber = 0;
                    return connClass;
                }
            }
            catch (Exception e)
            {
                // SecuredConnectionString is null if the failure came before it was assigned,
                // hence the check; after recording ErrNumber 2 the exception goes to the caller
                // instead of connClass.
                connClass.ConnStr = connClass.SecuredConnectionString != null ? connClass.SecuredConnectionString.CreateUnsecureConnectionString() : null;
                connClass.ErrMessage = e.Message + " connStr=: " + connClass.ConnStr;
                connClass.ErrNumber = 2;
                connClass.ConnStr = null;
                connClass.SecuredConnectionString = null;
                throw e;
            }
        }

        /// <summary>
        /// Same result codes and test as DSNtoConnClass, but starts from a ready connection string.
        /// It keeps that string's user id, and turns SQL authentication on whenever a password is
        /// given, with no user check and no blanking of a password already in connString.
        /// </summary>
        public static ConnClass LoadConnStr(string connString, SecureString password, string database, DataContext dbObj = null)
        {
            var connClass = new ConnClass();

            try
            {
                var sqlConn = new SqlConnectionStringBuilder();
                sqlConn.ConnectionString = connString;

                sqlConn["Database"] = database.Trim();
                if (!string.IsNullOrEmpty(password.ConvertToUnsecureString()))
                {
                    sqlConn["Integrated Security"] = false;
                    sqlConn.Password = password.ConvertToUnsecureString().Trim();
                }

                sqlConn["Persist Security Info"] = false;
                sqlConn["Application Name"] = Assembly.GetExecutingAssembly().GetName().Name;

                if (string.IsNullOrEmpty(password.ConvertToUnsecureString()))
                {
                    connClass.SecuredConnectionString = (sqlConn.ConnectionString + ";Integrated Security=SSPI").ConvertToSecureString();
                }
                else
                {
                    connClass.SecuredConnectionString = sqlConn.ConnectionString.ConvertToSecureString();
                }

                if (dbObj != null)
                {
                    try
                    {
                        dbObj.Connection.ConnectionString = connClass.SecuredConnectionString.ConvertToUnsecureString();
                        dbObj.Connection.Open();
                        dbObj.Connection.ChangeDatabase(database.Trim());
                        connClass.Database = database.Trim();
                        connClass.ErrMessage = "Success";
                        connClass.ErrNumber = 0;
                        dbObj.Connection.Close();
                        connClass.ConnStr = connClass.SecuredConnectionString.CreateUnsecureConnectionString();
                        return connClass;
                    }
                    catch (Exception e)
                    {
                        connClass.ConnStr = connClass.SecuredConnectionString.CreateUnsecureConnectionString();
                        connClass.ErrMessage = e.Message + " connStr=: " + connClass.ConnStr;
                        connClass.ErrNumber = 1;
                        connClass.ConnStr = null;
                        connClass.SecuredConnectionString = null;
                        return connClass;
                    }
                }
                else
                {
                    connClass.ConnStr = connClass.SecuredConnectionString.CreateUnsecureConnectionString();
                    connClass.Database = database.Trim();
                    connClass.ErrMessage = "No database context was passed in, so connectivity could not be tested";
                    connClass.ErrNumber = 0;
                    return connClass;
                }
            }
            catch (Exception e)
            {
                connClass.ConnStr = connClass.SecuredConnectionString != null ? connClass.SecuredConnectionString.CreateUnsecureConnectionString() : null;
                connClass.ErrMessage = e.Message + " connStr=: " + connClass.ConnStr;
                connClass.ErrNumber = 2;
                connClass.ConnStr = null;
                connClass.SecuredConnectionString = null;
                throw e;
            }
        }

        /// <summary>
        /// Parses the string and blanks Password, giving a plain-text form used for ConnStr and
        /// error messages. Empty input throws ArgumentException, as does text the builder cannot
        /// parse.
        /// </summary>
        public static string CreateUnsecureConnectionString(this SecureString connString)
        {
            if (string.IsNullOrEmpty(connString.ConvertToUnsecureString()))
                throw new ArgumentException("connString");

            var sqlConn = new SqlConnectionStringBuilder();
            sqlConn.ConnectionString = connString.ConvertToUnsecureString();
            sqlConn.Password = string.Empty;

            return sqlConn.ConnectionString;
        }

        /// <summary>
        /// Treats connCls.Server as a DSN name and builds a SQL-login string for database with
        /// connCls.User, then adds connCls.Password (empty throws ArgumentException); exceptions
        /// pass through with their stack intact.
        /// </summary>
        public static SecureString CreateSecuredConnectionString(this Connection.Connection connCls, string database)
        {
            try
            {
                var connStr = GetConnectStrFromDsn(connCls.Server, connCls.User, connCls.Password, database, false).ConvertToSecureString();

                connStr = ConnectionStringAddPassword(connStr, connCls.Password);

                return connStr;
            }
            catch
            {
                throw;
            }
        }

        /// <summary>
        /// Both inputs must be non-empty. The builder replaces any existing Password key, so
        /// calling this twice leaves only the last password.
        /// </summary>
        public static SecureString ConnectionStringAddPassword(this SecureString connString, SecureString pwd)
        {
            if (string.IsNullOrEmpty(connString.ConvertToUnsecureString()))
                throw new ArgumentException("connString");

            if (string.IsNullOrEmpty(pwd.ConvertToUnsecureString()))
                throw new ArgumentException("pwd");

            var sqlConn = new SqlConnectionStringBuilder();
            sqlConn.ConnectionString = connString.ConvertToUnsecureString();
            sqlConn.Password = pwd.ConvertToUnsecureString();

            return sqlConn.ConnectionString.ConvertToSecureString();
        }

        /// <summary>
        /// Only Initial Catalog changes; every other key, the password included, carries over.
        /// </summary>
        public static SecureString ConnectionStringDBSwitch(this SecureString connString, string newDatabase)
        {
            if (string.IsNullOrEmpty(connString.ConvertToUnsecureString()))
                throw new ArgumentException("connString");

            var sqlConn = new SqlConnectionStringBuilder();
            sqlConn.ConnectionString = connString.ConvertToUnsecureString();
            sqlConn.InitialCatalog = newDatabase;

            return sqlConn.ConnectionString.ConvertToSecureString();
        }

        /// <summary>
        /// With protectPassword true the result is the SQL-login string from GetConnectStrFromDsn,
        /// holding no password. With false it is the string DSNtoConnClass built, which holds the
        /// password when both user and password were given. Either way Data Source is then
        /// overwritten with the server resolved for the DSN. DSNtoConnClass runs in both cases, so
        /// its exceptions surface here.
        /// </summary>
        public static string CreateConnectionString(string datasource, string userid, SecureString password, string catelog, bool protectPassword)
        {
            try
            {
                var connString = GetConnectStrFromDsn(datasource, userid, password);
                var newConnString = new SqlConnectionStringBuilder();
                var sqlConnString = new SqlConnectionStringBuilder();

                var connCls = DSNtoConnClass(datasource, userid, password, catelog);

                if (protectPassword)
                    newConnString.ConnectionString = GetConnectStrFromDsn(datasource, userid, password, catelog, false);
                else
                    newConnString.ConnectionString = connCls.SecuredConnectionString.ConvertToUnsecureString();

                sqlConnString.ConnectionString = connString;
                newConnString.DataSource = sqlConnString.DataSource;

                return newConnString.ConnectionString;
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        /// <summary>
        /// Reads Initial Catalog; a string without one gives an empty string.
        /// </summary>
        public static string GetDatabaseFromConnStr(this SecureString connStr)
        {
            if (string.IsNullOrEmpty(connStr.ConvertToUnsecureString()))
                throw new ArgumentException("Connection String");

            var sqlConn = new SqlConnectionStringBuilder();
            sqlConn.ConnectionString = connStr.ConvertToUnsecureString();

            return sqlConn.InitialCatalog;
        }

        /// <summary>
        /// Uses the first server found for dsn, and db defaults to master. Example: dsn "sales"
        /// whose registry Server is " dbhost", with db null and integratedSecurity true, gives
        /// "Data Source=DBHOST;Initial Catalog=master;Integrated Security=SSPI". With
        /// integratedSecurity false the user goes in as a User key and no password is added. Any
        /// failure is rethrown as a plain Exception prefixed with the DSN.
        /// </summary>
        public static string GetConnectStrFromDsn(string dsn, string user, SecureString pwd, string db = null,bool integratedSecurity=true)
        {
            try
            {
                var database = db ?? "master";

                if (integratedSecurity)
                    return string.Format("Data Source={0};Initial Catalog={1};Integrated Security=SSPI", GetDSNs(dsn)[0], database);

                return string.Format("Data Source={0};User={2};Initial Catalog={1};Integrated Security=false", GetDSNs(dsn)[0], database, user);
            }
            catch (Exception e)
            {
                throw new Exception(string.Format("DSN: {0}\n\n{1}", dsn, e.Message));
            }
        }

        /// <summary>
        /// Returns Data Source as written, which for strings from GetConnectStrFromDsn is the
        /// resolved server, not the DSN name.
        /// </summary>
        public static string GetDSNFromConnectionString(string connStr)
        {
            var sqlConn = new SqlConnectionStringBuilder();
            sqlConn.ConnectionString = connStr;

            return sqlConn.DataSource;
        }

        /// <summary>
        /// Searches current-user before local-machine ODBC.INI, each in its normal and Wow6432Node
        /// views, and drops duplicates. A DSN found nowhere yields a one-element list holding an
        /// empty string, so callers indexing [0] get an empty server instead of an exception.
        /// </summary>
        public static List<string> GetDSNs(string dsn)
        {
            var results = new List<string>();

            results.AddRange(GetDSNServer(Registry.CurrentUser, dsn, @"Software\ODBC\ODBC.INI"));
            results.AddRange(GetDSNServer(Registry.CurrentUser, dsn, @"Software\Wow6432Node\ODBC\ODBC.INI"));
            results.AddRange(GetDSNServer(Registry.LocalMachine, dsn, @"Software\ODBC\ODBC.INI"));
            results.AddRange(GetDSNServer(Registry.LocalMachine, dsn, @"Software\Wow6432Node\ODBC\ODBC.INI"));

            if (results.Count() == 0) return new List<string> { string.Empty };
            return results.Distinct().ToList();
        }

        /// <summary>
        /// Lazy iterator: the registry is read only while enumerated. Subkey names match dsn
        /// ignoring case and outer spaces, the value name must be exactly "Server", and each hit is
        /// yielded uppercased and trimmed. A missing subKeyRoot yields nothing.
        /// </summary>
        public static IEnumerable<string> GetDSNServer(RegistryKey rootKey, string dsn, string subKeyRoot)
        {
            var subKey = rootKey.OpenSubKey(subKeyRoot);
            if (subKey != null)
            {
                string[] subKeyNames = subKey.GetSubKeyNames();

                foreach (var subKeyName in subKeyNames)
                {
                    if (subKeyName.Trim().ToUpper() == dsn.ToUpper().Trim())
                    {
                        RegistryKey key = subKey.OpenSubKey(subKeyName);
                        string[] valueNames = key.GetValueNames();

                        foreach (var valueName in valueNames)
                        {
                            if (valueName == "Server")
                            {
                                var valueData = key.GetValue(valueName, "").ToString();
                                yield return valueData.ToUpper().Trim();
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// In ODBC, direction 32 fetches the first system DSN and 1 fetches the next. The loop runs
        /// while the call returns 0 (success), so any other result, such as no more data, ends it.
        /// Names are trimmed, and a repeated name keeps its first description.
        /// </summary>
        public static Dictionary<string, string> ListODBCsources()
        {
            int result;
            IntPtr henv = IntPtr.Zero;
            var odbcSources = new Dictionary<string, string>();

            if (OdbcWrapper.SQLAllocEnv(ref henv) != -1)
            {
                var dsn = new StringBuilder(1024);
                var desc = new StringBuilder(1024);
                int dsnLength = 0;
                int descLength = 0;

                result = OdbcWrapper.SQLDataSources(henv, 32, dsn, dsn.Capacity, ref dsnLength, desc, desc.Capacity, ref descLength);
                while (result == 0)
                {
                    if (!odbcSources.ContainsKey(dsn.ToString().Trim()))
                        odbcSources.Add(dsn.ToString().Trim(), desc.ToString().Trim());

                    result = OdbcWrapper.SQLDataSources(henv, 1, dsn, dsn.Capacity, ref dsnLength, desc, desc.Capacity, ref descLength);
                }
            }

            return odbcSources;
        }

        /// <summary>
        /// Reads the database_name column of the Databases schema collection, trimming each name;
        /// closing first is harmless because the DataTable is already filled.
        /// </summary>
        public static List<string> ListDatabases(string connection)
        {
            try
            {
                var databases = new List<string>();

                using (var sqlConnection = new SqlConnection(connection))
                {
                    sqlConnection.Open();
                    var dataSet = sqlConnection.GetSchema("Databases");
                    sqlConnection.Close();

                    foreach (System.Data.DataRow dataRow in dataSet.Rows)
                    {
                        databases.Add(dataRow["database_name"].ToString().Trim());
                    }
                }

                return databases;
            }
            catch(Exception e)
            {
                throw e;
            }
        }

        /// <summary>
        /// P/Invoke entry points into odbc32.dll; the StringBuilder buffers receive each DSN name
        /// and its driver description.
        /// </summary>
        internal static class OdbcWrapper
        {
            [DllImport("odbc32.dll")]
            public static extern int SQLDataSources(IntPtr EnvHandle, int Direction, StringBuilder ServerName, int ServerNameBufferLenIn, ref int ServerNameBufferLenOut, StringBuilder Driver, int DriverBufferLenIn, ref int DriverBufferLenOut);

            [DllImport("odbc32.dll")]
            public static extern int SQLAllocEnv(ref IntPtr EnvHandle);
        }
    }
}
