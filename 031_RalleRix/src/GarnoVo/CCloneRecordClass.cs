/*
 * Declares a creatable COM class whose members are all extern and run in the COM component through
 * interop. One group takes a DataObjectID and a section and yields XML as a returned string, a
 * by-ref string or a by-ref MSXML document. A second group takes a section and XML as a string or
 * a document. XMLSerialize, XMLDeserialize, Execute and ShowEditor carry no DispId of their own.
 */
namespace GarnoVo
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;


    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("87AA9BD2-CB5E-4BC3-84CD-DA35FF751949")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CCloneRecordClass : _CCloneRecord, CCloneRecord, LormeVio._IXMLSerializable, RalleRix._IAction
    {
        /// <summary>
        /// Returns the XML text directly, while SerializeRecordString hands it back through a
        /// by-ref string and returns a bool. CopyMode defaults to false in both.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string SerializeRecordStringDirect([In, MarshalAs(UnmanagedType.BStr)] string DataObjectID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] bool CopyMode = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000f)]
        public virtual extern bool SerializeRecordString([In, MarshalAs(UnmanagedType.BStr)] string DataObjectID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string DocumentString, [In] bool CopyMode = false);
        /// <summary>
        /// Document is passed both ways, so the caller can pass a document in and receives whatever
        /// document the component leaves in the reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030010)]
        public virtual extern bool SerializeRecord([In, MarshalAs(UnmanagedType.BStr)] string DataObjectID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMDocument2 Document, [In] bool CopyMode = false);
        /// <summary>
        /// Unlike the serialize methods, CopyMode has no default here and must be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001d)]
        public virtual extern bool FillDataFromXMLString([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.BStr)] string DocumentString, [In] bool CopyMode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001e)]
        public virtual extern bool FillDataFromXML([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 Document, [In] bool CopyMode);
        /// <summary>
        /// Element is passed by reference both ways, and an element is also returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// AutoCompleted defaults to false and is copied back through the reference. Properties may
        /// be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }
}
