/*
 * Declares a COM-created property bag class whose two methods run in the COM object, not in
 * managed code; each call is forwarded to the object behind the wrapper.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with no class interface means the object is created through COM from this Guid,
    /// and only its implemented interfaces are exposed to callers.
    /// </summary>
    [Guid("D5DE8D20-5BB8-11D1-A1E3-00A0C90F2731"), ComImport, TypeLibType(2), ClassInterface(ClassInterfaceType.None)]
    public class PropertyBagClass : _PropertyBag, PropertyBag
    {
        /// <summary>
        /// Each DispId must match the COM object's own ids, because late-bound callers reach these
        /// methods by id.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ReadProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DefaultValue);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void WriteProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Struct)] object Value, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DefaultValue);
    }
}
