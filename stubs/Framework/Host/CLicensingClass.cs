// Framework stand-in: the licensing of the suite (RennoVel.CLicensing), with no licence: no
// product is fully licensed and there is no product information.
namespace Tordezo.Stubs.Framework
{
    public class CLicensingClass : RennoVel.CLicensing
    {
        public bool IsFullyLicensed(string ProductGUID = "") { return false; }
        public RennoVel.CProductInfo ProductInfo { get { return null; } }

        #region Declared by the interfaces, not called: they throw
        #endregion
    }
}
