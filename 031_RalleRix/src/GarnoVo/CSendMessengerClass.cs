/*
 * Maps a creatable COM class onto a .NET type with no managed implementation, so every extern call
 * is forwarded to the native object. Besides the XML and action interfaces, it implements
 * _IContext and declares a Send method with a fixed dispatch identifier.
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
    [Guid("9E5F782F-2933-44D5-895B-863FF5D76685")]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    public class CSendMessengerClass : _CSendMessenger, CSendMessenger, _IXMLSerializable, _IAction, _IContext
    {
        /// <summary>
        /// Returns the native method's boolean result; by default a bool on a COM interface is
        /// marshaled as VARIANT_BOOL rather than as a one-byte value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809362)]
        public virtual extern bool Send();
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
