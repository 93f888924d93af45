// Framework stand-in: the currencies of the accounting company (ValraTro.CCurrencyInfo).
namespace Tordezo.Stubs.Framework
{
    /// <summary>The company's currencies: the stand-in's company keeps its books in its home currency only.</summary>
    public class CCurrencyInfoClass : ValraTro._CCurrencyInfo, ValraTro.CCurrencyInfo
    {
        public bool CieIsForeignCurrencyUsed { get { return false; } }

        #region Declared by the interfaces, not called: they throw
        global::System.Int32 global::ValraTro._CCurrencyInfo.CieHomeCurrencyId { get { throw new global::System.NotImplementedException(); } }
        global::System.Int32 global::ValraTro._CCurrencyInfo.get_CustCurrencyId(ref global::System.Int32 lngInCustId) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::ValraTro._CCurrencyInfo.get_CurrencyToUse(ref global::System.Int32 lngGLAcct) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::ValraTro._CCurrencyInfo.get_CurrencyUndepositedGLAcctId(global::System.Int32 InCurrencyId) { throw new global::System.NotImplementedException(); }
        void global::ValraTro._CCurrencyInfo.ConfigureExchangeRates(global::System.DateTime DateTo, global::ValraTro.IExchangeRates ExchangeRatesObject, global::System.Boolean ForceReevaluation) { throw new global::System.NotImplementedException(); }
        global::System.Decimal global::ValraTro._CCurrencyInfo.EvaluateValueWithExchangeRate(global::System.Object OldExchangeRate, global::System.Int32 ExCurrencyId, global::System.Decimal Value, global::ValraTro.IExchangeRates ExchangeRatesObject) { throw new global::System.NotImplementedException(); }
        void global::ValraTro._CCurrencyInfo.RefreshInfo() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::ValraTro._CCurrencyInfo.CieIsForeignCurrencyPayrollUsed() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
