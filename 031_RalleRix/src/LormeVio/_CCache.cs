using System;

using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// Provides access to the type library for the <c>CCacheClass</c> which has this interface as the default coclass gate to its public methods.
  /// </summary>
  [ComImport()]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [Guid("EC0DB40F-5F10-45AE-8137-8500C9AF5B84")]
  public interface _CCache {
    /// <summary>
    /// Sets a particular item on the cache with the given name as reference.
    /// </summary>
    /// <param name="Key">A <c>String</c> name by which the item may be recalled.</param>
    /// <param name="Value">Item to store as a variant data type.</param>
    [DispId(1610809348)]
    void SetItem([In] [MarshalAs(UnmanagedType.BStr)] String Key, [In] [MarshalAs(UnmanagedType.Struct)] Object Value);

    /// <summary>
    /// Returns an item from the cache class based on its reference name.
    /// </summary>
    /// <param name="Key">A <c>String</c> name by which the item may be recalled.</param>
    /// <returns>An item as a <c>Variant</c> type.</returns>
    [DispId(1610809349)]
    [return: MarshalAs(UnmanagedType.Struct)]
    Object GetItem([In] [MarshalAs(UnmanagedType.BStr)] String Key);

    /// <summary>
    /// Returns whether a cached item is an object or not.
    /// </summary>
    /// <param name="Key">A <c>String</c> name by which the item may be recalled.</param>
    /// <returns><c>True</c> if the cached item is an object or <c>False</c> if it is not.</returns>
    [DispId(1610809350)]
    Boolean IsObjectItem([In] [MarshalAs(UnmanagedType.BStr)] String Key);

    /// <summary>
    /// Removes an item from the cache with the given name as reference.
    /// </summary>
    /// <param name="Key">A <c>String</c> name by which the item may be recalled.</param>
    /// <returns><c>True</c> if the operation has succeeded, <c>False</c> otherwise.</returns>
    [DispId(1610809351)]
    Boolean RemoveItem([In] [MarshalAs(UnmanagedType.BStr)] String Key);

    /// <summary>
    /// Tells whether a specific item rests on the cache or not.
    /// </summary>
    /// <param name="Key">A <c>String</c> name by which the item may be recalled.</param>
    /// <returns>
    /// <c>True</c> if the item exists on the cache, <c>False</c> otherwise.
    /// </returns>
    [DispId(1610809352)]
    Boolean ItemExists([In] [MarshalAs(UnmanagedType.BStr)] String Key);

    /// <summary>
    /// Removes all the items from the cache.
    /// </summary>
    [DispId(1610809353)]
    void Clear();
  }
}
