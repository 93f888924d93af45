using System;

using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// <c>IComparableClass</c> provides comparison routines, including string comparison.
  /// </summary>
  [ComImport()]
  [ClassInterface(ClassInterfaceType.None)]
  [Guid("47F9788B-E175-4DAD-B22D-4457E9B45BB2")]
  public class IComparableClass : _IComparable, IComparable {
    /// <summary>
    /// Compares this instance with the <c>IComparable</c> element passed.
    /// </summary>
    /// <param name="Element"><c>IComparable</c> element to compare with.</param>
    /// <returns>The comparison result.</returns>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809346)]
    public virtual extern short Compare([In] [MarshalAs(UnmanagedType.Interface)] IComparable Element);

    /// <summary>
    /// Compares this instance with a string value.
    /// </summary>
    /// <param name="Value">Value to compare with.</param>
    /// <returns>The comparison result.</returns>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809347)]
    public virtual extern short StringCompare([In] [MarshalAs(UnmanagedType.BStr)] string Value);
  }
}
