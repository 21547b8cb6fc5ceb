using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Security;
using System.Security.Cryptography;
using System.Text;

namespace TWO.Authentication
{
    public static class Security
    {
        private static readonly byte[] Salt = Encoding.UTF8.GetBytes("TWO.Authentication");

        public static string ConvertToUnsecureString(this SecureString securePassword)
        {
            if (securePassword == null) return null;

            var ptr = Marshal.SecureStringToGlobalAllocUnicode(securePassword);
            try
            {
                return Marshal.PtrToStringUni(ptr);
            }
            finally
            {
                Marshal.ZeroFreeGlobalAllocUnicode(ptr);
            }
        }

        public static SecureString ConvertToSecureString(this string password)
        {
            if (password == null) return null;

            var secure = new SecureString();
            foreach (var c in password) secure.AppendChar(c);
            secure.MakeReadOnly();
            return secure;
        }

        /// <summary>
        /// Encrypts a config value (AES, key derived in code); returns base64 of IV + cipher text.
        /// </summary>
        public static string ReturnEncryptedPassword(this SecureString unencryptedPassword)
        {
            var plain = unencryptedPassword.ConvertToUnsecureString();
            if (plain == null) return null;

            using (var aes = CreateAes())
            using (var output = new MemoryStream())
            {
                output.Write(aes.IV, 0, aes.IV.Length);
                using (var crypto = new CryptoStream(output, aes.CreateEncryptor(), CryptoStreamMode.Write))
                {
                    var bytes = Encoding.UTF8.GetBytes(plain);
                    crypto.Write(bytes, 0, bytes.Length);
                }
                return Convert.ToBase64String(output.ToArray());
            }
        }

        public static SecureString ReturnDecryptedPassword(this string password)
        {
            if (password == null) return null;

            var data = Convert.FromBase64String(password);
            using (var aes = CreateAes())
            {
                var iv = new byte[aes.BlockSize / 8];
                Array.Copy(data, iv, iv.Length);
                aes.IV = iv;
                using (var decryptor = aes.CreateDecryptor())
                {
                    var plain = decryptor.TransformFinalBlock(data, iv.Length, data.Length - iv.Length);
                    return Encoding.UTF8.GetString(plain).ConvertToSecureString();
                }
            }
        }

        private static Aes CreateAes()
        {
            var aes = Aes.Create();
            using (var key = new Rfc2898DeriveBytes(typeof(Security).FullName, Salt, 1000))
                aes.Key = key.GetBytes(32);
            return aes;
        }
    }
}
