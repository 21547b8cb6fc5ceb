/*
 * COM-visible connection contract: settings as properties, plus Init, Dispose and HelpVersion as
 * dispatch methods.
 */
using System;
using System.Runtime.InteropServices;
using System.Security;

using TWO.Connection;

namespace TWO.Connection
{
    /// <summary>
    /// DispIds 1 and 5 are absent, and the numbers that do appear are fixed parts of the COM
    /// contract, so new members need unused numbers rather than renumbering.
    /// </summary>
    [ComVisible(true)]
    [Guid("22B4A521-8667-4AB4-A54E-F5B42C2DEFE0")]
    public interface IConnection
    {
        [DispId(2)]
        SecureString Password { get; set; }

        [DispId(3)]
        String User { get; set; }

        [DispId(4)]
        Int32 ErrNumber { get; set; }

        [DispId(6)]
        SecureString SecuredConnectionString { get; set; }

        [DispId(7)]
        String Server { get; set; }

        [DispId(8)]
        String ConnStr { get; set; }

        [DispId(9)]
        String Database { get; set; }

        [DispId(10)]
        String SysDatabase { get; set; }

        [DispId(11)]
        void Dispose();

        [DispId(12)]
        void Init();

        [DispId(13)]
        String HelpVersion();
    }
}
