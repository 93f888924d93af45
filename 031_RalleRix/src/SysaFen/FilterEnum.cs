/*
 * Record filter choices numbered 0 to 3 and then 5; no member holds 4.
 */
using System.Runtime.InteropServices;

namespace SysaFen
{
	[Guid("6F2DDFAB-CE4E-4ED8-968C-D9498958FD75")]
	public enum FilterEnum
	{
		adFilterNone,
		adFilterPendingRecords,
		adFilterAffectedRecords,
		adFilterFetchedRecords,
		adFilterConflictingRecords = 5
	}
}
