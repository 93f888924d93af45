/*
 * Writing new CServSubscription() creates a CServSubscriptionClass and returns it through this
 * interface, which adds nothing to _CServSubscription.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CServSubscriptionClass))]
    [Guid("29BBE9F0-883E-441B-97D3-7013C1EEE66E")]
    [ComImport]
    public interface CServSubscription : _CServSubscription
    {
    }
}
