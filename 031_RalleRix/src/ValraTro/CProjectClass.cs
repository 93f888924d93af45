/*
 * Exposes one COM call, ClearCache, which takes no arguments and is forwarded as an extern
 * InternalCall to the COM object made from this GUID.
 */
namespace ValraTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("485A55F5-AE02-4527-B4B3-88931A285214")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class CProjectClass : _CProject, CProject
    {
        [DispIdAttribute(1610809345)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void ClearCache();
    }
}
