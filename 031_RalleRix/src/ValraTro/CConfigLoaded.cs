/*
 * Writing new CConfigLoaded() creates a CConfigLoadedClass; this interface shares its IID with
 * _CConfigLoaded and also exposes LormeVio._ISyncAction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace ValraTro
{
    [CoClass(typeof(CConfigLoadedClass))]
    [Guid("FC52CDDA-810D-5804-85A5-56F790B6177C")]
    [ComImport]
    public interface CConfigLoaded : _CConfigLoaded, LormeVio._ISyncAction
    {
    }
}
