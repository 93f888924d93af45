/*
 * Imports the MSHTML IHTMLDocument interface by its IID as an IDispatch interface without members.
 */
using System;
using System.Runtime.InteropServices;

namespace mshtml
{
    [ComImport, Guid("626FC520-A41E-11CF-A731-00A0C9082637"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IHTMLDocument
    {
    }
}
