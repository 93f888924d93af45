using System;

using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// Provides access to the type library for the <c>CAscii85Class</c> which has this interface as the default coclass gate to its public methods.
  /// </summary>
  [ComImport()]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [Guid("2D6FA332-582D-47D1-8861-36CF9744E633")]
  public interface _CAscii85 {
    /// <summary>
    /// Converts a hexadecimal value represented as string value to a string in Ascii85 notation.
    /// </summary>
    /// <param name="HexValue">A <c>BSTR</c> data type representing the hexadecimal value to translate.</param>
    /// <returns>The Ascii85 representation of the hexadecimal value passed.</returns>
    [DispId(1610809345)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String ConvertHexValueToAscii85([In] [MarshalAs(UnmanagedType.BStr)] String HexValue);

    /// <summary>
    /// Converts an Ascii85 string literal into a hexadecimal sequence.
    /// </summary>
    /// <param name="Ascii85Value">Ascii85 value to decode.</param>
    /// <returns>Hexadecimal equivalent of the Ascii85 string notation.</returns>
    [DispId(1610809346)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String ConvertAscii85ValueToHex([In] [MarshalAs(UnmanagedType.BStr)] String Ascii85Value);
  }
}
