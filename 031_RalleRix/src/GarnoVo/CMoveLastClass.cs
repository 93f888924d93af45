/*
 * Declares a COM class that managed code can create with new; its methods carry no body, so each
 * call passes through the runtime to the COM implementation.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// Because the class implements both the action and the XML-serializable interfaces, an
    /// instance can be used wherever either interface is expected.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("208B413A-3880-4CB6-97D0-FE44E2C84FB8")]
    public class CMoveLastClass : _CMoveLast, CMoveLast, LormeVio._IXMLSerializable, RalleRix._IAction
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element);
        
        /// <summary>
        /// XMLDeserialize returns nothing, so any result reaches the caller only through the
        /// by-reference Element, which the COM side may replace.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute(
            [In][MarshalAs(UnmanagedType.Interface)] 
            LormeVio.CProperties Properties);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor(
            [In][Out][Optional][DefaultParameterValue(false)] 
            ref bool AutoCompleted, 
            [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] 
            LormeVio.CProperties Properties);
    }
}
