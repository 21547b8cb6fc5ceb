/*
 * COM-visible contract for a connection's settings (server, user, password, databases, connection
 * strings) plus the last error's number and message.
 */
using System;
using System.Runtime.InteropServices;
using System.Security;

namespace TWO.Connection
{
    [ComVisible(true)]
    [Guid("CEDAC054-D556-472D-9F99-C5FCCCA21D03")]
    public interface IConnClass
    {
        [DispId(1)]
        String Server { get; set; }

        [DispId(2)]
        String ErrMessage { get; set; }

        [DispId(3)]
        Int32 ErrNumber { get; set; }

        [DispId(4)]
        String ConnStr { get; set; }

        /// <summary>
        /// Unlike its neighbours this member has no DispId, so late-bound callers get no fixed
        /// dispatch number for it.
        /// </summary>
        SecureString SecuredConnectionString { get; set; }

        [DispId(5)]
        String Database { get; set; }

        [DispId(6)]
        String SysDatabase { get; set; }

        [DispId(7)]
        SecureString Password { get; set; }

        [DispId(8)]
        String User { get; set; }
    }
}
