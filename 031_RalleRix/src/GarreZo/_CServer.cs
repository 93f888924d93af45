/*
 * Declares the COM interface for one server object: saving it, fetching its tasks, checking and
 * controlling a service, reading an error count and sending a notification. The runtime forwards
 * every call to the underlying COM object, so all behaviour, including any call order it needs,
 * lives there.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarreZo
{
	[TypeLibType(4304)]
	[Guid("72C6F0AF-F93A-474C-B246-A306F006C538")]
	[ComImport]
	public interface _CServer
	{
		[DispId(1610809350)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Save();

		[DispId(1610809352)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RetrieveTasks();

		[DispId(1610809353)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void UpdateLastErrorCheck();

		/// <summary>
		/// The result marshals as a BSTR, which the interop layer turns into a managed string.
		/// </summary>
		[DispId(1610809354)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetServiceStatusString();

		[DispId(1610809355)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		ServiceStatusEnum GetServiceStatus();

		[DispId(1610809356)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void StartService();

		[DispId(1610809357)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void StopService();

		[DispId(1610809358)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		int RetrieveErrorCount();

		/// <summary>
		/// ServerName has a default value, so managed callers may omit it; the bool result comes
		/// straight back from the COM call.
		/// </summary>
		[DispId(1610809359)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool Notify([In] [MarshalAs(UnmanagedType.BStr)] string ServerName = "");
	}
}
