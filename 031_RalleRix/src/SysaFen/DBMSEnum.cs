/*
 * Identifies the database engine. deUndefined is -1, so deSQLServer is 0 and deAccess 1.
 */
using System.Runtime.InteropServices;

namespace SysaFen
{
	[Guid("DBB3B871-3064-4BC6-8DA5-22865981E11E")]
	public enum DBMSEnum
	{
		deUndefined = -1,
		deSQLServer,
		deAccess
	}
}
