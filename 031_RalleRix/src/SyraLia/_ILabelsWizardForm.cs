/*
 * Declares the hidden dual interface of a labels wizard form. Its only member, DisplayReport,
 * takes the report as an IDispatch object plus a print flag and returns a bool.
 */
using System;
using System.Runtime.InteropServices;

namespace SyraLia
{
    [Guid("4DE54FB6-178D-43D8-BD22-6486E0ED0D0B"), InterfaceType(ComInterfaceType.InterfaceIsDual), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _ILabelsWizardForm
    {
        [DispId(1610809344)]
        bool DisplayReport([MarshalAs(UnmanagedType.IDispatch), In] object Report, [In] bool OnPrint);
    }
}
