// Framework stand-in: LormeVio.CBase64, Base64 text of a string of bytes (one character a byte, as
// CEncrypt's cipher text is) and back.
using System;
using System.Text;

namespace LormeVio
{
    public class CBase64Class : CBase64
    {
        public string Encode(string Value)
        {
            return Convert.ToBase64String(Encoding.GetEncoding(28591).GetBytes(Value ?? ""));
        }

        public string Decode(string Value)
        {
            return Encoding.GetEncoding(28591).GetString(Convert.FromBase64String(Value ?? ""));
        }
    }
}
