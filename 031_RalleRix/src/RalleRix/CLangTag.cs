/*
 * COM interface joining _CLangTag with LormeVio._IXMLSerializable; new CLangTag() creates a
 * CLangTagClass that fits wherever an _IXMLSerializable is expected.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Collections.Generic;
using ADODB;
using MSXML2;
using EvmeVio;

namespace RalleRix
{
    [CoClass(typeof(CLangTagClass))]
    [Guid("E72CE552-38E4-41C7-BB80-F200913A4874")]
    [ComImport]
    public interface CLangTag : _CLangTag, LormeVio._IXMLSerializable
    {
    }
}
