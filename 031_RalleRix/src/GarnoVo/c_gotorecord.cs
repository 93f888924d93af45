/*
 * Wraps an unmanaged action component exposing XML storage, execution and an editor through COM
 * interop. Creating CGoToRecord via its CoClass gives a CGoToRecordClass, and the runtime routes
 * every extern call to the COM object.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// The interface only joins three interfaces and names XMLSerialize as the default member.
    /// </summary>
    [ComImport, Guid("9B23884A-790C-4CBC-B9B5-DF8334DD518F"), CoClass(typeof(CGoToRecordClass)), DefaultMember("XMLSerialize")]
    public interface CGoToRecord : _CGoToRecord, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }

    /// <summary>
    /// FCanCreate lets clients create the coclass. ClassInterface None keeps its surface to the
    /// interfaces listed.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("BF394CA8-A14A-4898-A906-0EAC44A7019E")]
    public class CGoToRecordClass : CGoToRecord
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// The component receives Properties by value and returns its own bool result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Execute([In][MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);

        /// <summary>
        /// AutoCompleted is optional, defaults to false and is in/out, so its value after the call
        /// comes from the component. An omitted Properties is sent as a null dispatch pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor([In][Out][Optional][DefaultParameterValue(false)] ref bool AutoCompleted, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] LormeVio.CProperties Properties);
    }
}
