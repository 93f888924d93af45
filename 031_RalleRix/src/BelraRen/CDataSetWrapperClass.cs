/*
 * Gives .NET code a creatable COM class whose operations are opening and closing, adding, saving,
 * cancelling, deleting, finding, moving between records, refreshing and resyncing, along with
 * per-field value queries. Each member is an extern stub implemented by the runtime, so no logic
 * runs in managed code: the interop layer marshals the arguments and forwards each call to the COM
 * object. Callers reach the object through the two interfaces it implements.
 */
namespace BelraRen
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with FCanCreate lets new create the COM object registered under this GUID.
    /// ClassInterfaceType.None means no extra class interface is generated, so only the listed
    /// interfaces are exposed.
    /// </summary>
    [Guid("627B932A-DD4F-4C91-9182-8D983EE90E4D"), ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CDataSetWrapperClass : _CDataSetWrapper, CDataSetWrapper
    {
        /// <summary>
        /// Every parameter is optional. An omitted OpenMode is sent as OpenModeEnum.omDefault.
        /// Criterias travels as a BSTR, and Parameters travels as a VARIANT, so any marshalable
        /// value can be passed in it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)]
        public virtual extern void OpenObject([Optional, In, DefaultParameterValue(EvmeVio.OpenModeEnum.omDefault)] EvmeVio.OpenModeEnum OpenMode, [Optional, MarshalAs(UnmanagedType.BStr), In] string Criterias, [Optional, In] int ParentID, [Optional, MarshalAs(UnmanagedType.Struct), In] object Parameters);
        [DispId(0x6003000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void CloseObject();
        /// <summary>
        /// Calling Save() with no argument sends an ID of 0. The bool result is whatever the COM
        /// method reports.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000e)]
        public virtual extern bool Save([In] int ID = 0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000f)]
        public virtual extern void AddNew();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)]
        public virtual extern void CancelUpdate();
        /// <summary>
        /// The get_ members are indexed property getters keyed by a field name passed as a BSTR.
        /// This one and get_OriginalValue return a VARIANT unwrapped to object, so callers must
        /// cast the result themselves.
        /// </summary>
        [DispId(0x68030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_UnderlyingValue([MarshalAs(UnmanagedType.BStr), In] string Field);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x68030003)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_OriginalValue([MarshalAs(UnmanagedType.BStr), In] string Field);
        /// <summary>
        /// Unlike the two value getters, this one reports the field's null state directly as a bool
        /// rather than as a VARIANT.
        /// </summary>
        [DispId(0x68030002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool get_ValueIsNull([MarshalAs(UnmanagedType.BStr), In] string Field);
        /// <summary>
        /// Calling Resync() with no argument passes true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030011)]
        public virtual extern void Resync([In] bool ResyncAll = true);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030012)]
        public virtual extern bool Delete();
        /// <summary>
        /// Value is marshalled as a VARIANT, so the value to match can be of any type the COM side
        /// accepts.
        /// </summary>
        [DispId(0x60030013), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Find([MarshalAs(UnmanagedType.BStr), In] string Field, [MarshalAs(UnmanagedType.Struct), In] object Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030014)]
        public virtual extern void MoveFirst();
        [DispId(0x60030015), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void MoveLast();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030016)]
        public virtual extern void MovePrevious();
        [DispId(0x60030017), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void MoveNext();
        [DispId(0x60030018), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Refresh();
    }
}
