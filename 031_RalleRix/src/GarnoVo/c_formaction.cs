/*
 * Wraps an unmanaged action component that serializes to XML, executes with a property set and
 * opens an editor. Creating CFormAction through its CoClass yields a CFormActionClass, and the
 * runtime forwards each extern call to the COM object.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// No members are declared here; everything comes from the three joined interfaces, with
    /// XMLSerialize as the default member.
    /// </summary>
    [ComImport, CoClass(typeof(CFormActionClass)), DefaultMember("XMLSerialize"), Guid("DED936BB-26B5-4AC8-9C32-94835F8DEB98")]
    public interface CFormAction : _CFormAction, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }

    /// <summary>
    /// FCanCreate marks the coclass as creatable by clients. ClassInterface None exposes it only
    /// through its listed interfaces.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("8F2F861C-E726-40EC-BA27-CF9030A303C2")]
    public class CFormActionClass : CFormAction
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// The bool result is passed back unchanged from the component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Execute([In][MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);

        /// <summary>
        /// AutoCompleted defaults to false and can be written back by the component; an omitted
        /// Properties arrives as a null dispatch pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor([In][Out][Optional][DefaultParameterValue(false)] ref bool AutoCompleted, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] LormeVio.CProperties Properties);
    }
}
