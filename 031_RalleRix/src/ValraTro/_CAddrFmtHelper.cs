/*
 * Declares a COM interface that builds address text. An address is selected either by a section
 * object or by an AddressTypeEnum paired with an integer ID. Format strings can be read from the
 * COM side or supplied by the caller. Parse works from a Scripting.Dictionary of values instead of
 * a lookup, and every method returns a BSTR that the marshaler turns into a managed string.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{

	/// <summary>
	///The interface _CAddrFmtHelper.
	///</summary>
  [ComImport()]
  [TypeLibType(4304)]
  [Guid("3ABC9CBC-C169-4418-BB29-9E069D4A6B9E")]
  public interface _CAddrFmtHelper
  {

    // Methods:
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809345)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string DefaultFormatString();

    /// <summary>
    /// Culture is optional and may be left out by the caller.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809346)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetSectionAddress([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809347)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetSectionFormatString([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809348)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetFormatString([In] AddressTypeEnum AddressType, [In] int ID);

    /// <summary>
    /// Takes the format string from the caller rather than looking one up, and FixedRowPositions is
    /// false when not supplied.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809349)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetAddressCustomFormat([In] AddressTypeEnum AddressType, [In] int ID, [In, MarshalAs(UnmanagedType.BStr)] string FormatString, [In] bool FixedRowPositions = false);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809350)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetAddress([In] AddressTypeEnum AddressType, [In] int ID, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);

    /// <summary>
    /// Uses the same FormatString and FixedRowPositions pair as GetAddressCustomFormat, but takes
    /// its values from DataDictionary instead of an AddressType and ID.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809353)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string Parse([In, MarshalAs(UnmanagedType.Interface)] Scripting.Dictionary DataDictionary, [In, MarshalAs(UnmanagedType.BStr)] string FormatString, [In] bool FixedRowPositions = false);
  }
}
