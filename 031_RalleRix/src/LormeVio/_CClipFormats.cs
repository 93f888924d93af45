using System;

using System.Collections;
using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// Provides access to the type library for the <c>CClipFormatsClass</c> which has this interface as the default coclass gate to its public methods.
  /// </summary>
  [ComImport()]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [Guid("03289FA1-1E0E-40A1-88EC-147ADCAE76C0")]
  public interface _CClipFormats : IEnumerable {
    /// <summary>
    /// Enumerates the clip formats contained inside the clipboard.
    /// </summary>
    /// <returns>The enumerator of the clip formats on the clipboard.</returns>
    [DispId(-4)]
    [TypeLibFunc(TypeLibFuncFlags.FHidden)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    new IEnumerator GetEnumerator();

    /// <summary>
    /// Checks whether a format is present in the clipboard contents.
    /// </summary>
    /// <param name="nFmt">Format to verify in the clipboard.</param>
    /// <returns>A boolean flag telling whether the given format is present in the clipboard.</returns>
    [DispId(1610809347)]
    Boolean Present([In] Int32 nFmt);

    /// <summary>
    /// Retrieves the name of a clipboard format.
    /// </summary>
    /// <param name="nFmt">Clipboard format.</param>
    /// <returns>The name of the format.</returns>
    [DispId(1610809348)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String GetName([In] Int32 nFmt);
  }
}
