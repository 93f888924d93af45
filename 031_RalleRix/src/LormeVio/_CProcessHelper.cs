/*
 * Declares the COM interface for process helpers: starting a program from a path and a command
 * line, checking or listing processes by a filter string, and waiting either on a file name for
 * creation or on an int ID for completion. Waiting on an ID comes in two forms, one that returns
 * nothing and a _sync form that returns a bool.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
	[ComImport, Guid("A6DEF40A-923F-493B-8127-E322B8C28C92"), TypeLibType((short) 0x10d0)]
	public interface _CProcessHelper
	{
		/// <summary>
		/// Default values such as RetryDelay's 5000 and Timeout's -1 are compiled into each C# call
		/// site that omits them, so callers must be rebuilt to pick up a change here.
		/// </summary>
		[DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void WaitForProcessCreation([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int RetryDelay = 5000);

		[DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void WaitForProcessCompletion([In] int ProcessID, [In] bool TerminateOnCancel = false);

		[DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void ListProcess([In, MarshalAs(UnmanagedType.BStr)] string StartFilter = "");

		[DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		bool IsProcessFound([In, MarshalAs(UnmanagedType.BStr)] string StartFilter);

		[DispId(0x6003000C), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int StartProcess([In, MarshalAs(UnmanagedType.BStr)] string strExePath, [In, MarshalAs(UnmanagedType.BStr)] string strCommandLine);

		[DispId(0x6003000D), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		bool IsProcessAlive([In] int ProcessID);

		[DispId(0x6003000E), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		bool WaitForProcessCompletion_sync([In] int ProcessID, [In] int Timeout = -1);
	}
}
