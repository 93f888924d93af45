/*
 * Writing new CDefActivator() creates a CDefActivatorClass; through __CDefActivator_Event,
 * handlers can also be attached to its Activate event with +=.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CDefActivatorClass))]
    [Guid("CF0B6603-874E-4781-A439-52F80D8FDF1A")]
    [ComImport]
    public interface CDefActivator : _CDefActivator, __CDefActivator_Event
    {
    }
}
