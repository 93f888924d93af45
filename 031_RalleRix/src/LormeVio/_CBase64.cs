using System;

using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// Provides access to the type library for the <c>CBase64Class</c> which has this interface as the default coclass gate to its public methods.
  /// </summary>
  [ComImport()]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [Guid("460871D9-3909-40E7-96C6-E2187B26ED9C")]
  public interface _CBase64 {
    /// <summary>
    /// Encodes the specified value as Base64 text.
    /// </summary>
    /// <param name="Value">Value to encode.</param>
    /// <returns>A base64 encoded literal.</returns>
    [DispId(1610809344)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String Encode([In] [MarshalAs(UnmanagedType.BStr)] String Value);

    /// <summary>
    /// Decodes the specified Base64 text.
    /// </summary>
    /// <param name="Value">Base64 literal to decode.</param>
    /// <returns>String data decoded from the Base64 passed.</returns>
    [DispId(1610809345)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String Decode([In] [MarshalAs(UnmanagedType.BStr)] String Value);
  }
}
