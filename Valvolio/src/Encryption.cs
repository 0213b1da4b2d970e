using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace Valvolio
{
    /// <summary>
    /// AES with key and IV derived from the password, so the same password decrypts what another
    /// run encrypted. The Base64 form uses '-' and '_' for '+' and '/', so it can stand as one
    /// URL path segment.
    /// </summary>
    public class Encryption
    {
        private static readonly byte[] salt = Encoding.UTF8.GetBytes("Valvolio.Encryption");
        private byte[] key;
        private byte[] iv;

        public Encryption(string password)
        {
            using (Rfc2898DeriveBytes derive = new Rfc2898DeriveBytes(password, salt, 1000))
            {
                key = derive.GetBytes(32);
                iv = derive.GetBytes(16);
            }
        }

        public byte[] Encrypt(string text)
        {
            return transform(Encoding.UTF8.GetBytes(text), true);
        }

        public string Decrypt(byte[] data)
        {
            return Encoding.UTF8.GetString(transform(data, false));
        }

        public string EncryptToBase64(string text)
        {
            return Convert.ToBase64String(Encrypt(text)).Replace('+', '-').Replace('/', '_');
        }

        public string DecryptFromBase64(string text)
        {
            return Decrypt(Convert.FromBase64String(text.Replace('-', '+').Replace('_', '/')));
        }

        private byte[] transform(byte[] data, bool encrypt)
        {
            using (Aes aes = Aes.Create())
            using (ICryptoTransform transform = encrypt ? aes.CreateEncryptor(key, iv) : aes.CreateDecryptor(key, iv))
            using (MemoryStream output = new MemoryStream())
            {
                using (CryptoStream crypto = new CryptoStream(output, transform, CryptoStreamMode.Write))
                    crypto.Write(data, 0, data.Length);
                return output.ToArray();
            }
        }
    }
}
