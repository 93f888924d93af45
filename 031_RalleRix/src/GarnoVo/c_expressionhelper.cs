/*
 * Wraps a creatable COM helper with a single dispatch member that works on an expression string,
 * optionally given a data object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace GarnoVo
{
    [ComImport, CoClass(typeof(CExpressionHelperClass)), Guid("02F8B75B-2F00-4E10-ACBB-CD1D6480C086")]
    public interface CExpressionHelper : _CExpressionHelper
    {
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("99283808-06E1-4DA3-8CAB-B0B93D794775")]
    public class CExpressionHelperClass : CExpressionHelper
    {
        /// <summary>
        /// Expression is an in/out BSTR, so the caller's string may be replaced. An omitted
        /// DataObject is sent as a missing optional value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809344)]
        public virtual extern bool Display([In][Out][MarshalAs(UnmanagedType.BStr)] ref string Expression, [In][Optional][MarshalAs(UnmanagedType.Interface)] RalleRix.CDataObject DataObject);
    }
}
