/*
 * Declares three COM methods that work on a VBA Collection: two take a search string and return an
 * item or an index, and one sorts the collection between two bounds. Each is an InternalCall stub
 * with no managed body, so every call is forwarded to the COM object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [ComImport, Guid("D7F18CE2-D52D-509A-943B-4B6232106814"), TypeLibType(4304)]
    public interface _CSortHelper
    {
        /// <summary>
        /// The item crosses as an interface pointer typed System.IComparable, written out in full
        /// because plain IComparable means LormeVio.IComparable in this namespace.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809344)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        System.IComparable GetItem([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string StringSearch, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] VBA.Collection ColComparable);
        /// <summary>
        /// Both inputs are in-only, so neither the string nor the collection variable changes.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809345)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetIndex([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string StringSearch, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] VBA.Collection ColComparable);
        /// <summary>
        /// The collection is In and Out by ref, so the caller's variable may refer to another
        /// Collection afterwards. LowerBound defaults to 1, matching VBA's 1-based Collection
        /// indexing; UpperBound defaults to -1 and is written back, so pass a variable when its
        /// result matters.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SortComparableCollection([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBA.Collection ColComparable, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(1)] int LowerBound, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(-1)] ref int UpperBound);
    }
}
