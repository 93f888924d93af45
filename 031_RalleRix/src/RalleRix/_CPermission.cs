/*
 * Declares the COM interface for cloning a permission and for writing its state to, or reading it
 * from, an MSXML DOM element. The runtime forwards each call to the COM object behind the
 * interface.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;
using RalleRix;
using GarnoVo;
using BelraRen;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices.ComTypes;

namespace RalleRix
{
    /// <summary>
    /// On a ComImport interface the declaration order of the methods sets the COM slot each call
    /// uses, so reordering them would call the wrong methods.
    /// </summary>
    [ComImport, Guid("D613071E-7A06-5E2A-9CEF-2F6FEABC0E56"), TypeLibType(4304)]
    public interface _CPermission
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        EvmeVio.IPermission GetClone();
        /// <summary>
        /// Element is passed by reference in both directions, so the callee may hand back a
        /// different element object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
    }
}
