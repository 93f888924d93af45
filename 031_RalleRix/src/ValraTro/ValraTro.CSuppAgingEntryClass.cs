/*
 * Declares a COM proxy for an object that holds an ExchangeRate property as a VARIANT and has a
 * Clone method returning another CSuppAgingEntry interface.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("DD5C7E5C-71C8-4E83-B7F4-707681780D26"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CSuppAgingEntryClass : _CSuppAgingEntry, CSuppAgingEntry
    {
        /// <summary>
        /// All three accessors share DispId 0x4003000f. The get accessor reads the value, let
        /// assigns it by value, and set assigns an object reference, which is how COM splits a
        /// property put from a putref.
        /// </summary>
        [DispId(0x4003000f), MethodImpl(MethodImplOptions.InternalCall), SpecialName][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_ExchangeRate();
        [DispId(0x4003000f), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern void let_ExchangeRate([In, MarshalAs(UnmanagedType.Struct)] ref object ExchangeRate);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4003000f), SpecialName]
        public virtual extern void set_ExchangeRate([In, MarshalAs(UnmanagedType.Struct)] ref object ExchangeRate);
        [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CSuppAgingEntry Clone();
    }
}
