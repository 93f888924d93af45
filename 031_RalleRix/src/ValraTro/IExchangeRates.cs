/*
 * Makes new IExchangeRates() create an IExchangeRatesClass, used through the members of
 * ValraTro._IExchangeRates.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(IExchangeRatesClass))]
    [Guid("04B466FF-2050-4967-AF50-56CE79B03B6B")]
    [ComImport]
    public interface IExchangeRates : ValraTro._IExchangeRates
    {
    }
}
