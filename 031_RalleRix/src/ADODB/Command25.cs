/*
 * Declares the second command interface. It extends Command15 and adds Cancel.
 * let_ActiveConnection, Execute and CreateParameter are declared again with new and the same
 * DispIds, in Command15's order, because a ComImport interface's vtable holds only the members it
 * declares itself. Cancel therefore comes after them.
 */
namespace ADODB
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("0000054E-0000-0010-8000-00AA006D2EA4"), DefaultMember("Parameters"), TypeLibType((short) 0x10d0)]
    public interface Command25 : Command15
    {
        /// <summary>
        /// This redeclaration hides Command15's member on this interface but keeps DispId 1.
        /// </summary>
        [SpecialName, DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void let_ActiveConnection([In, MarshalAs(UnmanagedType.Struct)] object ppvObject);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new Recordset Execute([MarshalAs(UnmanagedType.Struct), Optional] out object RecordsAffected, [MarshalAs(UnmanagedType.Struct), In, Optional] ref object Parameters, [In] int Options = -1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        new Parameter CreateParameter([Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), In] string Name, [Optional, DefaultParameterValue(DataTypeEnum.adEmpty), In] DataTypeEnum Type, [Optional, In, DefaultParameterValue(ParameterDirectionEnum.adParamInput)] ParameterDirectionEnum Direction, [In, ComAliasName("ADODB.ADO_LONGPTR"), Optional, DefaultParameterValue(0)] int Size, [Optional, MarshalAs(UnmanagedType.Struct), In] object Value);
        /// <summary>
        /// Cancel takes no arguments and returns nothing. DispId 10 places it after the members it
        /// shares with Command15.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)]
        void Cancel();
    }
}
