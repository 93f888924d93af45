/*
 * Wraps an unmanaged action component with the same XML, execute and editor members as the other
 * action wrappers, plus one member that takes an export format. Constructing CExportReport through
 * its CoClass yields a CExportReportClass whose extern methods all run in the COM object.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// Beyond the joined interfaces, the interface adds nothing; XMLSerialize is its default
    /// member.
    /// </summary>
    [ComImport, Guid("F20886D6-58CE-4807-A671-73C53FC3FD3E"), DefaultMember("XMLSerialize"), CoClass(typeof(CExportReportClass))]
    public interface CExportReport : _CExportReport, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("7B47818E-160E-479E-A6F6-07547D472E73")]
    public class CExportReportClass : CExportReport
    {
        /// <summary>
        /// The DispId pins the dispatch identifier, so late-bound callers must reach this member
        /// under that number. Format goes in by value, and the bool result is whatever the
        /// component returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809363)]
        public virtual extern bool SelectExportPath([In] ExportFormatEnum Format);

        /// <summary>
        /// Element travels in and out, so the caller's reference may point elsewhere after the
        /// call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// Properties is passed in only; it cannot be replaced.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Execute([In][MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);

        /// <summary>
        /// If AutoCompleted is omitted, it starts as false; the component may change it. An omitted
        /// Properties becomes a null dispatch pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor([In][Out][Optional][DefaultParameterValue(false)] ref bool AutoCompleted, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] LormeVio.CProperties Properties);
    }
}
