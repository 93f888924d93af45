/*
 * Declares an imported COM interface whose native object handles XML serialization through an
 * MSXML element, an Execute call given a CProperties object, and a ShowEditor call.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    [ComImport, Guid("4C7E9751-7F46-52CB-A78D-58B940C16E85"), TypeLibType(4304)]
    public interface _CSetDirtyState
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([MarshalAs(UnmanagedType.Interface)][In] CProperties Properties);
        /// <summary>
        /// Properties is optional and tagged IDispatchConstant, so an omitted argument gets an
        /// IDispatch constant default; AutoCompleted defaults to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([Optional][DefaultParameterValue(false)][In][Out] ref bool AutoCompleted, [Optional][MarshalAs(UnmanagedType.Interface)][In][IDispatchConstant] CProperties Properties);
    }
}
