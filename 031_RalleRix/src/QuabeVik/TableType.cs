/*
 * Distinguishes tables from views; ttTable is zero, so it is the default.
 */
using System.Runtime.InteropServices;

namespace QuabeVik
{
	[Guid("368B5399-4309-4FA8-B921-C4DFAF220E54")]
	public enum TableType
	{
		ttTable,
		ttView
	}
}
