/*
 * Declares a dispatch-only COM interface with only the data-source members. Their ids start at 3,
 * matching the combined interface, even though ids 1 and 2 are absent.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(4240), Guid("EB41E8C2-4442-11D1-8906-00A0C9110049"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport]
    public interface _DDataSourceClass
    {
        /// <summary>
        /// Keep DispId 3; late-bound calls find the method by this number, not by name or position.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DataMemberChanged([In, MarshalAs(UnmanagedType.BStr), ComAliasName("msdatasrc.DataMember")] string DataMember = "");
        [DispId(4)]
        DataMembers DataMembers { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
