/*
 * Writing new CCurrencies() creates a CCurrenciesClass that offers _CCurrencies' members and can
 * be walked with foreach through IEnumerable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace ValraTro
{
    [CoClass(typeof(CCurrenciesClass))]
    [Guid("9580C107-784A-4F6E-B853-39CC652ADF82")]
    [ComImport]
    public interface CCurrencies : _CCurrencies, IEnumerable
    {
    }
}
