/*
 * Declares a COM proxy class with one method, Initialize. It hands the native object a form ID
 * string, marshalled as a BSTR, and a CDataObject interface, and it returns nothing.
 */
namespace ValraTro
{
    using RalleRix;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("0C9DB380-9570-42CA-959F-400C92E7BB4B"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComImport]
    public class CSegDefHandlerClass : _CSegDefHandler, CSegDefHandler
    {
        [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Initialize([In, MarshalAs(UnmanagedType.BStr)] string FormID, [In, MarshalAs(UnmanagedType.Interface)] CDataObject DataObject);
    }
}
