/*
 * Declares a COM interface over an unmanaged report object. The Report property gets or sets an
 * ActiveReport. AttachControls takes no arguments, while RunReport, PrintReport and PreviewReport
 * each take an optional criteria string passed as a BSTR.
 */
namespace BelraRen
{
    using arpro2;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType((short) 0x10d0), Guid("A2C0D1D4-FB35-44DE-92C9-F3386CC9E1E0")]
    public interface _CReport
    {
        /// <summary>
        /// get_Report and set_Report share one DispId because they are the getter and setter of a
        /// single COM property, and SpecialName marks them as accessors.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(1745027077)][return: MarshalAs(UnmanagedType.Interface)]
        ActiveReport get_Report();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(1745027077)]
        void set_Report([In, Out, MarshalAs(UnmanagedType.Interface)] ref ActiveReport p0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003003b)]
        void AttachControls();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030041)]
        void RunReport([In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias);
        /// <summary>
        /// When the caller leaves out ShowPrintDialog, it defaults to true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030042)]
        void PrintReport([In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias, [In] bool ShowPrintDialog = true);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030043)]
        void PreviewReport([In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias);
    }
}
