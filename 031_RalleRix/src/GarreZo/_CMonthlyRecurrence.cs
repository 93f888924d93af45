/*
 * Declares the COM interface through which managed code asks a monthly recurrence object for
 * dates. Each of the five calls takes a base date plus a selector and returns a DateTime computed
 * on the COM side.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarreZo
{
	[Guid("2A0991D9-5D9C-494D-882C-C99B66087EE5")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _CMonthlyRecurrence
	{
		/// <summary>
		/// Callers that bind through IDispatch find each member by its DispId, so these consecutive
		/// numbers must stay as the COM object defines them.
		/// </summary>
		[DispId(1610809352)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		DateTime GetRelativeDayOfWeek([In] DateTime BaseDate, [In] DayOfWeekEnum DayOfWeek, [In] RelativeDayEnum RelativeDay);

		[DispId(1610809353)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		DateTime GetRelativeDay([In] DateTime BaseDate, [In] RelativeDayEnum RelativeDay);

		[DispId(1610809354)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		DateTime GetRelativeWeekDay([In] DateTime BaseDate, [In] RelativeDayEnum RelativeDay);

		[DispId(1610809355)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		DateTime GetRelativeWeekendDay([In] DateTime BaseDate, [In] RelativeDayEnum RelativeDay);

		[DispId(1610809356)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		DateTime GetSpecificDay([In] DateTime BaseDate, [In] int SpecificDay);
	}
}
