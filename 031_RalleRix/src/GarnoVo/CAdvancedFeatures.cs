/*
 * new CAdvancedFeatures() creates a CAdvancedFeaturesClass; it inherits _IAction and
 * _IXMLSerializable beside its own members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    [CoClass(typeof(CAdvancedFeaturesClass))]
    [Guid("95748CBC-EA46-5116-877F-BE8A0FC09154")]
    [ComImport]
    public interface CAdvancedFeatures : _CAdvancedFeatures, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
