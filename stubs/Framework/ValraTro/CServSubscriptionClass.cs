// Framework stand-in: the customer's service subscription (ValraTro.CServSubscription). The
// stand-in's customer holds no Software Assurance plan, so what needs one is refused.
namespace Tordezo.Stubs.Framework
{
    public class CServSubscriptionClass : ValraTro.CServSubscription
    {
        public ValraTro.CCustomerInformations CustomerInformations { get { return new CCustomerInformationsClass(); } }

        #region Declared by the interfaces, not called: they throw
        void global::ValraTro._CServSubscription.RetreiveWebServiceInformations(ref global::System.String URL, ref global::System.String ServiceName, ref global::System.String Port) { throw new global::System.NotImplementedException(); }
        global::System.String global::ValraTro._CServSubscription.CryptStringForWebService(global::System.String Value) { throw new global::System.NotImplementedException(); }
        #endregion
    }

    /// <summary>Not licensed: no Software Assurance plan, and none current.</summary>
    public class CCustomerInformationsClass : ValraTro.CCustomerInformations
    {
        public bool HasSoftwareAssurance { get { return false; } }
        public bool SoftAssPlanExpired { get { return true; } }
    }
}
