/*
 * Declares the COM-imported CControls collection interface; inheriting IEnumerable lets foreach
 * iterate it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CControlsClass))]
    [Guid("F686B525-CF2A-4E7A-B130-C925CCE3F603")]
    [ComImport]
    public interface CControls : _CControls, LormeVio._IXMLSerializable, System.Collections.IEnumerable
    {
    }
}
