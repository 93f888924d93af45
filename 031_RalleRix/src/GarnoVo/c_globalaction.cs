/*
 * Wraps an unmanaged action component that can be serialized to XML, executed with properties and
 * edited. Through its CoClass link, new CGlobalAction() constructs a CGlobalActionClass, and each
 * extern method is dispatched to the COM object.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// No members of its own are declared; XMLSerialize is the default member.
    /// </summary>
    [ComImport, Guid("2EFEAD81-0432-46DC-ADAC-3BA09980980D"), CoClass(typeof(CGlobalActionClass)), DefaultMember("XMLSerialize")]
    public interface CGlobalAction : _CGlobalAction, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }

    /// <summary>
    /// The class is creatable and exposes only its listed interfaces, with no generated class
    /// interface.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("A9E1F1E3-0718-4210-8786-1E91C63EDF16")]
    public class CGlobalActionClass : CGlobalAction
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// Properties is in-only, and the bool comes from the component unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Execute([In][MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);

        /// <summary>
        /// An omitted AutoCompleted begins as false and may be written back by the component. An
        /// omitted Properties is a null dispatch pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor([In][Out][Optional][DefaultParameterValue(false)] ref bool AutoCompleted, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] LormeVio.CProperties Properties);
    }
}
