/*
 * COM clients see these contracts through fixed GUIDs and DispIds. IAuthentication covers moving
 * values between plain strings and SecureString, encrypting and decrypting passwords, registration
 * keys, and two SecureString properties. IAuthenticationDex exposes plain-string counterparts of
 * those properties along with CreateRegKey.
 */
using System;
using System.Runtime.InteropServices;
using System.Security;

namespace TWO.Authentication
{
    [ComVisible(true)]
    [Guid("adbd7d2e-64fa-4746-b36c-b086d4dcc13b")]
    public interface IAuthentication
    {
        [DispId(1)]
        string ConvertToUnsecuredString(SecureString securePassword);

        [DispId(2)]
        SecureString ConvertToSecureString(string password);

        [DispId(3)]
        string ReturnEncryptedPassword(SecureString unencryptedPassword);

        [DispId(4)]
        SecureString ReturnDecryptedPassword(string password);

        [DispId(5)]
        SecureString ReturnGPConnKey(SecureString password);

        [DispId(6)]
        SecureString SiteName { get; set; }

        [DispId(7)]
        SecureString DravonixKey { get; set; }

        [DispId(8)]
        string CreateRegKey();

        [DispId(9)]
        string DecriptRegKey(string regKey);

        [DispId(10)]
        string HelpVersion();
    }

    [ComVisible(true)]
    [Guid("7D6CEE1D-E387-4FB2-9FC2-48CBB9657225")]
    public interface IAuthenticationDex
    {
        /// <summary>
        /// Dispatch numbers are scoped per interface, so restarting at 1 here does not clash with
        /// IAuthentication; existing numbers form the COM contract and must not change.
        /// </summary>
        [DispId(1)]
        string SiteNameString { get; set; }

        [DispId(2)]
        string DravonixKeyString { get; set; }

        [DispId(3)]
        string CreateRegKey();
    }
}
