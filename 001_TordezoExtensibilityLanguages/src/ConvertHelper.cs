/*
 * Converts between booleans, integers and their string forms, so that flags stored as text or
 * numbers read the same as true/false values.
 */
namespace Tordezo.Extensibility.Languages
{
	[System.Runtime.InteropServices.ComVisible(false)]
	public class ConvertHelper
	{
		public static bool CompatibleParse(string value)
		{
			int intValue = 0;
			// Integer parsing comes first, so "5" gives true and "0" gives false; "True" falls
			// through to bool parsing; null or "abc" give false.
			if (int.TryParse(value, out intValue))
			{
				return intValue != 0;
			}

			bool boolValue = false;
			if (bool.TryParse(value, out boolValue))
			{
				return boolValue;
			}

			return false;
		}

		public static bool CompatibleParse(int value)
		{
			return value != 0;
		}

		public static string ToNumericString(bool value)
		{
			if (value)
			{
				return "1";
			}

			return "0";
		}

		public static string ToNumericString(bool value, bool returnVB6Values)
		{
			if (value)
			{
				// With returnVB6Values set, true becomes "-1" instead of "1"; false is "0" either
				// way.
				return returnVB6Values ? "-1" : "1";
			}

			return "0";
		}

		public static int ToSafeInt32(string value)
		{
			if (!string.IsNullOrEmpty(value))
			{
				// Null or empty gives 0, but non-numeric text such as "x" still makes
				// Convert.ToInt32 throw.
				return System.Convert.ToInt32(value);
			}

			return 0;
		}
	}
}
