#pragma warning disable 1591

namespace SydeTor
{
    /// <summary>
    /// ComImport and this GUID bind the interface to an existing COM interface, so the GUID must
    /// stay unchanged: casting a COM object to the interface asks it for this IID, and the cast
    /// throws InvalidCastException when the object does not support it. FDispatchable and FDual
    /// mean the interface can be reached both through IDispatch and through its vtable.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("A3735805-2A87-49D1-8274-C26F7C83F5B3")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _CUtils
    {

        /// <summary>
        /// Early-bound calls use vtable position, so this member must stay first and the four
        /// members must keep their order. The DispId serves late-bound IDispatch callers. The BSTR
        /// return is converted to a managed string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        string FixSQLServerDatabaseName([System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value);

        /// <summary>
        /// Value is passed by ref with In and Out, so the BSTR is marshaled both ways and the COM
        /// side can write a different string back into the caller's variable. Silent has a C#
        /// default of true, so IsValidSQLServerDatabaseName(ref name) passes true.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool IsValidSQLServerDatabaseName([System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OutAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Value, [System.Runtime.InteropServices.InAttribute()] bool Silent=true);

        /// <summary>
        /// No check runs on the managed side before the call; the bool result comes straight from
        /// the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool IsSQLServerReservedWord([System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value);

        /// <summary>
        /// The connection is marshaled as a COM interface pointer, so any object implementing
        /// SysaFen.CConnection, such as a CConnectionClass instance, can be passed.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool IsSQLServerExpressEdition([System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] SysaFen.CConnection Connection);
    }
}

#pragma warning restore 1591
