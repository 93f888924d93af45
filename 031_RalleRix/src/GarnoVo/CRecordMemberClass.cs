/*
 * Exposes a creatable COM class that implements only the XML-serializable interface, and the
 * runtime forwards both of its methods to the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// Unlike the action classes beside it, this class does not implement the action interface, so
    /// it offers no Execute or ShowEditor.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("600F3428-B615-4DCE-93EB-89F0EB900ABC")]
    public class CRecordMemberClass : _CRecordMember, CRecordMember, LormeVio._IXMLSerializable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element);
    }
}
