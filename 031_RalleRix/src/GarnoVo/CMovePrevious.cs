/*
 * Bundles _CMovePrevious, _IXMLSerializable and _IAction for COM callers; the CoClass attribute
 * makes new CMovePrevious() create CMovePreviousClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CMovePreviousClass))]
    [Guid("F27B2BB3-0BA0-5CE0-AE4D-95F40DC993E0")]
    [ComImport]
    public interface CMovePrevious : _CMovePrevious, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
