/*
 * Declares a COM coclass for the item type that CRecentDatabasesClass.AddRecentDatabase accepts;
 * its two declared members move its state to and from an MSXML element inside the COM server.
 */
namespace SydeTor
{
    using LormeVio;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Class CRecentDatabaseClass. This class cannot be inherited.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("6A0E691B-4AFD-4312-ADA7-70990BD3331D")]
    [ComImport]
    public class CRecentDatabaseClass : _CRecentDatabase, CRecentDatabase, _IXMLSerializable
    {
        /// <summary>
        /// Element is ref and the result is also an element, so the caller's reference may be
        /// replaced.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern public virtual MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement @Element);
        /// <summary>
        /// Element is ref, so the caller's reference may change on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern public virtual void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement @Element);
    }
}
