/*
 * Wraps a COM object with Start and Terminate calls around connection checks. It can save the last
 * server name to a file path and broadcast server identification. All calls are forwarded to the
 * object created from the GUID below, and no call order is enforced in managed code.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[Guid("96F10D28-77BD-4C20-BE4F-ADDB1375825E")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class CCSLicChkClass : _CCSLicChk, CCSLicChk
	{
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        public virtual extern void Start();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        public virtual extern bool AllowConnection();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        public virtual extern void SaveLastServerConnectionToFile([In, MarshalAs(UnmanagedType.BStr)] string FilePath, [In, MarshalAs(UnmanagedType.BStr)] string ServerName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern void BroadcastServerIdentification();
        /// <summary>
        /// Terminate uses dispatch ID 1610809362 rather than the next in sequence, so the IDs must
        /// be kept as declared to match the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809362)]
        public virtual extern void Terminate();
	}
}
