/*
 * Declares a COM dual interface for recording statistic entries, mapping a module ID string to the
 * integer source ID those entries take, and publishing them. The runtime forwards each call to the
 * external COM object.
 */
namespace RalleRix
{

	[System.Runtime.InteropServices.ComImport()]
	[System.Runtime.InteropServices.Guid("5BFEDBE0-9D3C-45CF-B533-EE2B27E43D3A")]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _CStatistics
	{
		/// <summary>
		/// UserName is optional and defaults to an empty string, so InsertStatistic(5, 2) sends
		/// UserName as "".
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809351)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void InsertStatistic([System.Runtime.InteropServices.In()] int StatId, [System.Runtime.InteropServices.In()] int SourceID, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string UserName);

		/// <summary>
		/// The int it returns has the same type as InsertStatistic's SourceID parameter, so it can
		/// be passed straight there.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809352)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		int GetSourceIDFromModuleID([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ModuleID);

		[System.Runtime.InteropServices.DispId(1610809353)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool PublishStatistics();
	}
}
