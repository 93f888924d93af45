/*
 * Describes a COM interface by Guid so the runtime can forward calls to its native implementation:
 * XMLSerialize and XMLDeserialize work on an MSXML element, Execute takes a CProperties object,
 * and ShowEditor opens an editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [ComImport, Guid("91FCC6A6-910F-5202-85EA-CE7609B2FCE7"), TypeLibType(4304)]
    public interface _CNotesAndAttachments
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)]
            ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)]
            ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The bool result crosses COM as a VARIANT_BOOL by default and comes back as whatever the
        /// native Execute reports.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute(
            [In][MarshalAs(UnmanagedType.Interface)]
            LormeVio.CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor(
            [In][Out][Optional][DefaultParameterValue(false)]
            ref bool AutoCompleted,
            [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant]
            LormeVio.CProperties Properties);
    }
}
