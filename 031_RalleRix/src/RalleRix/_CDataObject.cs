/*
 * Declares the COM interface of a data object that can save itself to a string, load from XML,
 * report whether it is customized and expose its ID, name and sections.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
	[ComImport]
	[Guid ("F31BF165-77A7-4F17-B868-D4FE014788CE")]
	[TypeLibType (4304)]
	public interface _CDataObject
	{
		[DispId (1610809356)]
		[MethodImpl (MethodImplOptions.InternalCall)]
		[return: MarshalAs (UnmanagedType.BStr)]
		string Save();

		/// <summary>
		/// XML is marshaled in and out, so the callee may rewrite the caller's string.
		/// </summary>
		[DispId (1610809357)]
		[MethodImpl (MethodImplOptions.InternalCall)]
		bool LoadFromXML([In][Out][MarshalAs (UnmanagedType.BStr)] ref string XML);

		[MethodImpl (MethodImplOptions.InternalCall)]
		[DispId (1610809358)]
		bool IsCustomized();
		string ID { [return: MarshalAs (UnmanagedType.BStr)] get; }
		string Name { [return: MarshalAs (UnmanagedType.BStr)] get; }
		EvmeVio.ISections Sections { [return: MarshalAs (UnmanagedType.Interface)] get; }
	}
}
