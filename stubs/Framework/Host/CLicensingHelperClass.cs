// Framework stand-in: the licensing helper of the suite (RalleRix.CLicensingHelper). Its licence
// store is empty: loading it succeeds, and every licence, activation, developer licence and
// edition check answers "not licensed". No key, setting or date changes that.
namespace Tordezo.Stubs.Framework
{
    public class CLicensingHelperClass : RalleRix.CLicensingHelper
    {
        public bool LoadLicenses(bool AllowActivation = true, bool SkipRefresh = false) { return true; }
        public bool ActivateProduct(string ProductKey = "") { return false; }
        public bool AuthenticateProduct(ref int ErrorCode) { return false; }
        public bool GetSynergyDeveloperData(ref string DevCode) { return false; }
        public bool GetSynergyDeveloperPrefix(ref string DevPrefix) { return false; }
        public bool IsDashboardLicensed() { return false; }
        public bool IsEnterpriseSQL() { return false; }
        public RalleRix.DashboardEditionEnum DashboardEdition { get { return RalleRix.DashboardEditionEnum.ddeUnlicensed; } }

        public bool IsSQLServerLicensed(bool ShowMessage, ref string Message, ref bool ExpressOnly)
        {
            Message = "";
            ExpressOnly = false;
            return false;
        }

        #region Declared by the interfaces, not called: they throw
        void global::RalleRix._CLicensingHelper.RefreshLicensesSettings() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CLicensingHelper.SilentReactivation() { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CLicensingHelper.KillApp() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CLicensingHelper.RefreshLicenses(global::System.Boolean AllowKillApp) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CLicensingHelper.SilentRefreshLicenses() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
