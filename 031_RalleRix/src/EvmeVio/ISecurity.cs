/*
 * new ISecurity() creates an ISecurityClass with the members of _ISecurity.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(ISecurityClass))]
    [Guid("4CDA8FB1-1508-44EA-B594-6A18DFA26089")]
    [ComImport]
    public interface ISecurity : EvmeVio._ISecurity
    {
    }
}
