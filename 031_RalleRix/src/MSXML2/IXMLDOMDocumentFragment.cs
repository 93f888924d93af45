/*
 * Marks document fragment nodes; appending a fragment moves its children into the target, not the
 * fragment itself.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSXML2
{
    [ComImport, Guid("3EFAA413-272F-11D2-836F-0000F87A7782"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IXMLDOMDocumentFragment : IXMLDOMNode
    {
    }
}
