/*
 * One COM call: CreateCustomFieldsControls passes an EvmeVio.ISection and an arpro2.ActiveReport
 * as interface pointers and returns nothing, so its results show up in those objects or the COM
 * object, not in a return value.
 */
namespace ValraTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("2F61EFCF-9A3E-4D7D-96C0-56A1A41A3965")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class CReportHelperClass : _CReportHelper, CReportHelper
    {
        [DispIdAttribute(1610809344)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void CreateCustomFieldsControls([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] [MarshalAs(UnmanagedType.Interface)] arpro2.ActiveReport Report);
    }
}
