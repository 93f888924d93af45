/*
 * Gives managed callers a typed view of a native COM object with four methods: writing to and
 * reading from an MSXML element, running with a CProperties argument, and opening an editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    /// <summary>
    /// Casting a runtime callable wrapper to this type queries the object for this Guid; if the
    /// object lacks it, the cast throws InvalidCastException.
    /// </summary>
    [ComImport, Guid("1FE2C6F6-4583-5E6E-A443-1904E8AC0E82"), TypeLibType(4304)]
    public interface _CMoveNext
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
