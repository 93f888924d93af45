/*
 * Single COM call: GetParamAccountTypes sends ParamName as a BSTR and returns the COM object's
 * BSTR answer as a .NET string, forwarded because the method is extern InternalCall on a ComImport
 * class.
 */
namespace ValraTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("E89548AD-9DDD-486D-9A7A-6436499EA09C")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class CParamAcctTypeClass : _CParamAcctType, CParamAcctType
    {
        [DispIdAttribute(1610809344)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern string GetParamAccountTypes([In()] [MarshalAs(UnmanagedType.BStr)] string ParamName);
    }
}
