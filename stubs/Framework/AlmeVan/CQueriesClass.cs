// Framework stand-in: the accounting core's query helpers (AlmeVan.CQueries), which CPhoenixApp.Queries
// hands out: the inventory helper.
namespace Tordezo.Stubs.Framework
{
    public class CAccountingQueriesClass : AlmeVan.CQueries
    {
        /// <summary>A new inventory helper on the company database.</summary>
        public AlmeVan.CInventoryHelper GetNewInventoryHelper()
        {
            return new CInventoryHelperClass();
        }

        #region Declared by the interfaces, not called: they throw
        global::AlmeVan.CGeneralLedgerHelper global::AlmeVan._CQueries.GetNewGeneralLedgerHelper() { throw new global::System.NotImplementedException(); }
        global::AlmeVan.CCustomerHelper global::AlmeVan._CQueries.GetNewCustomerHelper() { throw new global::System.NotImplementedException(); }
        global::AlmeVan.CSupplierHelper global::AlmeVan._CQueries.GetNewSupplierHelper() { throw new global::System.NotImplementedException(); }
        global::AlmeVan.CProjectHelper global::AlmeVan._CQueries.GetNewProjectHelper() { throw new global::System.NotImplementedException(); }
        global::AlmeVan.CEmployeeHelper global::AlmeVan._CQueries.GetNewEmployeeHelper() { throw new global::System.NotImplementedException(); }
        global::AlmeVan.CTrxRecHelper global::AlmeVan._CQueries.GetNewTrxRecHelper() { throw new global::System.NotImplementedException(); }
        global::AlmeVan.CTermHelper global::AlmeVan._CQueries.GetNewTermHelper() { throw new global::System.NotImplementedException(); }
        global::AlmeVan.CTaxHelper global::AlmeVan._CQueries.GetNewTaxHelper() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
