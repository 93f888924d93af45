/*
 * Wraps a COM sync header. It is set up from a SyncStatusEnum and an optional connection. Through
 * _IXMLSerializable it can also be written to or read from an MSXML DOM element.
 */
using SysaFen;
using EvmeVio;
using LormeVio;
using MSXML2;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport]
    [Guid("B218DCBB-65DF-4F79-9B5E-B66E2179E5A3")]
    [TypeLibType(2)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CSyncHeaderClass : _CSyncHeader, CSyncHeader, _IXMLSerializable
    {
        [DispId(1610809353)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Initialize([In] SyncStatusEnum SyncStatus, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] CConnection Connection);

        /// <summary>
        /// The element is passed by reference and an element is also returned. The COM side may
        /// therefore both replace the caller's reference and hand back a result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
    }
}
