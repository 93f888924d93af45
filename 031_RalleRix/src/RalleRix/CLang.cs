/*
 * COM interface joining _CLang with LormeVio._IXMLSerializable; new CLang() creates a CLangClass
 * that can be passed wherever an _IXMLSerializable is expected.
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
    [CoClass(typeof(CLangClass))]
    [Guid("55CECE83-4964-4E9B-BBFE-9FF0A9AC7B7C")]
    [ComImport]
    public interface CLang : _CLang, LormeVio._IXMLSerializable
    {
    }
}
