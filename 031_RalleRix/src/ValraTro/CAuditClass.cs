/*
 * Writes audit entries and reads back modification info for a record identified by a source name
 * and key value. Both calls are forwarded to the COM object created from the GUID below.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[Guid("99826435-2229-461B-AB54-BF706D1FC19F")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class CAuditClass : _CAudit, CAudit
	{
		/// <summary>
		/// OldAmount and NewAmount cross as OLE CURRENCY, so only four decimal places reach the
		/// audit entry.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809344)]
		public virtual extern void InsertAuditEntry([In] bool Delete, [In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal, [In, MarshalAs(UnmanagedType.BStr)] string AuditMessage, [In, MarshalAs(UnmanagedType.Currency)] decimal OldAmount, [In, MarshalAs(UnmanagedType.Currency)] decimal NewAmount);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[DispId(1610809345)]
		public virtual extern string GetModificationInfo([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal);
	}
}
