/*
 * Gives managed code the shape of a native COM interface: XML serialization and deserialization
 * over an MSXML element, an Execute call taking a CProperties object, and an editor call.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    [ComImport, Guid("AABF5030-6A25-57A3-A25E-683015B08ED8"), TypeLibType(4304)]
    public interface _CSelectPicture
    {
        /// <summary>
        /// The element travels as a COM interface pointer in both directions, so the native side
        /// may leave it as is or swap it for another element.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([MarshalAs(UnmanagedType.Interface)][In] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([Optional][DefaultParameterValue(false)][In][Out] ref bool AutoCompleted, [Optional][MarshalAs(UnmanagedType.Interface)][In][IDispatchConstant] CProperties Properties);
    }
}
