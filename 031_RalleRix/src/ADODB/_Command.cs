/*
 * Declares the interface behind Command, sharing Command's GUID. With no InterfaceType attribute
 * it is a dual interface, so member order and DispIds both matter. Each member is a
 * runtime-implemented COM call.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;

namespace ADODB
{
    [ComImport, Guid("7C57FC5F-A926-5D58-8E72-04C6D93C9EFA"), TypeLibType(4304)]
    public interface _Command
    {
        /// <summary>
        /// This is the property-put accessor, hence SpecialName. The connection argument travels as
        /// a VARIANT.
        /// </summary>
        [DispId(1), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void let_ActiveConnection([In, MarshalAs(UnmanagedType.Struct)] object ppvObject);
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Cancel();
        /// <summary>
        /// Omitted arguments take defaults: an empty Name, adEmpty, adParamInput and a Size of 0.
        /// Value is marshalled as a VARIANT.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        Parameter CreateParameter([Optional, MarshalAs(UnmanagedType.BStr), DefaultParameterValue(""), In] string Name, [Optional, DefaultParameterValue(DataTypeEnum.adEmpty), In] DataTypeEnum Type, [Optional, In, DefaultParameterValue(ParameterDirectionEnum.adParamInput)] ParameterDirectionEnum Direction, [ComAliasName("ADODB.ADO_LONGPTR"), Optional, DefaultParameterValue(0), In] int Size, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// Options defaults to -1. RecordsAffected comes back through out, and Parameters goes by
        /// ref as a VARIANT.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        Recordset Execute([MarshalAs(UnmanagedType.Struct), Optional] out object RecordsAffected, [Optional, MarshalAs(UnmanagedType.Struct), In] ref object Parameters, [In] int Options = -1);
    }
}
