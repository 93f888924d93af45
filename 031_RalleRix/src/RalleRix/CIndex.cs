/*
 * COM interface joining _CIndex with _IXMLSerializable and _IIndex; new CIndex() creates a
 * CIndexClass, and callers can hold it through any of these three.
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
    [CoClass(typeof(CIndexClass))]
    [Guid("C6482C2A-D174-5D9A-992A-EC7B34454F48")]
    [ComImport]
    public interface CIndex : _CIndex, LormeVio._IXMLSerializable, _IIndex
    {
    }
}
