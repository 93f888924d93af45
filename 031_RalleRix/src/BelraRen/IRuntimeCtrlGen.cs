/*
 * Maps new IRuntimeCtrlGen() onto IRuntimeCtrlGenClass via CoClass; the empty body inherits
 * everything from _IRuntimeCtrlGen.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(IRuntimeCtrlGenClass))]
    [Guid("C13E51BD-CEDF-4FCE-B5D8-DD8D9F6D8876")]
    [ComImport]
    public interface IRuntimeCtrlGen : _IRuntimeCtrlGen
    {
    }
}
