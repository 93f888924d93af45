/*
 * Joins _CPrintPreview with XML serialization and _IAction; new CPrintPreview() creates the
 * CPrintPreviewClass coclass named by CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CPrintPreviewClass))]
    [Guid("295E508D-96B5-555F-B7D4-316DA3A1E249")]
    [ComImport]
    public interface CPrintPreview : _CPrintPreview, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
