/*
 * Read-only string constants held by a COM object: eight DATA_ names and twenty-three FORM_ names,
 * each fetched by its own getter, so their values come from the COM server and never appear in
 * this code.
 */
using System.Runtime.InteropServices;

namespace ValraTro
{
    /// <summary>
    /// The identifiers of the accounting application's data objects (DATA_) and forms (FORM_),
    /// reached through CPhoenixApp.Declares.
    /// </summary>
    [Guid("6F0C2B0E-8D3A-4C52-9C1B-2E7A4D9B5C31")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _CDeclares
    {
        /// <summary>
        /// Because no InterfaceType is given, the interface is dual and the declaration order fixes
        /// each getter's vtable slot, so adding, removing or reordering members makes later calls
        /// reach the wrong property; the BStr marker turns the returned COM string into a .NET
        /// string.
        /// </summary>
        string DATA_CUST { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string DATA_EMPL { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string DATA_ITEM { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string DATA_ITEM_ASSEMBLY_HEADER { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string DATA_PURCHASE_HEADER { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string DATA_SUPP { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string DATA_TERM { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string DATA_TO_DO { [return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// The FORM_ names follow the DATA_ ones; a new identifier has to go after FORM_ZOOM_SUPP
        /// so that the slots already in use stay unchanged.
        /// </summary>
        string FORM_CHQ { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_CUST_CONTACT { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_CUST_INFO { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_EMPL_INFO { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_EXP_ENTRIES { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_INVOICE { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_INVOICE_CASH_SALES { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_INVOICE_CREDITS { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_INVOICE_ORDERS { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_INVOICE_QUOTES { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_INVOICING { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_OUTLOOK_CUSTOM_WIZARD { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_PAYMENT { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_PURCHASE { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_PURCHASE_RECEIVEBILL { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_PURCHASE_RECEIVEITEMS { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_PURCHASE_RECEIVEITEMS_WITHBILL { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_ROE_WIZARD { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_SUPP_CONTACT { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_SUPP_INFO { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_SUPP_PAYMENT { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_ZOOM_CUST { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string FORM_ZOOM_SUPP { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
