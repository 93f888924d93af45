/*
 * The ComImport class for the command object. Creating it with new asks COM for the class
 * registered under its Guid. ClassInterfaceType.None means no generated class interface, so
 * callers work through _Command and Command. Every member is virtual extern and forwards straight
 * to the COM object.
 */
namespace ADODB
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType((short) 6), DefaultMember("Parameters"), Guid("00000507-0000-0010-8000-00AA006D2EA4")]
    public class CommandClass : _Command, Command
    {
        /// <summary>
        /// Takes a VARIANT-marshaled object, so the argument may be a connection object or another
        /// value the COM side accepts.
        /// </summary>
        [DispId(1), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_ActiveConnection([In, MarshalAs(UnmanagedType.Struct)] object ppvObject);
        /// <summary>
        /// Shares DispId 10 with Command25.Cancel.
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Cancel();
        /// <summary>
        /// Has the same defaults as the interface: empty name, adEmpty, adParamInput, size 0.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Parameter CreateParameter([Optional, MarshalAs(UnmanagedType.BStr), DefaultParameterValue(""), In] string Name, [Optional, DefaultParameterValue(DataTypeEnum.adEmpty), In] DataTypeEnum Type, [Optional, In, DefaultParameterValue(ParameterDirectionEnum.adParamInput)] ParameterDirectionEnum Direction, [ComAliasName("ADODB.ADO_LONGPTR"), Optional, DefaultParameterValue(0), In] int Size, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// RecordsAffected is filled on return. Options is -1 when the caller omits it.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern Recordset Execute([MarshalAs(UnmanagedType.Struct), Optional] out object RecordsAffected, [Optional, MarshalAs(UnmanagedType.Struct), In] ref object Parameters, [In] int Options = -1);
    }
}
