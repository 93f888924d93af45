/*
 * COM interface joining _CSyncHeader with _IXMLSerializable; the CoClass attribute makes new
 * CSyncHeader() create a CSyncHeaderClass instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using SysaFen;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace RalleRix
{
    [CoClass(typeof(CSyncHeaderClass))]
    [Guid("AB4E7315-75ED-4EBA-97AC-32EA98330589")]
    [ComImport]
    public interface CSyncHeader : _CSyncHeader, _IXMLSerializable
    {
    }
}
