/*
 * Wraps an unmanaged action component with XML storage, execution and an editor, exposed through
 * the standard COM interop pattern. new CFormValidate() creates a CFormValidateClass whose extern
 * members are all carried out by the COM object.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// The interface declares nothing itself; XMLSerialize is the default member for late-bound
    /// access.
    /// </summary>
    [ComImport, Guid("70247A35-E37A-4D76-AC79-1A8EECFEC9C1"), CoClass(typeof(CFormValidateClass)), DefaultMember("XMLSerialize")]
    public interface CFormValidate : _CFormValidate, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("F50D328C-4180-4097-86C2-772BD524FD7F")]
    public class CFormValidateClass : CFormValidate
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// Properties goes in by value as an interface pointer; the result is the component's bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Execute([In][MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);

        /// <summary>
        /// When left out, AutoCompleted starts as false. The component may change it because it is
        /// in/out, and a missing Properties is sent as a null dispatch pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor([In][Out][Optional][DefaultParameterValue(false)] ref bool AutoCompleted, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] LormeVio.CProperties Properties);
    }
}
