/*
 * Gives .NET a creatable COM class that adds a context interface and two methods with fixed
 * dispatch numbers, Send and OpenMailItem, to the XML persistence and action contract of its
 * neighbouring classes. Every member is extern, so the native object does all the work and the
 * type holds no managed state.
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
    [Guid("49E7DB67-C768-4DBF-91E3-8E08DCA8EADF")]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    public class CSendEmailClass : _CSendEmail, CSendEmail, _IXMLSerializable, _IAction, _IContext
    {
        /// <summary>
        /// DispId pins the dispatch identifier used for late-bound calls through IDispatch, and it
        /// has to match the identifier the native class assigns, or those calls reach a different
        /// member.
        /// </summary>
        [DispId(1610809367)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Send();
        [DispId(1610809368)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool OpenMailItem();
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
