/*
 * Declares a dispatch-only COM interface that joins the data-bound members (ids 1 and 2) with the
 * data-source members (ids 3 and 4). Calls are resolved through IDispatch by DispId, so the ids,
 * not member order, must match the COM object.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("EB41E8C3-4442-11D1-8906-00A0C9110049"), ComImport, TypeLibType(4240), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DDataBoundAndDataSourceClass
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void PropertyChanged([In, MarshalAs(UnmanagedType.BStr)] string PropertyName = "");
        /// <summary>
        /// Returns the COM object's Boolean answer for the named property.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        bool CanPropertyChange([In, MarshalAs(UnmanagedType.BStr)] string PropertyName = "");
        /// <summary>
        /// ComAliasName marks the string as a data member name in the type library; it is still
        /// marshaled as a BSTR.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DataMemberChanged([In, MarshalAs(UnmanagedType.BStr), ComAliasName("msdatasrc.DataMember")] string DataMember = "");
        /// <summary>
        /// Exposes the COM object's DataMembers interface pointer.
        /// </summary>
        [DispId(4)]
        DataMembers DataMembers { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
