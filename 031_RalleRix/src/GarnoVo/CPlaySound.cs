/*
 * Empty COM interface over _CPlaySound, _IXMLSerializable and _IAction; the CoClass attribute lets
 * C# create CPlaySoundClass with new CPlaySound().
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CPlaySoundClass))]
    [Guid("8D25F1BD-65F8-5EFA-8A6F-FAD4ECF02133")]
    [ComImport]
    public interface CPlaySound : _CPlaySound, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
