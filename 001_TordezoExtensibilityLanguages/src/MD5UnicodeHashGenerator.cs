/*
 * Produces an MD5 digest of a string's UTF-16 bytes as lowercase hex, using one hash object and
 * encoder shared by all callers.
 */
namespace Tordezo.Extensibility.Languages
{
	using System.Security.Cryptography;
	using System.Text;

	[System.Runtime.InteropServices.ComVisible(false)]
	public class MD5UnicodeHashGenerator
	{
		private static HashAlgorithm _md5HashHelper;
		private static UnicodeEncoding _unicodeEncoder;

		static MD5UnicodeHashGenerator()
		{
			_md5HashHelper = new MD5CryptoServiceProvider();
			_unicodeEncoder = new UnicodeEncoding();
		}

		public static string GetHashValue(string value)
		{
			byte[] valueBytes = _unicodeEncoder.GetBytes(value);
			byte[] hash = _md5HashHelper.ComputeHash(valueBytes);

			string result = string.Empty;
			foreach (byte b in hash)
			{
				// Each byte becomes exactly two lowercase hex digits, for example 10 as "0a", so
				// the result is always 32 characters.
				result += string.Format("{0:x2}", b);
			}

			return result;
		}
	}
}
