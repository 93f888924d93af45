/*
 * Wraps a COM coclass with one method that takes a CFormAdvFeatures interface and returns a
 * CMenuItems interface. The returned collection is itself a COM object, so its members also run in
 * COM.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace LormeVio
{
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("BA4DD253-E4CD-42A8-AAFF-F36037BBB0BA"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CMenuItemsBuilderClass : _CMenuItemsBuilder, CMenuItemsBuilder
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CMenuItems FormAdvFeaturesToMenuItems([In, MarshalAs(UnmanagedType.Interface)] CFormAdvFeatures FormAdvFeatures);
    }
}
