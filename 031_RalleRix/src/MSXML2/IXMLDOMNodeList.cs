/*
 * A node list that is read by zero-based index up to length minus one, or walked with foreach
 * through the COM enumerator.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSXML2
{
    [ComImport, Guid("2933BF82-7B36-11D2-B20E-00C04F983E60"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IXMLDOMNodeList : IEnumerable
    {
        [DispId(0)]
        IXMLDOMNode this[[In] int index] { get; }
        [DispId(74)]
        int length { get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        new IEnumerator GetEnumerator();
    }
}
