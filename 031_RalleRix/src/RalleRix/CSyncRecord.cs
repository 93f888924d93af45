/*
 * COM interface joining _CSyncRecord with _IXMLSerializable; the CoClass attribute makes new
 * CSyncRecord() create a CSyncRecordClass instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace RalleRix
{
    [CoClass(typeof(CSyncRecordClass))]
    [Guid("94ACA1FA-D7F0-4D03-AF3A-84A635739E3E")]
    [ComImport]
    public interface CSyncRecord : _CSyncRecord, _IXMLSerializable
    {
    }
}
