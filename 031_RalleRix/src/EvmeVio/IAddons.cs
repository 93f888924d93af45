/*
 * new IAddons() creates an IAddonsClass; IEnumerable lets foreach walk it, beside the _IAddons
 * members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IAddonsClass))]
    [Guid("66277B3E-33C9-4E38-8E37-7D4E50850797")]
    [ComImport]
    public interface IAddons : _IAddons, System.Collections.IEnumerable
    {
    }
}
