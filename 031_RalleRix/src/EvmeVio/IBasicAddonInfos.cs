/*
 * new IBasicAddonInfos() creates an IBasicAddonInfosClass; being IEnumerable, it can be iterated
 * with foreach.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace EvmeVio
{
    [CoClass(typeof(IBasicAddonInfosClass))]
    [Guid("E4AA7E1E-89C3-4DB5-937B-86E7358A80D4")]
    [ComImport]
    public interface IBasicAddonInfos : _IBasicAddonInfos, IEnumerable
    {
    }
}
