/*
 * Wraps a creatable COM helper that builds feature collections from a designer object and runs a
 * single feature against one. Each member carries a fixed DispId, so late-bound callers reach it
 * by that identifier. All work happens in the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// The interface adds nothing to _CFormAdvFeaturesHelper; it exists so the CoClass attribute
    /// can map new CFormAdvFeaturesHelper() to the class.
    /// </summary>
    [ComImport, Guid("41347A0E-FAE6-49BE-8494-4A1F0BC39647"), CoClass(typeof(CFormAdvFeaturesHelperClass))]
    public interface CFormAdvFeaturesHelper : _CFormAdvFeaturesHelper
    {
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("D09BB971-7ECC-4472-AFC0-4BF0FFE376B2")]
    public class CFormAdvFeaturesHelperClass : CFormAdvFeaturesHelper
    {
        /// <summary>
        /// Both arguments are in-only interface pointers, and the bool result comes from the
        /// component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809344)]
        public virtual extern bool ExecuteFormAdvFeature([In][MarshalAs(UnmanagedType.Interface)] BelraRen._IDesignerObject DesignerObject, [In][MarshalAs(UnmanagedType.Interface)] LormeVio.CFormAdvFeature FormAdvFeature);

        /// <summary>
        /// Each of the three Build methods takes only the designer object and returns a
        /// CFormAdvFeatures collection. They differ only in which component method and DispId they
        /// map to.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809345)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern LormeVio.CFormAdvFeatures BuildFormAdvFeatures([In][MarshalAs(UnmanagedType.Interface)] BelraRen._IDesignerObject DesignerObject);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809346)]
        public virtual extern LormeVio.CFormAdvFeatures BuildFormGeneralFeatures([In][MarshalAs(UnmanagedType.Interface)] BelraRen._IDesignerObject DesignerObject);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern LormeVio.CFormAdvFeatures BuildFormCustomizationFeatures([In][MarshalAs(UnmanagedType.Interface)] BelraRen._IDesignerObject DesignerObject);
    }
}
