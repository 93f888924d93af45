/*
 * Wraps a creatable COM class that adds _IContext and a named-property interface to the XML
 * persistence and action contract. SetProperty and GetProperty move values by name across the COM
 * boundary. Every member is extern and runs in the native object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using MSXML2;
using LormeVio;
using RalleRix;
using EvmeVio;

namespace GarnoVo
{
    [ComImport]
    [ClassInterface((short)0)]
    [Guid("C47DA6CC-3F2B-46A4-B517-F0D222C75BF4")]
    [TypeLibType((short)2)]
    public class CSyncExportClass : _CSyncExport, CSyncExport, _IContext, _IProperties, _IXMLSerializable, _IAction
    {
        /// <summary>
        /// Name travels as a BSTR and Value as a VARIANT, so Value must be a type that converts to
        /// a VARIANT; the bool result comes straight from the native side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SetProperty([MarshalAs(UnmanagedType.BStr)][In] string Name, [MarshalAs(UnmanagedType.Struct)][In] object Value);
        /// <summary>
        /// The VARIANT returned by the native object is converted back to a managed object, which
        /// the caller has to cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetProperty([MarshalAs(UnmanagedType.BStr)][In] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface)][In] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([Optional][DefaultParameterValue(false)][In][Out] ref bool AutoCompleted, [Optional][MarshalAs(UnmanagedType.Interface)][In][IDispatchConstant] CProperties Properties);
    }
}
