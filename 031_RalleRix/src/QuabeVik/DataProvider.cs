/*
 * Names the database kinds, with dpUnknown as the zero default value.
 */
using System.Runtime.InteropServices;

namespace QuabeVik
{
	[Guid("B62FA3B5-AC1C-4322-BCD9-BC3EF770A60B")]
	public enum DataProvider
	{
		dpUnknown,
		dpAccess,
		dpSQLServer
	}
}
