/*
 * Lets new CBasicAddonInfos() create CBasicAddonInfosClass with its collection and XML
 * serialization members, and extending IEnumerable makes it usable with foreach.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace PelvaTix
{
    [CoClass(typeof(CBasicAddonInfosClass))]
    [Guid("B63BA547-450F-4802-B72C-FB1ED11A3929")]
    [ComImport]
    public interface CBasicAddonInfos : _CBasicAddonInfos, _IXMLSerializable, _IBasicAddonInfos, System.Collections.IEnumerable
    {
    }
}
