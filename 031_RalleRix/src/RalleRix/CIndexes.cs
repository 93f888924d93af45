/*
 * COM interface joining _CIndexes with _IXMLSerializable and _IIndexes; the CoClass attribute
 * makes new CIndexes() create a CIndexesClass usable through any of the three.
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
    [CoClass(typeof(CIndexesClass))]
    [Guid("ADFFE89F-555D-54E7-88B4-5DBAEDFF0872")]
    [ComImport]
    public interface CIndexes : _CIndexes, LormeVio._IXMLSerializable, _IIndexes
    {
    }
}
