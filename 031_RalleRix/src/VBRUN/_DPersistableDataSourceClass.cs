/*
 * Declares a dispatch-only COM interface that pairs the property-change notice with the
 * data-source members, reusing their ids from the related interfaces.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(4240), Guid("EB41E8C5-4442-11D1-8906-00A0C9110049"), ComImport]
    public interface _DPersistableDataSourceClass
    {
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PropertyChanged([In, MarshalAs(UnmanagedType.BStr)] string PropertyName = "");
        /// <summary>
        /// Ids jump from 1 to 3 because each member keeps the DispId it has in the combined
        /// interface; renumbering would break dispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        void DataMemberChanged([In, MarshalAs(UnmanagedType.BStr), ComAliasName("msdatasrc.DataMember")] string DataMember = "");
        [DispId(4)]
        DataMembers DataMembers { [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(4)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
