using EvmeVio;
using LormeVio;
using MSXML2;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    /// <summary>
    /// The XML members have no DispId and bind by interface vtable order, so their declaration
    /// order must match _IXMLSerializable.
    /// </summary>
    [ComImport]
    [Guid("FF42D094-32C9-49D5-9E26-B8ED27944094")]
    [TypeLibType(2)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CSyncRecordClass : _CSyncRecord, CSyncRecord, _IXMLSerializable
    {
        /// <summary>
        /// This uses the fully qualified MSXML2 type because both EvmeVio and MSXML2 are imported.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// RecordAction is in/out, so the native side may change the action requested by the
        /// caller.
        /// </summary>
        [DispId(1610809366)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Init([In] int RecordId, [In][MarshalAs(UnmanagedType.Interface)] ISection Section, [In][Out] ref SyncRecordActionEnum RecordAction);

        /// <summary>
        /// ExcludeSyncColumns defaults to false, which means sync columns are loaded unless the
        /// caller asks otherwise.
        /// </summary>
        [DispId(1610809367)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void LoadCurrentData([In] bool ExcludeSyncColumns = false);

        /// <summary>
        /// Condition is raw criteria text. Connection is qualified with SysaFen because this
        /// file does not import that namespace. The bool result tells whether a record was loaded.
        /// </summary>
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool LoadRecord([In][MarshalAs(UnmanagedType.BStr)] string Condition, [In][MarshalAs(UnmanagedType.Interface)] ISection Section, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] SysaFen.CConnection Connection, [In] bool ExcludeSyncColumns = false);

        /// <summary>
        /// Returns the where clause as a BSTR string built by the native component.
        /// </summary>
        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string BuildWhereClause();
    }
}
