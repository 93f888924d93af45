// Framework stand-in: the accounting company (ValraTro.CCompany) of the open database, named as
// the framework's company (CieInfo).
namespace Tordezo.Stubs.Framework
{
    public class CAccountingCompanyClass : ValraTro._CCompany, ValraTro.CCompany
    {
        readonly RalleRix.CApplication _framework;

        internal CAccountingCompanyClass(RalleRix.CApplication framework)
        {
            _framework = framework;
        }

        public string Name { get { return _framework.Company.Name; } }
        public ValraTro.CCurrencyInfo CurrencyInfo { get { return new CCurrencyInfoClass(); } }

        #region Declared by the interfaces, not called: they throw
        global::System.DateTime global::ValraTro._CCompany.SessionDate { get { throw new global::System.NotImplementedException(); } }
        void global::ValraTro._CCompany.ClearCachedDefaultWarehouseID() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.get_DelayedCounterFetchOverride() { throw new global::System.NotImplementedException(); }
        void global::ValraTro._CCompany.set_DelayedCounterFetchOverride(ref global::System.Boolean p0) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.get_IsDemoDb(global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::ValraTro.CFeatureHelper global::ValraTro._CCompany.FeatureHelper() { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::ValraTro._CCompany.GetCounter(global::System.String CounterName, global::System.Boolean AutoIncrement, ref global::ValraTro.enumTypeOfCounter TypeOfCounter, ref global::System.Int32 InGLAcctId, ref global::System.Boolean Success) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.SetCounter(global::System.String CounterName, global::System.String Value, ref global::ValraTro.enumTypeOfCounter TypeOfCounter, ref global::System.Int32 InGLAcctId) { throw new global::System.NotImplementedException(); }
        global::System.String global::ValraTro._CCompany.GetParam(global::System.String ParamName, global::System.String DefaultValue, global::SysaFen.CConnection CustomConnection, global::System.Boolean UseCache) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.SetParam(global::System.String ParamName, global::System.String Value, global::SysaFen.CConnection CustomConnection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.RemoveParam(global::System.String ParamName) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::ValraTro._CCompany.GetGLAccountParam(global::System.String ParamName, global::System.Int32 DefaultValue, global::SysaFen.CConnection CustomConnection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.SetGLAccountParam(global::System.String ParamName, global::System.Int32 Value) { throw new global::System.NotImplementedException(); }
        void global::ValraTro._CCompany.UpdateItemAdjustGLParamStatus(global::System.Boolean Value, global::System.Boolean DisplayReport) { throw new global::System.NotImplementedException(); }
        void global::ValraTro._CCompany.UpdateItemUPCCodes(ref global::System.String strNewCiePrefix) { throw new global::System.NotImplementedException(); }
        void global::ValraTro._CCompany.ClearCurrencyInfo() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.FiscalYearIsClosed(global::System.String FiscalYearId) { throw new global::System.NotImplementedException(); }
        global::System.String global::ValraTro._CCompany.GetFiscalYear(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.GetFirstOpenedFiscalYearDates(ref global::System.DateTime StartDate, ref global::System.DateTime EndDate) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetFirstOpenedFiscalPeriodBegDate() { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetFiscalYearStartDate(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetFiscalYearEndDate(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.String global::ValraTro._CCompany.GetFirstMonth(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::ValraTro._CCompany.GetFiscalYearPeriodCount(global::System.String Year) { throw new global::System.NotImplementedException(); }
        void global::ValraTro._CCompany.ClearFiscalYearCache() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.HasFiscalYear(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.HasNextFiscalYear(global::System.String CurrentFiscalYear, ref global::System.String NextFiscalYear) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.HasPreviousFiscalYear(ref global::System.String PreviousFiscalYear, ref global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.GetFiscalPeriodLastYear(ref global::System.DateTime BegDate, ref global::System.DateTime EndDate) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetNextFiscalYearStartDate(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetNextFiscalYearEndDate(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::ValraTro.CPeriods global::ValraTro._CCompany.GetFiscalYearPeriods(global::System.String FiscalYearId) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetPreviousFiscalYearStartDate(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetPreviousFiscalYearEndDate(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetFiscalPeriodStartDate(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetFiscalPeriodEndDate(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::ValraTro.CPeriod global::ValraTro._CCompany.GetPreviousFiscalPeriod(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetPreviousFiscalPeriodStartDate(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetPreviousFiscalPeriodEndDate(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        void global::ValraTro._CCompany.DeleteFiscalYearBudgets(global::System.String Year) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.IncludeAllFiscalYears(global::System.DateTime Date1, global::System.DateTime Date2) { throw new global::System.NotImplementedException(); }
        void global::ValraTro._CCompany.InitCompanyInfo() { throw new global::System.NotImplementedException(); }
        global::System.String global::ValraTro._CCompany.get_CieFormattedAddress(global::System.Boolean IncludePhoneInfo, global::System.Boolean IncludeCountry, global::System.Boolean IncludeRBQAndCCQ, global::LormeVio.ICulture Culture) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::ValraTro._CCompany.FiscalYearCount() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.FiscalYearExist(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.DateTime global::ValraTro._CCompany.GetNextValidDate(global::System.DateTime CurrentDate) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.IsFiscalYearPurged(global::System.String FiscalYearId) { throw new global::System.NotImplementedException(); }
        global::System.Int16 global::ValraTro._CCompany.GetCurrentQuarter(global::System.DateTime StartDate) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.SetCompanyCountryFromName(global::System.String CountryName) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.PrepareTrial(global::SyraLia.PhoenixEditionOverrideEnum Edition, ref global::SysaFen.CConnection Connection, global::LormeVio.IProgress Progress, global::SyraLia.PhoenixSpecializedEditionEnum SpecializedEdition, global::System.Boolean ForceEdition) { throw new global::System.NotImplementedException(); }
        void global::ValraTro._CCompany.PrepareTrialAppRestart(global::System.Boolean ShowMessage, global::System.String CustomMessage) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.PrepareTrialDB(global::SyraLia.PhoenixEditionOverrideEnum Edition, ref global::SysaFen.CConnection Connection, global::LormeVio.IProgress Progress) { throw new global::System.NotImplementedException(); }
        global::System.String global::ValraTro._CCompany.GetTrialDBFullPath(global::SyraLia.PhoenixEditionOverrideEnum Edition, global::System.Boolean Silent) { throw new global::System.NotImplementedException(); }
        global::System.String global::ValraTro._CCompany.GetDemoDBFullPath(global::SyraLia.PhoenixEditionOverrideEnum Edition, global::System.Boolean Create, global::System.Boolean Silent) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::ValraTro._CCompany.GetTransactionCount(global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.HasARegisteredKey() { throw new global::System.NotImplementedException(); }
        global::SyraLia.ProvinceCodeEnum global::ValraTro._CCompany.GetCieProvinceCode() { throw new global::System.NotImplementedException(); }
        global::System.String global::ValraTro._CCompany.GetProvinceName(global::SyraLia.ProvinceCodeEnum ProvinceCode) { throw new global::System.NotImplementedException(); }
        global::LormeVio.CProperties global::ValraTro._CCompany.GetProvincesList(global::System.Boolean ShowOutOfCanada) { throw new global::System.NotImplementedException(); }
        global::LormeVio.CProperties global::ValraTro._CCompany.GetProvincesCodesList(global::System.Boolean ShowOutOfCanada) { throw new global::System.NotImplementedException(); }
        global::SyraLia.GLAcctTypeChartEnum global::ValraTro._CCompany.CieAccountTypeChart() { throw new global::System.NotImplementedException(); }
        global::System.String global::ValraTro._CCompany.GetInterPayCategoriesCriterias(global::System.Boolean IncludeInternal) { throw new global::System.NotImplementedException(); }
        global::System.String global::ValraTro._CCompany.GetInterPayCodesCriterias(global::System.Boolean IncludeInternal) { throw new global::System.NotImplementedException(); }
        global::System.Object global::ValraTro._CCompany.ClearInventoryUpdateLockParam() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCompany.IsProcessingInventoryUpdate(ref global::System.String UserName) { throw new global::System.NotImplementedException(); }
        global::SyraLia.InventoryCalcMethod global::ValraTro._CCompany.InventoryCalcMethod() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
