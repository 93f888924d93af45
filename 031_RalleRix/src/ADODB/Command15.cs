/*
 * Declares the first COM command interface, which extends _ADO. It holds three members: one sets
 * the active connection, one executes the command and returns a Recordset, and one builds a
 * Parameter. The DefaultMember attribute names Parameters as the default member.
 */
namespace ADODB
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType((short) 0x10d0), DefaultMember("Parameters"), Guid("00000508-0000-0010-8000-00AA006D2EA4")]
    public interface Command15 : _ADO
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void let_ActiveConnection([In, MarshalAs(UnmanagedType.Struct)] object ppvObject);
        /// <summary>
        /// RecordsAffected comes back through out, and Parameters is passed by ref. Options
        /// defaults to -1 when omitted.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Recordset Execute([MarshalAs(UnmanagedType.Struct), Optional] out object RecordsAffected, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Parameters, [In] int Options = -1);
        /// <summary>
        /// When arguments are left out, a call gets an empty name, the adEmpty type, the
        /// adParamInput direction and a size of 0. Size is an ADO_LONGPTR marshaled as int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Parameter CreateParameter([MarshalAs(UnmanagedType.BStr), DefaultParameterValue(""), In, Optional] string Name, [Optional, DefaultParameterValue(DataTypeEnum.adEmpty), In] DataTypeEnum Type, [Optional, In, DefaultParameterValue(ParameterDirectionEnum.adParamInput)] ParameterDirectionEnum Direction, [ComAliasName("ADODB.ADO_LONGPTR"), Optional, DefaultParameterValue(0), In] int Size, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Value);
    }
}
