/*
 * CoClass-backed COM interface: `new CFeatures()` creates a CFeaturesClass, and its IEnumerable
 * base lets foreach walk it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RennoVel
{
    [CoClass(typeof(CFeaturesClass))]
    [Guid("1AC24C5F-E3E0-48B4-8925-7B485B5373F1")]
    [ComImport]
    public interface CFeatures : _CFeatures, LormeVio._IXMLSerializable, System.Collections.IEnumerable
    {
    }
}
