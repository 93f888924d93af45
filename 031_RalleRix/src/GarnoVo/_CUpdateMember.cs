/*
 * COM interface with the same four members, in the same order, as _CUpdateEventParam, but with its
 * own GUID, so an object supporting one need not support the other.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Runtime.InteropServices.CustomMarshalers;
using System.Collections;
using System.Windows.Forms;
using RalleRix;
using BelraRen;
using MSXML2;
using LormeVio;
using EvmeVio;

namespace GarnoVo
{
    [ComImport, Guid("1578ACE9-BF97-5BE0-8A04-394D659C0B5A"), TypeLibType(4304)]
    public interface _CUpdateMember
    {
        /// <summary>
        /// The element is passed by reference both ways, so the caller's variable may point to a
        /// different element after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        /// <summary>
        /// Both arguments may be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] CProperties Properties);
    }
}
