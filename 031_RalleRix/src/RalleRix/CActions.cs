/*
 * Declares CActions, which joins _CActions, __CActions_Event, LormeVio._IXMLSerializable,
 * EvmeVio._IContext and IEnumerable; because of CoClass, new CActions() creates a CActionsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CActionsClass))]
    [Guid("48DCCFE0-F6EB-4BBF-A99D-20F01D7BDC63")]
    [ComImport]
    public interface CActions : _CActions, __CActions_Event, LormeVio._IXMLSerializable, EvmeVio._IContext, System.Collections.IEnumerable
    {
    }
}
