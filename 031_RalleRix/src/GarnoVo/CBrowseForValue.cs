/*
 * new CBrowseForValue() creates a CBrowseForValueClass, usable as _IAction and _IXMLSerializable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CBrowseForValueClass))]
    [Guid("FED68299-F485-5F28-9F7E-BF3A8E7C963F")]
    [ComImport]
    public interface CBrowseForValue : _CBrowseForValue, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
