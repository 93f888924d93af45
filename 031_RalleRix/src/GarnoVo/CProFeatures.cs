/*
 * COM interface that declares no members and inherits _CProFeatures, LormeVio._IXMLSerializable
 * and RalleRix._IAction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;
using RalleRix;
using GarnoVo;
using BelraRen;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices.ComTypes;

namespace GarnoVo
{
    /// <summary>
    /// Because of CoClass, new CProFeatures() creates a CProFeaturesClass object and returns this
    /// interface.
    /// </summary>
    [CoClass(typeof(CProFeaturesClass))]
    [Guid("60AA4AF9-CA41-51C9-86C0-4B1DE8D86776")]
    [ComImport]
    public interface CProFeatures : _CProFeatures, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
