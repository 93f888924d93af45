/*
 * Adds an attribute's read-only name and its value to the node members; the value is typed object
 * because it crosses as a VARIANT.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSXML2
{
    [ComImport, Guid("2933BF85-7B36-11D2-B20E-00C04F983E60"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IXMLDOMAttribute : IXMLDOMNode
    {
        [DispId(118)]
        string name { get; }
        [DispId(120)]
        object value { get; set; }
    }
}
