/*
 * Declares the COM vtable of _CFeature as two XML DOM methods. Both take the element by reference,
 * so the callee may replace it; one also returns an element.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RennoVel
{
    /// <summary>
    /// 4304 is 4096+128+64+16, the Dispatchable, NonExtensible, Dual and Hidden flags. CFeature
    /// carries the same Guid, so both names share one IID.
    /// </summary>
    [ComImport, Guid("B97B078E-D6E2-5075-A6BB-9FA2C45250A0"), TypeLibType(4304)]
    public interface _CFeature
    {
        /// <summary>
        /// InternalCall with no body sends the call to the COM object's vtable slot in declaration
        /// order, so reordering these methods would call the wrong slot.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        MSXML2.IXMLDOMElement XMLSerialize([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void XMLDeserialize([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }
}
