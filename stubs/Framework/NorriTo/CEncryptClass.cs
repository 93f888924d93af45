// Framework stand-in: NorriTo.CEncrypt, a plain reversible cipher: AES with a key and vector
// drawn from the SHA-256 of the caller's key. The cipher text is hexadecimal, or one character
// per byte when ConvertToHex is False.
using System;
using System.Security.Cryptography;
using System.Text;

namespace NorriTo
{
    public class CEncryptClass : CEncrypt
    {
        static Aes Cipher(string key)
        {
            byte[] hash;
            using (var sha = SHA256.Create())
                hash = sha.ComputeHash(Encoding.UTF8.GetBytes(key ?? ""));
            var aes = Aes.Create();
            aes.Key = hash;
            aes.IV = new byte[16];
            Array.Copy(hash, 8, aes.IV, 0, 16);
            return aes;
        }

        public string EncryptData(string InputString, string EncryptKey, bool EnhancedProvider = false, bool ConvertToHex = true)
        {
            byte[] plain = Encoding.UTF8.GetBytes(InputString ?? "");
            byte[] bytes;
            using (Aes aes = Cipher(EncryptKey))
            using (ICryptoTransform encryptor = aes.CreateEncryptor())
                bytes = encryptor.TransformFinalBlock(plain, 0, plain.Length);
            if (!ConvertToHex)
                return Encoding.GetEncoding(28591).GetString(bytes);
            var hex = new StringBuilder();
            foreach (byte b in bytes)
                hex.Append(b.ToString("X2"));
            return hex.ToString();
        }

        public string DecryptData(string InputString, string EncryptKey, bool EnhancedProvider = false, bool ConvertToAscii = true)
        {
            InputString = InputString ?? "";
            if (InputString.Length == 0)
                return "";
            byte[] bytes;
            if (ConvertToAscii)
            {
                bytes = new byte[InputString.Length / 2];
                for (int i = 0; i < bytes.Length; i++)
                    bytes[i] = Convert.ToByte(InputString.Substring(2 * i, 2), 16);
            }
            else
                bytes = Encoding.GetEncoding(28591).GetBytes(InputString);
            using (Aes aes = Cipher(EncryptKey))
            using (ICryptoTransform decryptor = aes.CreateDecryptor())
                return Encoding.UTF8.GetString(decryptor.TransformFinalBlock(bytes, 0, bytes.Length));
        }

        #region Declared by the interfaces, not called: they throw
        #endregion
    }
}
