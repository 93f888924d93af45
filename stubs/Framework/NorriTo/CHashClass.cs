// Framework stand-in: NorriTo.CHash, a hash of a text (SHA-256 of its UTF-16 characters).
using System.Security.Cryptography;
using System.Text;

namespace NorriTo
{
    public class CHashClass : CHash
    {
        public byte[] HashText(string Text)
        {
            using (var sha = SHA256.Create())
                return sha.ComputeHash(Encoding.Unicode.GetBytes(Text ?? ""));
        }

        #region Declared by the interfaces, not called: they throw
        #endregion
    }
}
