// Framework stand-in: the product information of the licensing (RennoVel.CProductInfo): the customer
// that the working folder's configuration names (its "Customer" property), else empty, and no
// distributor (0, which DistributorEnum leaves unnamed). It holds no key and accepts none.
namespace Tordezo.Stubs.Framework
{
    public class CProductInfoClass : RennoVel.CProductInfo
    {
        public string Customer
        {
            get { return ((CPropertiesClass)new RalleRix.CAppObjectClass().Application.Config).GetText("Customer", ""); }
        }

        public RennoVel.DistributorEnum Distributor { get { return default(RennoVel.DistributorEnum); } }

        #region Declared by the interfaces, not called: they throw
        string RennoVel._CProductInfo.GetProductID(bool Binary) { throw new System.NotImplementedException(); }
        string RennoVel._CProductInfo.FormatProductID() { throw new System.NotImplementedException(); }
        bool RennoVel._CProductInfo.ParseKey(string Key, bool IsBinary) { throw new System.NotImplementedException(); }
        #endregion
    }
}
