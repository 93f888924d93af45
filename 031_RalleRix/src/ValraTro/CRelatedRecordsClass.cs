/*
 * Forwards two calls to a COM object: Init sends a data-object ID as a BSTR and returns a VARIANT
 * as object, and RelatedRecordExists answers a bool for a record ID.
 */
namespace ValraTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("3B1235E8-AC50-4F99-861B-002E124B7783")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class CRelatedRecordsClass : _CRelatedRecords, CRelatedRecords
    {
        [DispIdAttribute(1610809344)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern object Init([In()] [MarshalAs(UnmanagedType.BStr)] string DataObjectID);

        /// <summary>
        /// Takes only the record ID; anything else it relies on lives in the COM object.
        /// </summary>
        [DispIdAttribute(1610809345)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool RelatedRecordExists([In()] int CurrentRecordID);
    }
}
