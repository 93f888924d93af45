/*
 * Declares a COM interface whose one method takes the last run and the scheduled time and returns
 * the next run date.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarreZo
{
	[Guid("1D466F13-9810-4EBB-BE3F-58447FD76143")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _IRecurrence
	{
		[DispId(1610809344)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		DateTime CalculateNextRun([In] DateTime LastRun, [In] DateTime ScheduledTime);
	}
}
