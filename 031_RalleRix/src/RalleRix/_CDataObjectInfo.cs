/*
 * Declares a COM interface exposing an ID and a description, and returning a CDataObject from
 * GetDataObject.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace RalleRix
{
	[ComImport]
	[Guid ("EFF54D5D-C344-4BC7-8E42-331CAD6B4F7D")]
	[TypeLibType (4304)]
	public interface _CDataObjectInfo
	{
		[DispId (1610809346)]
		[MethodImpl (MethodImplOptions.InternalCall)]
		[return: MarshalAs (UnmanagedType.Interface)]
		CDataObject GetDataObject();
        string ID { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string Description { [return: MarshalAs(UnmanagedType.BStr)] get; }
	}
}
