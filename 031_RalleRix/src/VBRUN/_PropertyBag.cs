/*
 * Declares the COM property bag interface: values are stored and fetched by name as variants, and
 * names are marshaled as BSTRs. PropertyBagClass implements it.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(4304), Guid("4495AD01-C993-11D1-A3E4-00A0C90AEA82"), ComImport]
    public interface _PropertyBag
    {
        /// <summary>
        /// DefaultValue is optional and is marshaled as a variant like the return value.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ReadProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DefaultValue);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        void WriteProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Struct)] object Value, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DefaultValue);
    }
}
