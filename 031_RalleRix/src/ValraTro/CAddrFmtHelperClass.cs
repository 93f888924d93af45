/*
 * Turns address data into text through a COM object created from the GUID below. It returns a
 * default or section-specific format string and looks up the format for an address type and ID. It
 * renders an address with its stored format or with one the caller supplies. Parse fills a format
 * string from a Scripting.Dictionary of values. Every result is a BSTR produced by the COM object;
 * no formatting is done in managed code.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[Guid("E8C0F486-0FE0-495B-A461-3B85E54414CD")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class CAddrFmtHelperClass : _CAddrFmtHelper, CAddrFmtHelper
	{
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809345)]
        public virtual extern string DefaultFormatString();
        /// <summary>
        /// Culture is optional and passed as a COM interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809346)]
        public virtual extern string GetSectionAddress([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [Optional, In][MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809347)]
        public virtual extern string GetSectionFormatString([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809348)]
        public virtual extern string GetFormatString([In] AddressTypeEnum AddressType, [In] int ID);
        /// <summary>
        /// FixedRowPositions has a C# default of false, so a caller that omits it sends false
        /// explicitly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809349)]
        public virtual extern string GetAddressCustomFormat([In] AddressTypeEnum AddressType, [In] int ID,  [In, MarshalAs(UnmanagedType.BStr)] string FormatString, [In] bool FixedRowPositions = false);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809350)]
        public virtual extern string GetAddress([In] AddressTypeEnum AddressType, [In] int ID, [Optional, In, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);
        /// <summary>
        /// The dispatch ID jumps from 1610809350 to 1610809353 and must stay as declared. Values
        /// must be supplied in a COM Scripting.Dictionary, not a .NET collection, and
        /// FixedRowPositions again defaults to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809353)]
        public virtual extern string Parse([In, MarshalAs(UnmanagedType.Interface)] Scripting.Dictionary DataDictionary, [In, MarshalAs(UnmanagedType.BStr)] string FormatString,  [In] bool FixedRowPositions = false);
	}
}
