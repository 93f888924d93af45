/*
 * Wraps an unmanaged action component that can be stored as XML, run with a property set, and
 * edited. The CoClass link lets new CExportRecord() build a CExportRecordClass, and every extern
 * call is marshalled to the COM object.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// The interface declares no members of its own; XMLSerialize is named the default member for
    /// late-bound access.
    /// </summary>
    [ComImport, DefaultMember("XMLSerialize"), Guid("2A1C2AA1-0F25-4A16-A58F-92F1001B0BF2"), CoClass(typeof(CExportRecordClass))]
    public interface CExportRecord : _CExportRecord, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
    }

    /// <summary>
    /// ClassInterface None means no extra class interface is generated, so callers reach the object
    /// only through the interfaces it lists.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("1DEE2D63-11D8-4BF5-8316-EB5E23A6C308")]
    public class CExportRecordClass : CExportRecord
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// Properties is in-only here, unlike the by-ref form used by the editors of condition
        /// types.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Execute([In][MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);

        /// <summary>
        /// AutoCompleted defaults to false when omitted and is in/out, so the component can write a
        /// value back. An omitted Properties goes across as a null dispatch pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor([In][Out][Optional][DefaultParameterValue(false)] ref bool AutoCompleted, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] LormeVio.CProperties Properties);
    }
}
