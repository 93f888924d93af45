// Framework stand-in: the licensing of the suite (RennoVel.CLicensing), with no licence: no
// product is fully licensed. The product information names the customer of the configuration
// (its "Customer" property, else empty); it is no licence.
namespace Tordezo.Stubs.Framework
{
    public class CLicensingClass : RennoVel.CLicensing
    {
        public bool IsFullyLicensed(string ProductGUID = "") { return false; }
        public RennoVel.CProductInfo ProductInfo { get { return new CProductInfoClass(); } }

        #region Declared by the interfaces, not called: they throw
        #endregion
    }
}
