/*
 * Database engine versions numbered 0 to 4, with dveUnknown as the zero default.
 */
using System.Runtime.InteropServices;

namespace SysaFen
{
	[Guid("BC38D777-166D-4161-801B-6A67CAD41ACD")]
	public enum DBMSVersionEnum
	{
		dveUnknown,
		dveAccess,
		dveSQL2000,
		dveSQL2005,
		dveSQL2008
	}
}
