/*
 * Declares a one-method COM dual interface that initializes a sync header from a SyncStatusEnum
 * value and an optional connection, and the runtime forwards the call to the COM object.
 */
namespace RalleRix
{

	[System.Runtime.InteropServices.ComImport()]
	[System.Runtime.InteropServices.Guid("AB4E7315-75ED-4EBA-97AC-32EA98330589")]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _CSyncHeader
	{
		/// <summary>
		/// Omitting Connection sends a null IDispatch, and the bool result is whatever the COM
		/// object returns.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809353)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool Initialize([System.Runtime.InteropServices.In()] RalleRix.SyncStatusEnum SyncStatus, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)][System.Runtime.CompilerServices.IDispatchConstant()] SysaFen.CConnection Connection);
	}
}
