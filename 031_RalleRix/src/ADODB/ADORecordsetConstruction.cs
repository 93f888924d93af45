/*
 * Declares the COM interface that moves a rowset, a chapter and a row position in and out of a
 * recordset. Rowset and RowPosition travel as raw IUnknown in both directions. Chapter is a plain
 * int.
 */
namespace ADODB
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType((short) 0x1200), ComImport, Guid("00000283-0000-0010-8000-00AA006D2EA4")]
    public interface ADORecordsetConstruction
    {
        [DispId(0x60020000)]
        object Rowset { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IUnknown)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.IUnknown)] set; }
        /// <summary>
        /// The ADO_LONGPTR alias is carried here as a 32-bit int, so a chapter value wider than 32
        /// bits cannot pass through this signature.
        /// </summary>
        [DispId(0x60020002), ComAliasName("ADODB.ADO_LONGPTR")]
        int Chapter { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: ComAliasName("ADODB.ADO_LONGPTR")] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, ComAliasName("ADODB.ADO_LONGPTR")] set; }
        /// <summary>
        /// Unlike Rowset, RowPosition declares its setter before its getter.
        /// </summary>
        [DispId(0x60020004)]
        object RowPosition { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.IUnknown)] set; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IUnknown)] get; }
    }
}
