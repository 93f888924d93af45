/*
 * Enumerable, XML-serializable COM interface for a collection of CEvent objects; new CEvents()
 * creates a CEventsClass, which offers Add, Remove and DoExist.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    [CoClass(typeof(CEventsClass))]
    [Guid("2EF7CB09-A86A-4589-98B9-50F10986F0C3")]
    [ComImport]
    public interface CEvents : _CEvents, __CEvents_Event, LormeVio._IXMLSerializable, IEnumerable
    {
    }
}
