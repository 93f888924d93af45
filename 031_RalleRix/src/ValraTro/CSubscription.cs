/*
 * Writing new CSubscription() creates a CSubscriptionClass and returns it through this interface,
 * which adds nothing to _CSubscription.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CSubscriptionClass))]
    [Guid("0AE34CB8-FD1C-467D-BF7E-88DCABCDEEAB")]
    [ComImport]
    public interface CSubscription : _CSubscription
    {
    }
}
