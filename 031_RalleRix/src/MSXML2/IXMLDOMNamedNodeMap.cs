/*
 * Exposes a node's attributes by name, by zero-based index, and through foreach enumeration.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSXML2
{
    [ComImport, Guid("2933BF83-7B36-11D2-B20E-00C04F983E60"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IXMLDOMNamedNodeMap : IEnumerable
    {
        /// <summary>
        /// Returns null when no attribute has that name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(83)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMNode getNamedItem([In, MarshalAs(UnmanagedType.BStr)] string name);
        [DispId(0)]
        IXMLDOMNode this[[In] int index] { get; }
        [DispId(74)]
        int length { get; }
        /// <summary>
        /// DispId -4 is the standard COM enumerator ID. The new modifier hides
        /// IEnumerable.GetEnumerator, so foreach reaches the COM enumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        new IEnumerator GetEnumerator();
    }
}
