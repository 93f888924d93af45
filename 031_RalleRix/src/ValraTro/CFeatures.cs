/*
 * Writing new CFeatures() creates a CFeaturesClass and returns it through this interface, which
 * only inherits _CFeatures.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CFeaturesClass))]
    [Guid("52392155-DCE7-49C1-86F7-A03571BAF46C")]
    [ComImport]
    public interface CFeatures : _CFeatures
    {
    }
}
