using System;

using System.Reflection;
using System.Runtime.InteropServices;
using stdole;

namespace LormeVio {
  /// <summary>
  /// Provides access to the type library for the <c>CClipboardClass</c> which has this interface as the default coclass gate to its public methods.
  /// </summary>
  [ComImport()]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [Guid("67CAC021-F385-4914-B327-1558B45FF598")]
  [DefaultMember("GetText")]
  public interface _CClipboard {
    /// <summary>
    /// Clears the clipboard.
    /// </summary>
    /// <returns><c>True</c> if the operation succeeded, or <c>False</c> if it failed.</returns>
    [DispId(1610809348)]
    Boolean Clear();

    /// <summary>
    /// Returns the picture data from the clipboard.
    /// </summary>
    /// <param name="Format">Clipboard format to use.</param>
    /// <returns>The picture on the clipboard.</returns>
    [DispId(1610809349)]
    [return: MarshalAs(UnmanagedType.Interface)]
    StdPicture GetData([In] Int32 Format = 2);

    /// <summary>
    /// Determines whether the specified clipboard format exists on the clipboard.
    /// </summary>
    /// <param name="Format">Format of the data to check for.</param>
    /// <returns><c>True</c> if the clipboard has the format specified, <c>False</c> if not.</returns>
    [DispId(1610809350)]
    Boolean GetFormat([In] Int32 Format);

    /// <summary>
    /// Retrieves the first of the given formats that is present on the clipboard.
    /// </summary>
    /// <param name="Formats">Array of formats in order of priority.</param>
    /// <returns>The format found on the clipboard.</returns>
    [DispId(1610809351)]
    Int32 GetPriorityFormat([In] [Out] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] ref Object[] Formats);

    /// <summary>
    /// Retrieves text data from the clipboard.
    /// </summary>
    /// <returns>The clipboard text.</returns>
    [DispId(0)]
    [return: MarshalAs(UnmanagedType.BStr)]
    String GetText();

    /// <summary>
    /// Places a picture into the clipboard.
    /// </summary>
    /// <param name="NewVal">The picture to set.</param>
    /// <param name="Format">Format of the data to be put into the clipboard.</param>
    /// <returns><c>True</c> if the operation succeeded, or <c>False</c> if it failed.</returns>
    [DispId(1610809352)]
    Boolean SetData([In] [MarshalAs(UnmanagedType.Interface)] StdPicture NewVal, [In] Int32 Format = 2);

    /// <summary>
    /// Places text into the clipboard.
    /// </summary>
    /// <param name="NewVal">Unicode <c>String</c> literal.</param>
    /// <returns><c>True</c> if the operation succeeded, or <c>False</c> if it failed.</returns>
    [DispId(1610809353)]
    Boolean SetText([In] [MarshalAs(UnmanagedType.BStr)] String NewVal);
  }
}
