/*
 * Wraps a COM coclass holding a Value and a DataType. Through the _IXMLSerializable interface it
 * can also be written to an XML element with XMLSerialize, which returns an element, and read from
 * one with XMLDeserialize. Both methods take the element by ref.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace LormeVio
{
    /// <summary>
    /// The class implements three interfaces, so a single COM object answers for CParameter and
    /// _IXMLSerializable alike.
    /// </summary>
    [Guid("E8B2FEFC-086F-4497-A8DA-A4E462CC205D"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CParameterClass : _CParameter, CParameter, _IXMLSerializable
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x68030000), SpecialName]
        public virtual extern void let_Value([In, MarshalAs(UnmanagedType.Struct)] object p0);
        /// <summary>
        /// No DispId is given on either XML method, because they implement _IXMLSerializable.
        /// Element is ref, so the caller's variable may be replaced.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), Out, In] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Value goes across as a VARIANT in both directions; let_Value above shares DispId
        /// 0x68030000 with it.
        /// </summary>
        public virtual extern object Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// DataType is a VBA.VbVarType, the VBA enumeration of variant type codes.
        /// </summary>
        public virtual extern VBA.VbVarType DataType { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }
}
