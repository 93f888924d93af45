/*
 * Declares the hidden dual interface of a print viewer form. The four members are called through
 * the COM vtable in their declared order or by their dispatch ids. Only OpenReport takes an
 * argument, a string marshaled as a BSTR.
 */
using System;
using System.Runtime.InteropServices;

namespace SyraLia
{
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsDual), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("F43596FE-5DC4-4D64-B599-D42B7364A703")]
    public interface _IPrintViewerForm
    {
        [DispId(1610809351)]
        void PagesComit();

        [DispId(1610809352)]
        void OpenReport([MarshalAs(UnmanagedType.BStr), In] string value);

        [DispId(1610809353)]
        void Display();

        [DispId(1610809354)]
        void PreviewReport();
    }
}
