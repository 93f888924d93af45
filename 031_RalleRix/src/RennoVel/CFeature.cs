/*
 * CoClass-backed COM interface: `new CFeature()` creates a CFeatureClass that joins _CFeature and
 * XML serialization.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RennoVel
{
    [CoClass(typeof(CFeatureClass))]
    [Guid("B97B078E-D6E2-5075-A6BB-9FA2C45250A0")]
    [ComImport]
    public interface CFeature : _CFeature, LormeVio._IXMLSerializable
    {
    }
}
