/*
 * Declares the dual COM dispatch interface for a string builder, so managed code can edit text
 * held by a COM object. Each call goes through the runtime callable wrapper, and strings are
 * marshalled as BSTRs.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace LormeVio
{
    [Guid("A7631E97-BC88-4721-A9B7-E5F9351837A2")]
    [DefaultMember("ToString")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _CStringBuilder
    {
        /// <summary>
        /// set_Chars and get_Chars share one DispId, so COM treats them as the put and get halves
        /// of a single Chars property indexed by Position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027073)]
        void set_Chars([In] [Optional] [DefaultParameterValue(0)] int Position, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027073)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_Chars([In] int Position = 0);

        /// <summary>
        /// NewText is an in/out BSTR passed by reference, so the COM side can write a changed
        /// string back into the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CStringBuilder Append([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string NewText);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        int EnsureCapacity([In] int NewVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CStringBuilder Insert([In] int StartIndex, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string NewText);

        /// <summary>
        /// Length defaults to 1 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CStringBuilder Remove([In] int StartIndex, [In] int Length = 1);

        /// <summary>
        /// DispId 0 and DefaultMember make ToString the default member, which late-bound callers
        /// reach without naming it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ToString();
    }
}
