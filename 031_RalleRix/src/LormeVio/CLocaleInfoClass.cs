/*
 * Exposes a COM coclass to .NET: the GUID on the class selects the COM object that `new` creates,
 * and every member is extern, so each call runs inside that object rather than as managed code.
 * The three lookup methods return a VARIANT unwrapped to object, so callers must cast the result
 * or test its type. UserDefaultLCID is read-only.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace LormeVio
{
    [ComImport, Guid("DFC06DF8-8E89-42C1-A86E-1141E0617931"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CLocaleInfoClass : _CLocaleInfo, CLocaleInfo
    {
        // Methods
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetSpecificLocaleInfo([In] int LocaleID, [In] LocaleInfoTypeEnum LocaleInfoType);
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetSystemLocaleInfo([In] LocaleInfoTypeEnum LocaleInfoType);
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetUserLocaleInfo([In] LocaleInfoTypeEnum LocaleInfoType);
        public virtual extern int UserDefaultLCID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }
}
